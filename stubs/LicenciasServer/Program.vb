' Stand-in for the LicenciasManager licence server (SOAP web service, namespace
' http://licencias.example/) that ZenriTor.AF02 (002) and ZenriTor.JALRINIX (007) call through
' their LicenciasManager clients. It ALWAYS REFUSES: every known operation gets a well-formed SOAP
' answer without a result (no licence, no token, no messages, no DNS, no WhatsApp/NuovoPay data),
' which the clients read as Nothing, that is, a refusal. GetServerStatus answers its status text.
' Unknown operations get a SOAP Fault.
'
' Listens on http://127.0.0.1:8083/ (another prefix may be given as the first argument); the
' clients are pointed here by their app.config endpoints. Answers SOAP 1.1 and SOAP 1.2.
' Start: mono stubs/LicenciasServer/bin/Debug/LicenciasServer.exe   (Ctrl+C ends it)
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Module Program

    Const NamespaceServicio As String = "http://licencias.example/"
    Const Soap11 As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Const Soap12 As String = "http://www.w3.org/2003/05/soap-envelope"
    Const Estado As String = "SERVIDOR DE LICENCIAS DE PRUEBA: NO OTORGA LICENCIAS"

    ' Operaciones de los contratos LicenciasManagerSoap de 002 y 007.
    ReadOnly Operaciones As String() = {"GetServerStatus", "GetLicencia", "GetToken", "GetTokenDemo", "GetMensajes",
                                        "LeerMensaje", "GetDNSRuta", "GetWhatsApp", "GetNuovoPay"}

    Sub Main(args As String())
        Dim Prefijo As String = If(args.Length > 0, args(0), "http://127.0.0.1:8083/")
        If Not Prefijo.EndsWith("/") Then Prefijo &= "/"
        Dim Listener As New HttpListener
        Listener.Prefixes.Add(Prefijo)
        Listener.Start()
        Console.WriteLine($"LicenciasServer (siempre rechaza) escuchando en {Prefijo}")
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

    Private Sub Atender(Contexto As HttpListenerContext)
        Dim Petición = Contexto.Request
        If Petición.HttpMethod <> "POST" Then
            Responder(Contexto, 405, "text/plain; charset=utf-8", "LicenciasManager: use SOAP (POST)")
            Exit Sub
        End If

        Dim Cuerpo As String
        Using Lector As New StreamReader(Petición.InputStream, Encoding.UTF8)
            Cuerpo = Lector.ReadToEnd()
        End Using

        Dim Documento As New XmlDocument
        Dim NamespaceSobre As String = Soap11
        Dim Operación As String = ""
        Try
            Documento.LoadXml(Cuerpo)
            NamespaceSobre = Documento.DocumentElement.NamespaceURI
            Dim Nodos = Documento.GetElementsByTagName("Body", NamespaceSobre)
            If Nodos.Count > 0 Then
                For Each Hijo As XmlNode In Nodos(0).ChildNodes
                    If Hijo.NodeType = XmlNodeType.Element Then Operación = Hijo.LocalName : Exit For
                Next
            End If
        Catch ex As XmlException
            Responder(Contexto, 400, "text/plain; charset=utf-8", "Petición SOAP mal formada: " & ex.Message)
            Exit Sub
        End Try
        If NamespaceSobre <> Soap12 Then NamespaceSobre = Soap11

        ' La acción (cabecera SOAPAction en 1.1, parámetro action del Content-Type en 1.2) manda
        ' sobre el nombre del elemento del cuerpo.
        Dim Acción As String = If(Petición.Headers("SOAPAction"), "")
        If Acción = "" AndAlso Petición.ContentType IsNot Nothing Then
            For Each Parte In Petición.ContentType.Split(";"c)
                If Parte.Trim.StartsWith("action=", StringComparison.OrdinalIgnoreCase) Then Acción = Parte.Trim.Substring(7)
            Next
        End If
        Acción = Acción.Trim(""""c, " "c)
        If Acción.StartsWith(NamespaceServicio) Then Operación = Acción.Substring(NamespaceServicio.Length)

        Dim TipoContenido As String = If(NamespaceSobre = Soap12, "application/soap+xml; charset=utf-8", "text/xml; charset=utf-8")

        If Not Operaciones.Contains(Operación) Then
            Console.WriteLine($"{Now:HH:mm:ss} operación desconocida '{Operación}': Fault")
            Responder(Contexto, 500, TipoContenido, Sobre(NamespaceSobre, Fault(NamespaceSobre, $"Operación desconocida: {Operación}")))
            Exit Sub
        End If

        Dim Resultado As String = ""
        If Operación = "GetServerStatus" Then
            Resultado = $"<GetServerStatusResult>{Estado}</GetServerStatusResult>"
        End If
        Console.WriteLine($"{Now:HH:mm:ss} {Operación}: {If(Operación = "GetServerStatus", "estado enviado", "rechazada")}")
        Responder(Contexto, 200, TipoContenido, Sobre(NamespaceSobre, $"<{Operación}Response xmlns=""{NamespaceServicio}"">{Resultado}</{Operación}Response>"))
    End Sub

    Private Function Sobre(NamespaceSobre As String, Contenido As String) As String
        Return $"<?xml version=""1.0"" encoding=""utf-8""?><s:Envelope xmlns:s=""{NamespaceSobre}""><s:Body>{Contenido}</s:Body></s:Envelope>"
    End Function

    Private Function Fault(NamespaceSobre As String, Texto As String) As String
        Dim Escapado = System.Security.SecurityElement.Escape(Texto)
        If NamespaceSobre = Soap12 Then
            Return $"<s:Fault><s:Code><s:Value>s:Sender</s:Value></s:Code><s:Reason><s:Text xml:lang=""es"">{Escapado}</s:Text></s:Reason></s:Fault>"
        End If
        Return $"<s:Fault><faultcode>s:Client</faultcode><faultstring>{Escapado}</faultstring></s:Fault>"
    End Function

    Private Sub Responder(Contexto As HttpListenerContext, Código As Integer, TipoContenido As String, Texto As String)
        Dim Bytes = Encoding.UTF8.GetBytes(Texto)
        With Contexto.Response
            .StatusCode = Código
            .ContentType = TipoContenido
            .ContentLength64 = Bytes.Length
            .OutputStream.Write(Bytes, 0, Bytes.Length)
            .OutputStream.Close()
        End With
    End Sub

End Module
