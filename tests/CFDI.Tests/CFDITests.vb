Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Xml
Imports System.Xml.Xsl
Imports CFDI4_VB
Imports Xunit

''' <summary>
''' Each test builds a document with one of the CFDI4_VB builders, signs it with a throwaway
''' certificate made by openssl, reads the written XML back and checks attributes and the seal;
''' openssl must be on the PATH, and mono for the tests that start executables.
''' </summary>
Public Class CFDITests

    ''' <summary>
    ''' Elements in the written XML are namespace-qualified, so every Element lookup on a CFDI node
    ''' needs this prefix or it returns Nothing.
    ''' </summary>
    Private Shared ReadOnly Cfdi As XNamespace = "http://www.sat.gob.mx/cfd/4"
    ''' <summary>
    ''' The XSLT folder and the executables started with mono are looked for beside the test
    ''' assembly.
    ''' </summary>
    Private Shared ReadOnly Base As String = Path.GetDirectoryName(GetType(CFDITests).Assembly.Location)
    ''' <summary>
    ''' Its folder goes to CrearFacturaXML, and SelloValido loads the file itself to rebuild the
    ''' cadena original independently of the builder.
    ''' </summary>
    Private Shared ReadOnly Xslt As String = Path.Combine(Base, "XSLT", "cadenaoriginal_4_0.xslt")
    ''' <summary>
    ''' Encrypts the .key in CrearCertificado and is passed again to CrearFacturaXML, so the two
    ''' uses must agree or the key cannot be opened.
    ''' </summary>
    Private Const ClavePrivada As String = "<CLAVE_PRIVADA>"

    ''' <summary>Makes a self-signed test certificate (.cer, DER) and its key (.key, encrypted PKCS#8 DER)
    ''' in the folder, the way the SAT hands them out; the serial spells 30001000000500003416.</summary>
    Private Shared Sub CrearCertificado(carpeta As String, cer As String, key As String)
        ' The Module1 test passes a nested folder that does not exist yet.
        Directory.CreateDirectory(carpeta)
        ' Holds the unencrypted key only between the two openssl calls; it is deleted at the end
        ' so just the .cer and .key remain.
        Dim pem As String = Path.Combine(carpeta, "llave.pem")
        ' One call makes the RSA key and the self-signed certificate; -nodes leaves the key
        ' unencrypted so the next call can read it without a password, and -set_serial fixes the
        ' number later checked as NoCertificado.
        Openssl("req -x509 -newkey rsa:2048 -nodes -days 30 -subj ""/CN=EMISOR DE PRUEBA"" -set_serial 0x3330303031303030303030353030303033343136 -keyout """ & pem & """ -outform DER -out """ & cer & """")
        ' Re-encodes the key as PKCS#8 DER encrypted with triple DES under ClavePrivada.
        Openssl("pkcs8 -topk8 -v2 des3 -in """ & pem & """ -outform DER -out """ & key & """ -passout ""pass:" & ClavePrivada & """")
        File.Delete(pem)
    End Sub

    Private Shared Sub Openssl(argumentos As String)
        Using p As Process = Process.Start(New ProcessStartInfo("openssl", argumentos) With {.UseShellExecute = False, .RedirectStandardError = True})
            ' Standard error is read to the end before waiting; waiting first could block forever
            ' if openssl filled the pipe.
            Dim err As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            ' The assertion message carries the arguments and openssl's error text, so a failed
            ' call shows why.
            Assert.True(p.ExitCode = 0, "openssl " & argumentos & ": " & err)
        End Using
    End Sub

    Private Shared Function Temporal() As String
        ' A new GUID in "N" form (32 hex digits, no dashes) gives each call its own folder, so
        ' tests never read each other's files.
        Dim d As String = Path.Combine(Path.GetTempPath(), "cfdi-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Builds, seals and reads back an invoice issued by the given RFC.</summary>
    Private Shared Function Sellar(x As CFDx, ByRef errores As String) As XDocument
        Dim d As String = Temporal()
        Dim cer As String = Path.Combine(d, "certificado.cer"), key As String = Path.Combine(d, "llave.key")
        CrearCertificado(d, cer, key)
        Dim ex As Exception = Nothing
        ' On failure the builder returns False with its message in errores and may also hand back
        ' an exception.
        If Not x.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "prueba", Path.GetDirectoryName(Xslt), ex) Then
            ' Appending the exception makes the test's assertion message show both the builder's
            ' message and the stack.
            If ex IsNot Nothing Then errores &= ex.ToString()
            Return Nothing
        End If
        ' The output file name is the name given above upper-cased, as every test here expects
        ' ("prueba" to PRUEBA.xml).
        Return XDocument.Load(Path.Combine(d, "PRUEBA.xml"))
    End Function

    ''' <summary>
    ''' Sets only the header, issuer and receiver; callers add the concepts and taxes before
    ''' sealing.
    ''' </summary>
    Private Shared Function NuevaFactura(emisor As String) As CFDx
        Dim x As New CFDx
        x.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "300.00", "MXN", "348.00", "I", "01", "67800", "A", "1", "01", Nothing, Nothing, "1", "PUE", Nothing)
        x.AgregarEmisor(emisor, "601", "EMISOR DE PRUEBA", Nothing)
        x.AgregarReceptor("TUCA2107035N9", "G01", "RECEPTOR DE PRUEBA", "58160", "616", Nothing, Nothing)
        Return x
    End Function

    ''' <summary>Verifies the Sello: SHA-256 with RSA over the cadena original, with the key of the
    ''' certificate carried in the XML.</summary>
    Private Shared Function SelloValido(doc As XDocument) As Boolean
        Dim t As New XslCompiledTransform()
        t.Load(Xslt)
        Dim cadena As New StringWriter()
        Using r As XmlReader = doc.CreateReader()
            ' Applying the same XSLT to the saved document rebuilds the cadena original the seal
            ' was made over.
            t.Transform(r, Nothing, cadena)
        End Using
        ' Certificado carries the DER certificate as base64, so the check uses the key embedded in
        ' the XML, not the file on disk.
        Dim cert As New X509Certificate2(Convert.FromBase64String(doc.Root.@Certificado))
        ' On this runtime an RSA public key is exposed as RSACryptoServiceProvider, which the cast
        ' relies on.
        Dim rsa As RSACryptoServiceProvider = CType(cert.PublicKey.Key, RSACryptoServiceProvider)
        ' False if any sealed attribute changed after signing, or if the cadena differs from the
        ' one the builder signed.
        Return rsa.VerifyData(Encoding.UTF8.GetBytes(cadena.ToString()), "SHA256", Convert.FromBase64String(doc.Root.@Sello))
    End Function

    <Fact>
    Public Sub Module1_ConstruyeYSellaElCFDI()
        ' Module1 names its files as C:\Users\...; under MONO_IOMAP=all that is the folder
        ' C:/Users/... below the folder it runs from.
        Dim d As String = Temporal()
        ' On Unix "C:/…" is not a rooted path, so Path.Combine nests it under d, which is where
        ' Module1's Windows path resolves from working directory d.
        Dim csd As String = Path.Combine(d, "C:/Users/jalnofen/Downloads/CSD/EKU9003173C9")
        CrearCertificado(csd, Path.Combine(csd, "certificado.cer"), Path.Combine(csd, "llave.key"))
        Dim carpetaXslt As String = Path.Combine(d, "C:/Users/jalnofen/Documents/BELDALOR40/XSLT")
        Directory.CreateDirectory(carpetaXslt)
        ' Module1 reads the XSLT from its own fixed folder, so a copy is placed there.
        File.Copy(Xslt, Path.Combine(carpetaXslt, "cadenaoriginal_4_0.xslt"))
        ' Module1 writes the sealed invoice into the certificate folder; the loop below polls for
        ' it.
        Dim archivo As String = Path.Combine(csd, "CFDI40_SI.xml")

        ' Module1 ends with a message box, so the run is ended once the sealed XML is written.
        Dim doc As XDocument = Nothing
        Dim inicio As New ProcessStartInfo("mono", """" & Path.Combine(Base, "CFDI4_VB.exe") & """") With {.WorkingDirectory = d, .UseShellExecute = False}
        ' MONO_IOMAP=all makes Mono map drive letters and backslashes onto the Unix file system.
        inicio.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(ConElRunner(inicio))
            Dim limite As Date = Now.AddSeconds(60)
            ' Polls every 300 ms until a sealed document is read or 60 seconds pass; a timeout
            ' leaves doc Nothing and fails at the NotNull check.
            Do While doc Is Nothing AndAlso Now < limite
                Threading.Thread.Sleep(300)
                ' The file may be read while still being written; the XmlException from a partial
                ' file is ignored and the next pass retries.
                Try
                    If File.Exists(archivo) Then
                        Dim leido As XDocument = XDocument.Parse(File.ReadAllText(archivo))
                        ' An absent Sello reads as Nothing, which VB compares equal to "", so only
                        ' a document that already has its seal is accepted.
                        If leido.Root.@Sello <> "" Then doc = leido
                    End If
                Catch ex As XmlException
                End Try
            Loop
            ' Module1 stays waiting on its message box, so it is killed once the XML is read or
            ' the deadline passes.
            If Not p.HasExited Then p.Kill()
        End Using

        Assert.NotNull(doc)
        Dim c As XElement = doc.Root
        Assert.Equal("22500.00", c.@SubTotal)
        ' Descuento equal to SubTotal leaves Total at 0.00: 22500.00 − 22500.00.
        Assert.Equal("22500.00", c.@Descuento)
        Assert.Equal("0.00", c.@Total)
        Dim concepto As XElement = c.Element(Cfdi + "Conceptos").Element(Cfdi + "Concepto")
        ' Compared as Decimal so "22500.00" and a product written with other trailing zeros still
        ' match.
        Assert.Equal(CDec(c.@SubTotal), CDec(concepto.@Cantidad) * CDec(concepto.@ValorUnitario))
        Assert.Equal("A39DA66B-52CA-49E3-879B-5C05185B0EF7", c.Element(Cfdi + "CfdiRelacionados").Element(Cfdi + "CfdiRelacionado").@UUID)
        ' Fecha must have whole seconds and no fraction or time zone.
        Assert.Matches("^\d{4}-\d{2}-\d{2}T\d{2}:\d{2}:\d{2}$", c.@Fecha)
        Assert.Equal("30001000000500003416", c.@NoCertificado)
        ' The Certificado attribute must be the .cer file's DER bytes as base64, unchanged.
        Assert.Equal(Convert.ToBase64String(File.ReadAllBytes(Path.Combine(csd, "certificado.cer"))), c.@Certificado)
        Assert.True(SelloValido(doc))
    End Sub

    <Fact>
    Public Sub Impuestos_TotalesSumanCadaTrasladoYRetencion()
        Dim x As CFDx = NuevaFactura("EKU9003173C9")
        ' Concept taxes are staged before AgregarConcepto and attached to the concept added next;
        ' the checks at the end prove each concept gets only its own.
        x.AgregarImpuestosConcepto("002", "100.00", "0.160000", "Tasa", "16.00")
        x.AgregarConcepto("10101500", "1", "H87", "A", "100.00", "100.00", "02", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, False)
        x.AgregarImpuestosConcepto("002", "200.00", "0.080000", "Tasa", "16.00", "001", "200.00", "0.100000", "Tasa", "20.00")
        ' The two trailing flags match the taxes staged for this concept: a transfer and a
        ' retention, where concept A had only a transfer.
        x.AgregarConcepto("10101500", "1", "H87", "B", "200.00", "200.00", "02", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, True)
        ' Header lines go one per rate; the retention of 20.00 rides on the first call.
        x.AgregarImpuesto("100.00", "002", "Tasa", "0.160000", "16.00", "001", "20.00")
        x.AgregarImpuesto("200.00", "002", "Tasa", "0.080000", "16.00")

        Dim errores As String = Nothing
        Dim doc As XDocument = Sellar(x, errores)
        Assert.True(doc IsNot Nothing, errores)
        Dim imp As XElement = doc.Root.Element(Cfdi + "Impuestos")
        ' 16.00 at 0.16 plus 16.00 at 0.08 gives 32.00.
        Assert.Equal("32.00", imp.@TotalImpuestosTrasladados)
        Assert.Equal("20.00", imp.@TotalImpuestosRetenidos)
        ' Two rates, two header transfer lines, in the order of the AgregarImpuesto calls.
        Assert.Equal(2, imp.Element(Cfdi + "Traslados").Elements().Count())
        ' Each concept carries only its own taxes.
        Dim conceptos = doc.Root.Element(Cfdi + "Conceptos").Elements().ToList()
        Assert.Single(conceptos(0).Descendants(Cfdi + "Traslado"))
        Assert.Empty(conceptos(0).Descendants(Cfdi + "Retencion"))
        Assert.Single(conceptos(1).Descendants(Cfdi + "Retencion"))
        Assert.True(SelloValido(doc))
    End Sub

    <Fact>
    Public Sub Impuestos_TotalRedondeaADosDecimalesConPunto()
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' In es-ES the decimal separator is a comma, so the amounts below arrive as "0,125" and
        ' "0,250".
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            Dim x As CFDx = NuevaFactura("EKU9003173C9")
            ' Amounts come formatted in the user's culture, as 007 passes them (FormatNumber).
            x.AgregarImpuesto("0.78", "002", "Tasa", "0.160000", FormatNumber(0.125D, 3))
            x.AgregarImpuesto("1.56", "002", "Tasa", "0.160000", FormatNumber(0.25D, 3))
            x.AgregarConcepto("10101500", "1", "H87", "A", "2.34", "2.34", "01")
            Dim errores As String = Nothing
            Dim doc As XDocument = Sellar(x, errores)
            Assert.True(doc IsNot Nothing, errores)
            ' 0.125 + 0.250 = 0.375, rounded to 0.38 and written with a point even though the
            ' thread culture uses a comma.
            Assert.Equal("0.38", doc.Root.Element(Cfdi + "Impuestos").@TotalImpuestosTrasladados)
        Finally
            ' Restored in Finally so a failed assertion does not leave es-ES on the thread for the
            ' next test.
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub VerificarRFC_RechazaUnRFCNoRegistrado()
        ' The RFC check (stubs/SatRfcServer on 127.0.0.1:8082); if one is already running, that one answers.
        Using servidor As Process = Process.Start(ConElRunner(New ProcessStartInfo("mono", """" & Path.Combine(Base, "SatRfcServer.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}))
            ' Blocks until the server prints its first line, used as the sign that it is ready
            ' before the invoice is sealed.
            servidor.StandardOutput.ReadLine()
            Try
                Dim x As CFDx = NuevaFactura("XIA190128J62")
                x.AgregarConcepto("10101500", "1", "H87", "A", "300.00", "300.00", "01")
                Dim errores As String = Nothing
                ' The rejected RFC makes Sellar return Nothing; the exact message also shows that
                ' no exception text was appended.
                Assert.Null(Sellar(x, errores))
                Assert.Equal("RFC incorrecto", errores)
            Finally
                ' Killed in Finally so a failed assertion does not leave the server holding its
                ' port.
                If Not servidor.HasExited Then servidor.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>An HTTP proxy on 127.0.0.1 that stands in for the SAT site: every request gets one schema
    ''' without target namespace, so it takes the namespace it is added under: a Comprobante that needs Version.</summary>
    Private Shared Function ProxyDeEsquemas() As Net.WebProxy
        ' Port 0 lets the system choose a free port, read back when the proxy is built.
        Dim escucha As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        escucha.Start()
        Dim esquema As Byte() = Encoding.UTF8.GetBytes("<xs:schema xmlns:xs=""http://www.w3.org/2001/XMLSchema"" elementFormDefault=""qualified""><xs:element name=""Comprobante""><xs:complexType><xs:attribute name=""Version"" use=""required""/></xs:complexType></xs:element></xs:schema>")
        ' A background thread does not keep the test process alive; it serves one connection at a
        ' time, forever.
        Dim hilo As New Threading.Thread(
            Sub()
                Do
                    Using c As Net.Sockets.TcpClient = escucha.AcceptTcpClient(), s As Net.Sockets.NetworkStream = c.GetStream()
                        Dim r As New StreamReader(s)
                        ' Skips the request line and headers up to the blank line; ReadLine
                        ' returns Nothing on a closed stream, and Nothing equals "" in VB, so that
                        ' also ends the loop.
                        Do While r.ReadLine() <> ""
                        Loop
                        ' HTTP/1.0 with Content-Length lets the client read exactly the schema,
                        ' and the Using closes the connection after it.
                        Dim cabecera As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & esquema.Length & vbCrLf & vbCrLf)
                        s.Write(cabecera, 0, cabecera.Length)
                        s.Write(esquema, 0, esquema.Length)
                    End Using
                Loop
            End Sub) With {.IsBackground = True}
        hilo.Start()
        Return New Net.WebProxy("127.0.0.1", CType(escucha.LocalEndpoint, Net.IPEndPoint).Port)
    End Function

    <Fact>
    Public Sub ValidarXML_CompruebaElDocumentoContraLosEsquemasDeSchemma()
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' Schema downloads made through WebRequest's default proxy reach the local stub instead of
        ' the network.
        Net.WebRequest.DefaultWebProxy = ProxyDeEsquemas()
        Try
            Dim valido As XDocument = XDocument.Parse("<cfdi:Comprobante xmlns:cfdi=""http://www.sat.gob.mx/cfd/4"" Version=""4.0""/>")
            ' Lacks the Version attribute the stub schema requires, so every validator must reject
            ' it.
            Dim sinVersion As XDocument = XDocument.Parse("<cfdi:Comprobante xmlns:cfdi=""http://www.sat.gob.mx/cfd/4""/>")
            Dim errores As String = Nothing
            Dim cce As New ComplementoCCE
            ' All validators share one errores variable, so the assertion message shows the text
            ' left by the call that just ran.
            For Each validar As Func(Of XDocument, Boolean) In New Func(Of XDocument, Boolean)() {
                    Function(d) New CFDx().ValidarXML(d, 0, errores), Function(d) cce.ValidarXML(d, 0, errores),
                    Function(d) New ComplementoCartaPorteV2().ValidarXML(d, 0, errores), Function(d) New ComplementoConsumoCombustible().ValidarXML(d, 0, errores),
                    Function(d) New ComplementoDivisas().ValidarXML(d, 0, errores), Function(d) New ComplementoECC().ValidarXML(d, 0, errores),
                    Function(d) New ComplementoIEducativas().ValidarXML(d, 0, errores), Function(d) New ComplementoImpLocales().ValidarXML(d, 0, errores),
                    Function(d) New ComplementoPFIC().ValidarXML(d, 0, errores), Function(d) New ComplementoTerceros().ValidarXML(d, 0, errores),
                    Function(d) New CFD_Nx().ValidarXML(d, 0, errores), Function(d) New ComplementoINE().ValidarXML(d, 0, errores)}
                Assert.True(validar(valido), errores)
                Assert.False(validar(sinVersion))
            Next
        Finally
            ' Restored in Finally so later tests do not keep sending requests to the local stub.
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub Pagos20_DocumentoConIVATrasladadoLlevaSusTrasladosYElSello()
        ' A payment of an invoice with transferred IVA, built as 007's GeneraPagoXML does: the flags
        ' of nodoDoctoRelacionado and nodoPago come transfer first, then retention.
        Dim x As New ComplementoPagos20
        x.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "67800", "P", "7", Nothing)
        x.AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA", Nothing)
        x.AgregarReceptor("TUCA2107035N9", "CP01", "RECEPTOR DE PRUEBA", "58160", "616", Nothing, Nothing)
        x.AgregarConcepto("01")
        ' Only the transfer fields are filled: 1000.00 × 0.160000 = 160.00 of IVA on the related
        ' document.
        x.AgregarImpuestosDoctoR(Nothing, Nothing, Nothing, Nothing, Nothing, "1000.00", "002", "Tasa", "0.160000", "160.00")
        ' Amount 1160.00 is base plus IVA (1000.00 + 160.00); the trailing True, False asks for
        ' transfers and no retentions.
        x.nodoDoctoRelacionado("A39DA66B-52CA-49E3-879B-5C05185B0EF7", "MXN", "1", "1160.00", "1160.00", "0.00", "02", Nothing, "15", "1", True, False)
        x.AgregarImpuestosPago(Nothing, Nothing, "1000.00", "002", "Tasa", "0.160000", "160.00")
        x.nodoPago("2024-03-01T09:00:00", "03", "MXN", "1160.00", "1", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, False)
        ' The payment totals repeat the same numbers: 1160.00 paid, 1000.00 base and 160.00 IVA.
        x.AgregarPagosTotal("1160.00", Nothing, Nothing, Nothing, "1000.00", "160.00")

        Dim d As String = Temporal()
        Dim cer As String = Path.Combine(d, "certificado.cer"), key As String = Path.Combine(d, "llave.key")
        CrearCertificado(d, cer, key)
        Dim errores As String = Nothing, ex As Exception = Nothing
        ' ex?.ToString() yields Nothing when there is no exception, so the message is just errores
        ' in that case.
        Assert.True(x.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "pago", Path.GetDirectoryName(Xslt), ex), errores & ex?.ToString())
        Dim doc As XDocument = XDocument.Load(Path.Combine(d, "PAGO.xml"))

        Dim p20 As XNamespace = "http://www.sat.gob.mx/Pagos20"
        Dim pagos As XElement = doc.Root.Element(Cfdi + "Complemento").Element(p20 + "Pagos")
        Assert.Equal("2.0", pagos.@Version)
        Assert.Equal("1160.00", pagos.Element(p20 + "Totales").@MontoTotalPagos)
        Dim pago As XElement = Assert.Single(pagos.Elements(p20 + "Pago"))
        Assert.Equal("1160.00", pago.@Monto)
        Dim docto As XElement = pago.Element(p20 + "DoctoRelacionado")
        Assert.Equal("160.00", docto.Element(p20 + "ImpuestosDR").Element(p20 + "TrasladosDR").Element(p20 + "TrasladoDR").@ImporteDR)
        ' The retention flag was False, so no RetencionesDR node may appear.
        Assert.Empty(docto.Descendants(p20 + "RetencionesDR"))
        Assert.Equal("1000.00", pago.Element(p20 + "ImpuestosP").Element(p20 + "TrasladosP").Element(p20 + "TrasladoP").@BaseP)
        Assert.Equal("P", doc.Root.@TipoDeComprobante)
        Assert.True(SelloValido(doc))
    End Sub

    <Fact>
    Public Sub ImpLocales_FacturaDe007ConIVAYRetencionDeISR()
        ' An invoice line as 007's GeneraFacturaXML builds it: ISR retained and IVA transferred on
        ' the line, then the totals, and the header last.
        Dim x As New ComplementoImpLocales
        x.AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA", Nothing)
        x.AgregarReceptor("TUCA2107035N9", "G03", "RECEPTOR DE PRUEBA", "58160", "612", Nothing, Nothing)
        ' Retention only: ISR 001 at 0.10 on 1000.00 gives 100.00.
        x.AgregarImpuestosConcepto(Nothing, Nothing, Nothing, Nothing, Nothing, "001", "1000.00", "0.100000", "Tasa", "100.00")
        x.AgregarImpuestosConcepto("002", "1000.0000", "0.160000", "Tasa", "160.0000", Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Descuento "0.0000" is passed here, yet the check below requires the attribute to be left
        ' out.
        x.AgregarConcepto("10101500", "1.0000", "H87", "ACERO", "1000.0000", "1000.0000", "02", "0.0000", "PIEZA", Nothing, Nothing, Nothing, Nothing, Nothing, True, True)
        x.AgregarImpuesto("1000.00", "002", "Tasa", "0.160000", "160.00", Nothing, Nothing)
        x.AgregarImpuesto(Nothing, Nothing, Nothing, Nothing, Nothing, "001", "100.00")
        ' Called last, after the lines and totals; Total 1060.00 = 1000.00 + 160.00 IVA − 100.00
        ' ISR.
        x.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "1000.00", "MXN", "1060.00", "I", "01", "67800", "F", "9", "01", Nothing, "0.00", "1", "PUE", Nothing)

        Dim d As String = Temporal()
        Dim cer As String = Path.Combine(d, "certificado.cer"), key As String = Path.Combine(d, "llave.key")
        CrearCertificado(d, cer, key)
        Dim errores As String = Nothing, ex As Exception = Nothing
        Assert.True(x.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "factura", Path.GetDirectoryName(Xslt), ex), errores & ex?.ToString())
        Dim doc As XDocument = XDocument.Load(Path.Combine(d, "FACTURA.xml"))

        Dim imp As XElement = doc.Root.Element(Cfdi + "Impuestos")
        Assert.Equal("160.00", imp.@TotalImpuestosTrasladados)
        Assert.Equal("100.00", imp.@TotalImpuestosRetenidos)
        Dim concepto As XElement = doc.Root.Element(Cfdi + "Conceptos").Element(Cfdi + "Concepto")
        Assert.Equal("001", concepto.Element(Cfdi + "Impuestos").Element(Cfdi + "Retenciones").Element(Cfdi + "Retencion").@Impuesto)
        Assert.Equal("002", concepto.Element(Cfdi + "Impuestos").Element(Cfdi + "Traslados").Element(Cfdi + "Traslado").@Impuesto)
        Assert.Null(concepto.@Descuento)
        Assert.Equal("1060.00", doc.Root.@Total)
        Assert.True(SelloValido(doc))
    End Sub

    <Fact>
    Public Sub CfdiRelacionados_CadaGrupoLlevaSoloSusUUID()
        Dim x As CFDx = NuevaFactura("EKU9003173C9")
        x.AgregarConcepto("10101500", "1", "H87", "A", "300.00", "300.00", "01")
        ' UUIDs are staged and AgregarCFDIRelacionados closes a group with its relation type and
        ' the UUIDs staged since the previous group.
        x.AgregarCFDIRelacionado("A39DA66B-52CA-49E3-879B-5C05185B0EF7")
        x.AgregarCFDIRelacionados("01")
        x.AgregarCFDIRelacionado("5FB2822E-396D-4725-8521-CDC4BDD20CCF")
        x.AgregarCFDIRelacionados("04")
        Dim errores As String = Nothing
        Dim doc As XDocument = Sellar(x, errores)
        Assert.True(doc IsNot Nothing, errores)
        Dim grupos = doc.Root.Elements(Cfdi + "CfdiRelacionados").ToList()
        Assert.Equal(2, grupos.Count)
        ' Each group must hold just its own UUID, not the ones staged before the earlier group was
        ' closed.
        Assert.Equal("A39DA66B-52CA-49E3-879B-5C05185B0EF7", Assert.Single(grupos(0).Elements()).@UUID)
        Assert.Equal("5FB2822E-396D-4725-8521-CDC4BDD20CCF", Assert.Single(grupos(1).Elements()).@UUID)
    End Sub

    <Fact>
    Public Sub ImpLocales_LaTasaCeroQuedaEnLosTrasladosDelComprobante()
        ' As 007's GeneraFacturaXML: one header transfer per rate, the 0 % rate with amount 0.00.
        Dim x As New ComplementoImpLocales
        x.AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA", Nothing)
        x.AgregarReceptor("TUCA2107035N9", "G03", "RECEPTOR DE PRUEBA", "58160", "612", Nothing, Nothing)
        x.AgregarImpuestosConcepto("002", "1000.0000", "0.160000", "Tasa", "160.0000", Nothing, Nothing, Nothing, Nothing, Nothing)
        x.AgregarConcepto("10101500", "1.0000", "H87", "ACERO", "1000.0000", "1000.0000", "02", "0.0000", "PIEZA", Nothing, Nothing, Nothing, Nothing, Nothing, True, False)
        ' The 0 % line is staged and attached like any other, with a base of 500.0000 and an
        ' amount of 0.0000.
        x.AgregarImpuestosConcepto("002", "500.0000", "0.000000", "Tasa", "0.0000", Nothing, Nothing, Nothing, Nothing, Nothing)
        x.AgregarConcepto("50221101", "1.0000", "H87", "MAIZ", "500.0000", "500.0000", "02", "0.0000", "PIEZA", Nothing, Nothing, Nothing, Nothing, Nothing, True, False)
        x.AgregarImpuesto("1000.00", "002", "Tasa", "0.160000", "160.00", Nothing, Nothing)
        x.AgregarImpuesto("500.00", "002", "Tasa", "0.000000", "0.00", Nothing, Nothing)
        ' Total 1660.00 = 1500.00 + 160.00 + 0.00.
        x.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "1500.00", "MXN", "1660.00", "I", "01", "67800", "F", "10", "01", Nothing, "0.00", "1", "PUE", Nothing)

        Dim d As String = Temporal()
        Dim cer As String = Path.Combine(d, "certificado.cer"), key As String = Path.Combine(d, "llave.key")
        CrearCertificado(d, cer, key)
        Dim errores As String = Nothing, ex As Exception = Nothing
        Assert.True(x.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "factura", Path.GetDirectoryName(Xslt), ex), errores & ex?.ToString())
        Dim imp As XElement = XDocument.Load(Path.Combine(d, "FACTURA.xml")).Root.Element(Cfdi + "Impuestos")
        ' 160.00 + 0.00: the zero-rate line adds nothing but must still appear.
        Assert.Equal("160.00", imp.@TotalImpuestosTrasladados)
        Dim traslados = imp.Element(Cfdi + "Traslados").Elements().ToList()
        Assert.Equal(2, traslados.Count)
        ' The zero-rate line comes second, following the order of the AgregarImpuesto calls, with
        ' its base kept.
        Assert.Equal("0.000000", traslados(1).@TasaOCuota)
        Assert.Equal("500.00", traslados(1).@Base)
    End Sub

    <Fact>
    Public Sub CCEYTerceros_LaTasaCeroQuedaEnLosTrasladosDelComprobante()
        ' The 0 % rate with its base, as ImpLocales: both builders list it in the header transfers.
        Dim cce As New ComplementoCCE, terceros As New ComplementoTerceros
        cce.AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA")
        cce.AgregarReceptor("TUCA2107035N9", "G03", "RECEPTOR DE PRUEBA", "58160", "612")
        cce.AgregarImpuesto("500.00", "002", "Tasa", "0.000000", "0.00")
        cce.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "500.00", "MXN", "500.00", "I", "01", "67800")
        terceros.AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA")
        terceros.AgregarReceptor("TUCA2107035N9", "G03", "RECEPTOR DE PRUEBA", "58160", "612")
        terceros.AgregarImpuesto("500.00", "002", "Tasa", "0.000000", "0.00")
        terceros.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "500.00", "MXN", "500.00", "I", "01", "67800")

        Dim d As String = Temporal()
        Dim cer As String = Path.Combine(d, "certificado.cer"), key As String = Path.Combine(d, "llave.key")
        CrearCertificado(d, cer, key)
        Dim errores As String = Nothing, ex As Exception = Nothing
        Assert.True(cce.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "cce", Path.GetDirectoryName(Xslt), ex), errores & ex?.ToString())
        ' errores and ex are reused from the first build; a failure in the second still reports
        ' its own text.
        Assert.True(terceros.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "terceros", Path.GetDirectoryName(Xslt), ex), errores & ex?.ToString())
        For Each nombre As String In {"CCE.xml", "TERCEROS.xml"}
            ' With a single 0 % tax each document must carry exactly one header transfer.
            Dim traslado As XElement = Assert.Single(XDocument.Load(Path.Combine(d, nombre)).Root.Element(Cfdi + "Impuestos").Element(Cfdi + "Traslados").Elements())
            Assert.Equal("0.000000", traslado.@TasaOCuota)
            Assert.Equal("500.00", traslado.@Base)
        Next
    End Sub

    <Fact>
    Public Sub Nomina_CadaOtroPagoLlevaSuSubsidioYSuSaldo()
        Dim x As New CFD_Nx
        x.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "30.00", "30.00", "67800")
        x.AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA")
        x.AgregarReceptor("TUCA2107035N9", "CN01", "RECEPTOR DE PRUEBA", "58160", "605")
        x.AgregarConcepto("84111505", "1", "ACT", "Pago de nómina", "30.00", "30.00", "01")
        x.Nomina("O", "2024-03-01", "2024-02-16", "2024-02-29", 14D, "30.00")
        ' Two other payments: the first gives a SubsidioCausado of 50.00, the second a SaldoAFavor
        ' of 30.00; each must get only its own child node.
        x.AgregaOtrosPagos("002", "001", "SUBSIDIO", "10.00", "50.00")
        x.AgregaOtrosPagos("004", "002", "SALDO", "20.00", Nothing, "30.00", "2023", "5.00")
        Dim d As String = Temporal()
        Dim cer As String = Path.Combine(d, "certificado.cer"), key As String = Path.Combine(d, "llave.key")
        CrearCertificado(d, cer, key)
        Dim errores As String = Nothing, ex As Exception = Nothing
        Assert.True(x.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "nomina", Path.GetDirectoryName(Xslt), ex), errores & ex?.ToString())
        ' Sealing also writes the cadena original to cadenaPrueba_ followed by the upper-cased
        ' name.
        Assert.True(File.Exists(Path.Combine(d, "cadenaPrueba_NOMINA.txt")))
        Dim n As XNamespace = "http://www.sat.gob.mx/nomina12"
        Dim otros = XDocument.Load(Path.Combine(d, "NOMINA.xml")).Descendants(n + "OtroPago").ToList()
        Assert.Equal("50.00", otros(0).Element(n + "SubsidioAlEmpleo").@SubsidioCausado)
        Assert.Null(otros(0).Element(n + "CompensacionSaldosAFavor"))
        Assert.Null(otros(1).Element(n + "SubsidioAlEmpleo"))
        Assert.Equal("30.00", otros(1).Element(n + "CompensacionSaldosAFavor").@SaldoAFavor)
        ' No perceptions were added, so no Percepciones node may be written.
        Assert.Empty(XDocument.Load(Path.Combine(d, "NOMINA.xml")).Descendants(n + "Percepciones"))
    End Sub

    <Fact>
    Public Sub Detallista_ElComplementoLlegaAlXML()
        Dim x As New ComplementDetallista
        x.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "300.00", "MXN", "300.00", "I", "01", "67800", "A", "1", "01", Nothing, Nothing, Nothing, "PUE")
        x.AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA")
        x.AgregarReceptor("TUCA2107035N9", "G01", "RECEPTOR DE PRUEBA", "58160", "616")
        x.PrincipalDetallista(detallistaDocumentStatus.ORIGINAL, detallistaRequestForPaymentIdentificationEntityType.INVOICE)
        x.buyer("0000000000001", "COMPRAS")
        x.totalAmount(300D)
        Dim d As String = Temporal()
        Dim cer As String = Path.Combine(d, "certificado.cer"), key As String = Path.Combine(d, "llave.key")
        CrearCertificado(d, cer, key)
        Dim errores As String = Nothing, ex As Exception = Nothing
        Assert.True(x.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "factura", Path.GetDirectoryName(Xslt), ex), errores & ex?.ToString())
        Dim det As XNamespace = "http://www.sat.gob.mx/detallista"
        ' Exactly one detallista node must reach the sealed XML, with the buyer's first argument
        ' as its gln.
        Dim comp As XElement = Assert.Single(XDocument.Load(Path.Combine(d, "FACTURA.xml")).Descendants(det + "detallista"))
        Assert.Equal("0000000000001", comp.Element(det + "buyer").Element(det + "gln").Value)
    End Sub

    <Fact>
    Public Sub INE_ElTipoDeComiteYElAmbitoSoloSiSePasan()
        ' One certificate serves both runs.
        Dim d As String = Temporal()
        Dim cer As String = Path.Combine(d, "certificado.cer"), key As String = Path.Combine(d, "llave.key")
        CrearCertificado(d, cer, key)
        Dim ine As XNamespace = "http://www.sat.gob.mx/ine"
        Dim nodos As New List(Of XElement)
        ' Both runs write INE.xml in the same folder, so each document is read right after its
        ' build, before the next run overwrites it.
        For Each campaña As Boolean In {True, False}
            Dim x As New ComplementoINE
            x.Comprobante(New Date(2024, 3, 1, 10, 30, 15), "300.00", "MXN", "300.00", "I", "01", "67800", "A", "1", "01", Nothing, Nothing, Nothing, "PUE")
            x.AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA")
            x.AgregarReceptor("TUCA2107035N9", "G01", "RECEPTOR DE PRUEBA", "58160", "616")
            If campaña Then
                ' Campaign with a Local ambit and no committee.
                x.nodoINEPrincipal(INETipoProceso.Campaña)
                x.nodoEntidad(t_ClaveEntidad.AGU, INEEntidadAmbito.Local)
            Else
                ' Ordinary with a committee and no ambit, the reverse of the first run.
                x.nodoINEPrincipal(INETipoProceso.Ordinario, INETipoComite.EjecutivoNacional)
                x.nodoEntidad(t_ClaveEntidad.AGU)
            End If
            Dim errores As String = Nothing, ex As Exception = Nothing
            Assert.True(x.CrearFacturaXML("usuario@correo.example", "<CONTRASENA>", key, ClavePrivada, cer, errores, d, "ine", Path.GetDirectoryName(Xslt), ex), errores & ex?.ToString())
            nodos.Add(XDocument.Load(Path.Combine(d, "INE.xml")).Descendants(ine + "INE").Single())
        Next
        ' Optional attributes appear only when passed, and the EjecutivoNacional value is written
        ' as "Ejecutivo Nacional".
        Assert.Null(nodos(0).@TipoComite)
        Assert.Equal("Local", nodos(0).Element(ine + "Entidad").@Ambito)
        Assert.Equal("Ejecutivo Nacional", nodos(1).@TipoComite)
        Assert.Null(nodos(1).Element(ine + "Entidad").@Ambito)
    End Sub

End Class
