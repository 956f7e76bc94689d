' Stand-in for the WhatsApp HTTP API (instance gateway) that ZenriTor.Core's Funciones.WhatsApp.UltraMSG
' (006) calls for ZenriTor.JALRINIX (007): status, qr_code, me, messages, logout, restart, message,
' resend, clearMessagesQueue and statistic, under /instance<Instancia>/. It keeps in memory what it is
' sent and answers from it, in the JSON the callers read:
'   status    {"success":{"message":{"success":true|false,"accountStatus":"authenticated"|"got qr code"}}}
'   qr_code   a PNG image while the device is unlinked; {"error":...} while linked
'   me        {"success":"<teléfono del dispositivo>"} while linked; {"error":...} otherwise
'   message   {"sent":true,"message":...,"id":n,"queueNumber":n} or {"error":...,"id":n}
'   messages  {"total":n,"page":p,"limit":l,"messages":[{"id","to","body","status","dateCreated","sendAt"}]}
'             (filter sent|unsent|queue|invalid|expired or all; sort asc|desc by dateCreated; Unix seconds)
'   statistic {"messages":{"ENVIADO":n,"ENCOLADO":n,"NO ENVIADO":n,"INVALIDO":n,"CADUCADO":n}}
'   logout, restart, resend, clearMessagesQueue  {"success":...} or {"error":...}
' Rules: the instances and their tokens and phone numbers come from dispositivos.txt (beside the exe);
' an unknown instance or a wrong token gets {"error":...}. A device starts linked; logout unlinks it,
' restart links it again and sends its queue. A message goes "sent" while linked and "queue" while
' unlinked; a phone that is not 10 to 15 digits (after dropping +, spaces, dashes and parentheses) or an
' empty body makes it "invalid"; a body over 4096 characters (WhatsApp's limit) makes it "unsent"; a
' message queued longer than the expiry (default 60 minutes) becomes "expired". resend takes the unsent
' or expired ones (empty filter: both) and sends or queues them again; clearMessagesQueue deletes the
' messages of one status (empty filter: the queue).
'
' Listens on http://127.0.0.1:8085/ (arguments: [prefijo] [minutos de caducidad]). The client must be
' pointed at http://127.0.0.1:8085/instance (see the report / README).
' Start: mono stubs/WhatsAppServer/bin/Debug/WhatsAppServer.exe   (Ctrl+C ends it)
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Reads the instance|token|phone lines of dispositivos.txt, skipping blank and # lines, into one
''' device and one message list per instance, then serves one HTTP request at a time on the main
''' thread, so all in-memory state is touched from that thread only; a request that throws is logged
''' and its response aborted. Atender merges the query fields with a POST form body, where the body
''' wins on a repeated name. It rejects a path that is not two segments, an unknown instance or a
''' wrong token. It then runs Caducar on that instance's list before dispatching the operation, so
''' queued messages expire only when a request for their instance arrives. Message ids come from one
''' counter shared by all instances, and every JSON reply is built by hand, with Cadena escaping its
''' strings.
''' </summary>
Module Program

    Class Dispositivo
        Public Instancia, Token, Teléfono As String
        Public Enlazado As Boolean = True
    End Class

    Class Mensaje
        Public Id As Integer
        Public Para, Cuerpo, Estatus As String
        Public Creado, Enviado As Long
    End Class

    ReadOnly Dispositivos As New Dictionary(Of String, Dispositivo)
    ReadOnly Mensajes As New Dictionary(Of String, List(Of Mensaje))
    ReadOnly Etiquetas As New Dictionary(Of String, String) From {
        {"sent", "ENVIADO"}, {"queue", "ENCOLADO"}, {"unsent", "NO ENVIADO"}, {"invalid", "INVALIDO"}, {"expired", "CADUCADO"}}
    Dim Consecutivo As Integer = 0
    Dim Caducidad As Long = 60 * 60

    Sub Main(args As String())
        Dim Prefijo As String = If(args.Length > 0, args(0), "http://127.0.0.1:8085/")
        If Not Prefijo.EndsWith("/") Then Prefijo &= "/"
        If args.Length > 1 Then Caducidad = Long.Parse(args(1), CultureInfo.InvariantCulture) * 60
        Dim Archivo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dispositivos.txt")
        For Each Línea As String In File.ReadAllLines(Archivo, Encoding.UTF8)
            If Línea.Trim = "" OrElse Línea.StartsWith("#") Then Continue For
            Dim Partes = Línea.Split("|"c)
            Dispositivos(Partes(0).Trim) = New Dispositivo With {.Instancia = Partes(0).Trim, .Token = Partes(1).Trim, .Teléfono = Partes(2).Trim}
            Mensajes(Partes(0).Trim) = New List(Of Mensaje)
        Next

        Dim Listener As New HttpListener
        Listener.Prefixes.Add(Prefijo)
        Listener.Start()
        Console.WriteLine($"WhatsAppServer escuchando en {Prefijo} ({Dispositivos.Count} instancias)")
        Do
            Dim Contexto As HttpListenerContext = Listener.GetContext()
            Try
                Atender(Contexto)
            Catch ex As Exception
                Console.WriteLine($"Error: {ex.Message}")
                Try
                    Contexto.Response.Abort()
                Catch
                End Try
            End Try
        Loop
    End Sub

    Private Function Ahora() As Long
        Return DateTimeOffset.UtcNow.ToUnixTimeSeconds()
    End Function

    ' Campos de la consulta o del cuerpo application/x-www-form-urlencoded.
    Private Function Campos(Texto As String) As Dictionary(Of String, String)
        Dim Resultado As New Dictionary(Of String, String)
        For Each Par As String In Texto.TrimStart("?"c).Split("&"c)
            If Par = "" Then Continue For
            Dim i As Integer = Par.IndexOf("="c)
            Dim Nombre As String = If(i < 0, Par, Par.Substring(0, i))
            Dim Valor As String = If(i < 0, "", Par.Substring(i + 1))
            Resultado(Uri.UnescapeDataString(Nombre.Replace("+", " "))) = Uri.UnescapeDataString(Valor.Replace("+", " "))
        Next
        Return Resultado
    End Function

    Private Sub Atender(Contexto As HttpListenerContext)
        Dim Petición = Contexto.Request
        Dim Datos = Campos(Petición.Url.Query)
        If Petición.HttpMethod = "POST" Then
            Using Lector As New StreamReader(Petición.InputStream, Encoding.UTF8)
                For Each Par In Campos(Lector.ReadToEnd())
                    Datos(Par.Key) = Par.Value
                Next
            End Using
        End If
        Dim Valor = Function(Nombre As String) If(Datos.ContainsKey(Nombre), Datos(Nombre), "")

        ' /instance<Instancia>/<operación>
        Dim Segmentos = Petición.Url.AbsolutePath.Trim("/"c).Split("/"c)
        If Segmentos.Length <> 2 OrElse Not Segmentos(0).StartsWith("instance") Then
            Responder(Contexto, 404, "{""error"":""Ruta desconocida: " & Petición.Url.AbsolutePath & """}")
            Exit Sub
        End If
        Dim Instancia As String = Segmentos(0).Substring("instance".Length)
        Dim Operación As String = Segmentos(1)
        Dim Dispositivo As Dispositivo = Nothing
        If Not Dispositivos.TryGetValue(Instancia, Dispositivo) Then
            Responder(Contexto, 200, Objeto("error", "Instance not found"))
            Exit Sub
        End If
        If Valor("token") <> Dispositivo.Token Then
            Responder(Contexto, 200, Objeto("error", "Wrong token. Please provide token as a GET parameter."))
            Exit Sub
        End If
        Dim Lista As List(Of Mensaje) = Mensajes(Instancia)
        Caducar(Lista)
        Console.WriteLine($"{Now:HH:mm:ss} {Petición.HttpMethod} instance{Instancia}/{Operación}")

        Select Case Operación
            Case "status"
                Responder(Contexto, 200, "{""success"":{""message"":{""success"":" & If(Dispositivo.Enlazado, "true", "false") &
                                         ",""accountStatus"":" & Cadena(If(Dispositivo.Enlazado, "authenticated", "got qr code")) & "}}}")
            Case "qr_code"
                If Dispositivo.Enlazado Then
                    Responder(Contexto, 200, Objeto("error", "El dispositivo ya está enlazado"))
                Else
                    ResponderBytes(Contexto, "image/png", CódigoQR(Dispositivo))
                End If
            Case "me"
                Responder(Contexto, 200, If(Dispositivo.Enlazado, Objeto("success", Dispositivo.Teléfono), Objeto("error", "El dispositivo no está enlazado")))
            Case "messages"
                Dim Filtro As String = Valor("filter")
                Dim Elegidos = Lista.Where(Function(m) Filtro = "" OrElse m.Estatus = Filtro)
                Elegidos = If(Valor("sort").ToLowerInvariant = "asc", Elegidos.OrderBy(Function(m) m.Creado).ThenBy(Function(m) m.Id),
                                                                    Elegidos.OrderByDescending(Function(m) m.Creado).ThenByDescending(Function(m) m.Id))
                Dim Página As Integer = Math.Max(1, Entero(Valor("page"), 1))
                Dim Límite As Integer = Math.Max(1, Entero(Valor("limit"), 10))
                Dim Total As Integer = Elegidos.Count
                Dim Renglones = Elegidos.Skip((Página - 1) * Límite).Take(Límite).Select(
                    Function(m) "{""id"":" & m.Id & ",""to"":" & Cadena(m.Para) & ",""body"":" & Cadena(m.Cuerpo) & ",""status"":" & Cadena(m.Estatus) &
                                ",""dateCreated"":" & m.Creado & ",""sendAt"":" & m.Enviado & "}")
                Responder(Contexto, 200, "{""total"":" & Total & ",""page"":" & Página & ",""limit"":" & Límite & ",""messages"":[" & String.Join(",", Renglones) & "]}")
            Case "statistic"
                Dim Conteos = Etiquetas.Select(Function(e) Cadena(e.Value) & ":" & Lista.Where(Function(m) m.Estatus = e.Key).Count)
                Responder(Contexto, 200, "{""messages"":{" & String.Join(",", Conteos) & "}}")
            Case "logout"
                If Not Dispositivo.Enlazado Then
                    Responder(Contexto, 200, Objeto("error", "El dispositivo no está enlazado"))
                Else
                    Dispositivo.Enlazado = False
                    Responder(Contexto, 200, Objeto("success", "Sesión cerrada"))
                End If
            Case "restart"
                Dispositivo.Enlazado = True
                Dim Enviados As Integer = 0
                For Each m In Lista.Where(Function(x) x.Estatus = "queue")
                    m.Estatus = "sent" : m.Enviado = Ahora() : Enviados += 1
                Next
                Responder(Contexto, 200, Objeto("success", $"Instancia reiniciada; {Enviados} mensajes de la cola enviados"))
            Case "message"
                Dim m As New Mensaje With {.Para = Valor("phone"), .Cuerpo = Valor("body"), .Creado = Ahora()}
                Consecutivo += 1
                m.Id = Consecutivo
                Dim Dígitos As String = New String(m.Para.Where(Function(c) "+ -()".IndexOf(c) < 0).ToArray)
                If Dígitos.Length < 10 OrElse Dígitos.Length > 15 OrElse Not Dígitos.All(AddressOf Char.IsDigit) Then
                    m.Estatus = "invalid"
                    Lista.Add(m)
                    Responder(Contexto, 200, "{""error"":" & Cadena("Número de teléfono inválido: " & m.Para) & ",""id"":" & m.Id & "}")
                ElseIf m.Cuerpo.Trim = "" Then
                    m.Estatus = "invalid"
                    Lista.Add(m)
                    Responder(Contexto, 200, "{""error"":" & Cadena("El mensaje está vacío") & ",""id"":" & m.Id & "}")
                ElseIf m.Cuerpo.Length > 4096 Then
                    m.Estatus = "unsent"
                    Lista.Add(m)
                    Responder(Contexto, 200, "{""error"":" & Cadena("El mensaje excede 4096 caracteres; no se envió") & ",""id"":" & m.Id & "}")
                Else
                    Entregar(Dispositivo, m)
                    Lista.Add(m)
                    Dim EnCola As Integer = Lista.Where(Function(x) x.Estatus = "queue").Count
                    Responder(Contexto, 200, "{""sent"":true,""message"":" & Cadena(If(m.Estatus = "sent", "Enviado a " & m.Para, "En cola para " & m.Para)) &
                                             ",""id"":" & m.Id & ",""queueNumber"":" & EnCola & "}")
                End If
            Case "resend"
                Dim Filtro As String = Valor("filter")
                If Filtro <> "" AndAlso Filtro <> "unsent" AndAlso Filtro <> "expired" Then
                    Responder(Contexto, 200, Objeto("error", "Filtro inválido: " & Filtro))
                    Exit Sub
                End If
                Dim Reenviados As Integer = 0
                For Each m In Lista.Where(Function(x) If(Filtro = "", x.Estatus = "unsent" OrElse x.Estatus = "expired", x.Estatus = Filtro)).ToList
                    If m.Cuerpo.Length > 4096 Then Continue For
                    m.Creado = Ahora()
                    Entregar(Dispositivo, m)
                    Reenviados += 1
                Next
                Responder(Contexto, 200, Objeto("success", $"{Reenviados} mensajes reenviados"))
            Case "clearMessagesQueue"
                Dim Filtro As String = If(Valor("filter") = "", "queue", Valor("filter"))
                If Not Etiquetas.ContainsKey(Filtro) Then
                    Responder(Contexto, 200, Objeto("error", "Filtro inválido: " & Filtro))
                    Exit Sub
                End If
                Dim Eliminados As Integer = Lista.RemoveAll(Function(x) x.Estatus = Filtro)
                Responder(Contexto, 200, Objeto("success", $"{Eliminados} mensajes eliminados"))
            Case Else
                Responder(Contexto, 404, Objeto("error", "Operación desconocida: " & Operación))
        End Select
    End Sub

    ' Enviado si el dispositivo está enlazado; en cola si no.
    Private Sub Entregar(Dispositivo As Dispositivo, m As Mensaje)
        If Dispositivo.Enlazado Then
            m.Estatus = "sent" : m.Enviado = Ahora()
        Else
            m.Estatus = "queue" : m.Enviado = m.Creado
        End If
    End Sub

    Private Sub Caducar(Lista As List(Of Mensaje))
        For Each m In Lista
            If m.Estatus = "queue" AndAlso Ahora() - m.Creado > Caducidad Then m.Estatus = "expired"
        Next
    End Sub

    ' Imagen de enlace: una matriz de 29x29 módulos sacada de la instancia y la hora (sin leer por nadie).
    Private Function CódigoQR(Dispositivo As Dispositivo) As Byte()
        Dim Semilla As Integer = (Dispositivo.Instancia & "|" & Ahora() \ 60).GetHashCode
        Dim Azar As New Random(Semilla)
        Using Imagen As New Bitmap(29 * 8, 29 * 8)
            Using g = Graphics.FromImage(Imagen)
                g.Clear(Color.White)
                For x As Integer = 0 To 28
                    For y As Integer = 0 To 28
                        Dim Esquina As Boolean = (x < 7 OrElse x > 21) AndAlso y < 7 OrElse x < 7 AndAlso y > 21
                        If If(Esquina, Math.Max(Math.Abs((x Mod 22) - 3), Math.Abs((y Mod 22) - 3)) <> 2, Azar.Next(2) = 1) Then
                            g.FillRectangle(Brushes.Black, x * 8, y * 8, 8, 8)
                        End If
                    Next
                Next
            End Using
            Using Flujo As New MemoryStream
                Imagen.Save(Flujo, Imaging.ImageFormat.Png)
                Return Flujo.ToArray
            End Using
        End Using
    End Function

    Private Function Entero(Texto As String, Omisión As Integer) As Integer
        Dim Resultado As Integer
        Return If(Integer.TryParse(Texto, Resultado), Resultado, Omisión)
    End Function

    Private Function Objeto(Clave As String, Texto As String) As String
        Return "{" & Cadena(Clave) & ":" & Cadena(Texto) & "}"
    End Function

    Private Function Cadena(Texto As String) As String
        Dim Resultado As New StringBuilder("""")
        For Each c As Char In If(Texto, "")
            Select Case c
                Case """"c : Resultado.Append("\""")
                Case "\"c : Resultado.Append("\\")
                Case ControlChars.Lf : Resultado.Append("\n")
                Case ControlChars.Cr : Resultado.Append("\r")
                Case ControlChars.Tab : Resultado.Append("\t")
                Case Else
                    If AscW(c) < 32 Then Resultado.Append("\u" & AscW(c).ToString("x4")) Else Resultado.Append(c)
            End Select
        Next
        Return Resultado.Append("""").ToString
    End Function

    Private Sub Responder(Contexto As HttpListenerContext, Código As Integer, Json As String)
        Contexto.Response.StatusCode = Código
        ResponderBytes(Contexto, "application/json; charset=utf-8", Encoding.UTF8.GetBytes(Json))
    End Sub

    Private Sub ResponderBytes(Contexto As HttpListenerContext, TipoContenido As String, Bytes As Byte())
        With Contexto.Response
            .ContentType = TipoContenido
            .ContentLength64 = Bytes.Length
            .OutputStream.Write(Bytes, 0, Bytes.Length)
            .OutputStream.Close()
        End With
    End Sub

End Module
