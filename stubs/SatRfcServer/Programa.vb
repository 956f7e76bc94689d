' Stands in for the registration service that CFDI4_VB's VerificarRFC client calls (SOAP 1.1,
' operation "get", namespace http://facturacion.zaltafen.com/registration) to check that the
' issuer's RFC is registered. Listens on http://127.0.0.1:8082/registration/ (another port may be
' given as the first argument). It checks the reseller account and the RFC's format, and looks the
' RFC up in contribuyentes.txt beside the program.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module Programa

    ReadOnly NsRegistro As XNamespace = "http://facturacion.zaltafen.com/registration"
    ReadOnly NsVistas As XNamespace = "apps.services.soap.core.views"
    ReadOnly NsSoap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly NsXsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"

    Sub Main(args As String())
        Dim puerto As String = If(args.Length > 0, args(0), "8082")
        Dim servidor As New HttpListener()
        servidor.Prefixes.Add("http://127.0.0.1:" & puerto & "/registration/")
        servidor.Start()
        Console.WriteLine("SatRfcServer escuchando en http://127.0.0.1:" & puerto & "/registration")
        Do
            Dim contexto As HttpListenerContext = servidor.GetContext()
            Try
                Atender(contexto)
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
                Try
                    contexto.Response.StatusCode = 500
                    contexto.Response.Close()
                Catch
                End Try
            End Try
        Loop
    End Sub

    Private Sub Atender(contexto As HttpListenerContext)
        Dim peticion As XDocument
        Using lector As New StreamReader(contexto.Request.InputStream, Encoding.UTF8)
            peticion = XDocument.Parse(lector.ReadToEnd())
        End Using
        Dim consulta As XElement = peticion.Descendants(NsRegistro + "get").FirstOrDefault()
        Dim respuesta As XElement
        Dim estado As Integer = 200
        If consulta Is Nothing Then
            estado = 500
            respuesta = New XElement(NsSoap + "Fault",
                                     New XElement("faultcode", "soap:Client"),
                                     New XElement("faultstring", "Operación no soportada"))
        Else
            respuesta = Consultar(Valor(consulta, "reseller_username"), Valor(consulta, "reseller_password"),
                                  Valor(consulta, "taxpayer_id"))
        End If
        Dim sobre As New XDocument(New XDeclaration("1.0", "utf-8", Nothing),
            New XElement(NsSoap + "Envelope",
                         New XAttribute(XNamespace.Xmlns + "soap", NsSoap.NamespaceName),
                         New XAttribute(XNamespace.Xmlns + "xsi", NsXsi.NamespaceName),
                         New XElement(NsSoap + "Body", respuesta)))
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(sobre.Declaration.ToString() & sobre.ToString(SaveOptions.DisableFormatting))
        contexto.Response.StatusCode = estado
        contexto.Response.ContentType = "text/xml; charset=utf-8"
        contexto.Response.ContentLength64 = bytes.Length
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.Close()
    End Sub

    Private Function Valor(padre As XElement, nombre As String) As String
        Dim e As XElement = padre.Elements().FirstOrDefault(Function(x) x.Name.LocalName = nombre)
        Return If(e Is Nothing, "", e.Value.Trim())
    End Function

    ''' <summary>
    ''' Builds the getResponse: an empty (nil) message and the one registered user when the RFC is
    ''' registered; otherwise a message saying why, and no users.
    ''' </summary>
    Private Function Consultar(usuario As String, contraseña As String, rfc As String) As XElement
        Dim datos As String() = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "contribuyentes.txt"), Encoding.UTF8)
        Dim campos = datos.Where(Function(l) l.Trim() <> "" AndAlso Not l.StartsWith("#")).Select(Function(l) l.Split("|"c)).ToList()
        Dim mensaje As String = Nothing
        Dim usuarios As New XElement(NsVistas + "users")

        If Not campos.Any(Function(c) c(0) = "cuenta" AndAlso c.Length >= 3 AndAlso c(1) = usuario AndAlso c(2) = contraseña) Then
            mensaje = "Authentication Failed"
        ElseIf Not FormatoValido(rfc.ToUpperInvariant()) Then
            mensaje = "RFC con formato inválido: " & rfc
        Else
            Dim registro = campos.FirstOrDefault(Function(c) c(0) = "rfc" AndAlso c.Length >= 4 AndAlso String.Equals(c(1), rfc, StringComparison.OrdinalIgnoreCase))
            If registro Is Nothing Then
                mensaje = "RFC no registrado: " & rfc
            Else
                usuarios.Add(New XElement(NsVistas + "ResellerUser",
                                          New XElement(NsVistas + "status", registro(2)),
                                          New XElement(NsVistas + "counter", "0"),
                                          New XElement(NsVistas + "taxpayer_id", registro(1).ToUpperInvariant()),
                                          New XElement(NsVistas + "credit", registro(3))))
            End If
        End If

        Dim elementoMensaje As XElement
        If mensaje Is Nothing Then
            elementoMensaje = New XElement(NsVistas + "message", New XAttribute(NsXsi + "nil", "true"))
        Else
            elementoMensaje = New XElement(NsVistas + "message", mensaje)
        End If
        Console.WriteLine("get " & rfc & ": " & If(mensaje, "registrado"))
        Return New XElement(NsRegistro + "getResponse",
                            New XElement(NsRegistro + "getResult", elementoMensaje, usuarios))
    End Function

    ''' <summary>
    ''' RFC format: 3 letters (company) or 4 (person), a valid date yymmdd, and a 3-character
    ''' homoclave whose last character is a digit or A.
    ''' </summary>
    Private Function FormatoValido(rfc As String) As Boolean
        Dim m As Match = Regex.Match(rfc, "^[A-ZÑ&]{3,4}(\d{2})(\d{2})(\d{2})[A-Z0-9]{2}[0-9A]$")
        If Not m.Success Then Return False
        Dim fecha As Date
        Return Date.TryParseExact(m.Groups(1).Value & m.Groups(2).Value & m.Groups(3).Value, "yyMMdd",
                                  Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, fecha)
    End Function

End Module
