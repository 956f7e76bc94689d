' Stand-in for the postal-code lookup service (GeoNames-style postalCodeSearch) behind the colonia
' lookup of ZenriTor.Core.Forms' CódigoPostalControl (003) and ZenriTor.JALRINIX's SeleccionarColonia
' (007), which read rows with countryCode, postalcode, placeName/name (the colonia), adminName1 (the
' state), adminName2 (the municipality) and adminName3 (the city), through ZenriTor.Core's
' Funciones.CódigosPostales.GetColonias(código, usuario, país). It answers from codigos-postales.txt
' (beside the exe; one colonia per line, Mexican states named as the service names them, so
' "Distrito Federal" and "México" reach the control's renaming):
'   GET /postalCodeSearchJSON?postalcode=01000&country=MX&username=u[&maxRows=10]
'       {"postalCodes":[{"postalCode","placeName","countryCode","lat","lng","adminCode1","adminName1",
'                        "adminCode2","adminName2","adminName3"}...]}
'   GET /postalCodeSearch?... the same as XML: <geonames><totalResultsCount>n</totalResultsCount>
'       <code><postalcode/><name/><countryCode/><lat/><lng/><adminCode1/><adminName1/><adminCode2/>
'       <adminName2/><adminName3/></code>...</geonames>  (DataSet.ReadXml gives the table "code")
' A missing username or postalcode gets the service's error status (value 10 or 14) instead of rows;
' an unknown postal code gets no rows. maxRows defaults to 10.
'
' Listens on http://127.0.0.1:8084/ (another prefix may be given as the first argument); the client
' is pointed at http://127.0.0.1:8084/ by its setting (see the report / README).
' Start: mono stubs/CodigosPostalesServer/bin/Debug/CodigosPostalesServer.exe   (Ctrl+C ends it)
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Module Program

    Class Colonia
        Public País, CódigoPostal, Nombre, ClaveEstado, Estado, ClaveMunicipio, Municipio, Ciudad, Latitud, Longitud As String
    End Class

    ReadOnly Colonias As New List(Of Colonia)

    Sub Main(args As String())
        Dim Prefijo As String = If(args.Length > 0, args(0), "http://127.0.0.1:8084/")
        If Not Prefijo.EndsWith("/") Then Prefijo &= "/"
        For Each Línea As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "codigos-postales.txt"), Encoding.UTF8)
            If Línea.Trim = "" OrElse Línea.StartsWith("#") Then Continue For
            Dim c = Línea.Split(ControlChars.Tab)
            Colonias.Add(New Colonia With {.País = c(0), .CódigoPostal = c(1), .Nombre = c(2), .ClaveEstado = c(3), .Estado = c(4),
                                           .ClaveMunicipio = c(5), .Municipio = c(6), .Ciudad = c(7), .Latitud = c(8), .Longitud = c(9)})
        Next

        Dim Listener As New HttpListener
        Listener.Prefixes.Add(Prefijo)
        Listener.Start()
        Console.WriteLine($"CodigosPostalesServer escuchando en {Prefijo} ({Colonias.Count} colonias)")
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
        Dim Datos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each Par As String In Petición.Url.Query.TrimStart("?"c).Split("&"c)
            If Par = "" Then Continue For
            Dim i As Integer = Par.IndexOf("="c)
            If i > 0 Then Datos(Uri.UnescapeDataString(Par.Substring(0, i))) = Uri.UnescapeDataString(Par.Substring(i + 1).Replace("+", " "))
        Next
        Dim Valor = Function(Nombre As String) If(Datos.ContainsKey(Nombre), Datos(Nombre).Trim, "")

        Dim Operación As String = Petición.Url.AbsolutePath.Trim("/"c)
        Dim EsJson As Boolean = Operación = "postalCodeSearchJSON"
        If Not EsJson AndAlso Operación <> "postalCodeSearch" Then
            Responder(Contexto, 404, "text/plain; charset=utf-8", "Servicio desconocido: " & Petición.Url.AbsolutePath)
            Exit Sub
        End If
        Console.WriteLine($"{Now:HH:mm:ss} {Operación} {Petición.Url.Query}")

        ' Any non-empty username is accepted here, whereas GeoNames also rejects a username that
        ' is not a registered account and answers with an error status instead of rows.
        If Valor("username") = "" Then
            Fallar(Contexto, EsJson, "Please add a username to each call in order for geonames to be able to identify the calling application and count the credits usage.", 10)
            Exit Sub
        End If
        ' Only postalcode is searched here, so a call that gives just placename gets status 14,
        ' whereas GeoNames' postalCodeSearch also accepts placename as the search term.
        If Valor("postalcode") = "" Then
            Fallar(Contexto, EsJson, "missing parameter postalcode", 14)
            Exit Sub
        End If
        Dim Máximo As Integer = 10
        If Valor("maxRows") <> "" AndAlso Not Integer.TryParse(Valor("maxRows"), Máximo) Then
            Fallar(Contexto, EsJson, "invalid maxRows", 14)
            Exit Sub
        End If

        Dim Encontradas = Colonias.Where(Function(c) c.CódigoPostal = Valor("postalcode") AndAlso
                                             (Valor("country") = "" OrElse String.Equals(c.País, Valor("country"), StringComparison.OrdinalIgnoreCase))).ToList
        Dim Total As Integer = Encontradas.Count
        Encontradas = Encontradas.Take(Math.Max(0, Máximo)).ToList

        If EsJson Then
            Dim Renglones = Encontradas.Select(Function(c) "{""adminCode2"":" & Cadena(c.ClaveMunicipio) & ",""adminCode1"":" & Cadena(c.ClaveEstado) &
                                                           ",""adminName2"":" & Cadena(c.Municipio) & ",""lng"":" & Número(c.Longitud) &
                                                           ",""countryCode"":" & Cadena(c.País) & ",""postalCode"":" & Cadena(c.CódigoPostal) &
                                                           ",""adminName1"":" & Cadena(c.Estado) & ",""adminName3"":" & Cadena(c.Ciudad) &
                                                           ",""placeName"":" & Cadena(c.Nombre) & ",""lat"":" & Número(c.Latitud) & "}")
            Responder(Contexto, 200, "application/json; charset=utf-8", "{""postalCodes"":[" & String.Join(",", Renglones) & "]}")
        Else
            Dim Raíz As New XElement("geonames", New XElement("totalResultsCount", Total))
            For Each c In Encontradas
                Raíz.Add(New XElement("code", New XElement("postalcode", c.CódigoPostal), New XElement("name", c.Nombre),
                                      New XElement("countryCode", c.País), New XElement("lat", c.Latitud), New XElement("lng", c.Longitud),
                                      New XElement("adminCode1", c.ClaveEstado), New XElement("adminName1", c.Estado),
                                      New XElement("adminCode2", c.ClaveMunicipio), New XElement("adminName2", c.Municipio),
                                      New XElement("adminName3", c.Ciudad)))
            Next
            Responder(Contexto, 200, "text/xml; charset=utf-8", "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""no""?>" & vbLf & Raíz.ToString)
        End If
    End Sub

    Private Sub Fallar(Contexto As HttpListenerContext, EsJson As Boolean, Mensaje As String, Código As Integer)
        If EsJson Then
            Responder(Contexto, 200, "application/json; charset=utf-8", "{""status"":{""message"":" & Cadena(Mensaje) & ",""value"":" & Código & "}}")
        Else
            Responder(Contexto, 200, "text/xml; charset=utf-8", New XElement("geonames", New XElement("status", New XAttribute("message", Mensaje), New XAttribute("value", Código))).ToString)
        End If
    End Sub

    Private Function Número(Texto As String) As String
        Return Double.Parse(Texto, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    Private Function Cadena(Texto As String) As String
        Return """" & Texto.Replace("\", "\\").Replace("""", "\""") & """"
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
