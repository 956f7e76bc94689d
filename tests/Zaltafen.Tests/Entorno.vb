Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.OpenSsl
Imports Org.BouncyCastle.Security

''' <summary>
''' Starts stubs/PacServer in this process on a free port of 127.0.0.1, points DLLZaltafen's service
''' settings at it, and works in a temp folder made by stubs/PacServer/preparar-pruebas.sh (test CSD made
''' with openssl, C:\Users\&lt;user&gt;\Documents\ under MONO_IOMAP=all).
''' </summary>
Public Module Entorno

    ''' <summary>
    ''' Module fields initialize in textual order, so Carpeta is set before Preparar uses it.
    ''' </summary>
    Public ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "zaltafen" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The setup runs once, the first time the module is touched. An exception there makes every
    ''' later use fail with TypeInitializationException.
    ''' </summary>
    Private ReadOnly Preparado As Boolean = Preparar()

    Private Function Preparar() As Boolean
        Dim raíz = Path.GetDirectoryName(GetType(Entorno).Assembly.Location)
        ' The search climbs from the assembly's folder toward the root. If no ancestor has the
        ' script, GetDirectoryName eventually yields Nothing and Path.Combine throws.
        Do Until File.Exists(Path.Combine(raíz, "stubs", "PacServer", "preparar-pruebas.sh"))
            raíz = Path.GetDirectoryName(raíz)
        Loop
        Directory.CreateDirectory(Carpeta)
        ' The whole test process now works inside Carpeta.
        Environment.CurrentDirectory = Carpeta
        Dim p = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(raíz, "stubs", "PacServer", "preparar-pruebas.sh") & """ -") With {.UseShellExecute = False, .WorkingDirectory = Carpeta})
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New InvalidOperationException("preparar-pruebas.sh falló")
        ' Port 0 lets the system pick a free port. The listener is stopped so that PacServer can
        ' bind that port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        PacServer.Programa.Iniciar(puerto, Path.Combine(Carpeta, "almacen"))
        Dim ajustes = CType(GetType(DLLZaltafen.zaltafen).Assembly.GetType("DLLZaltafen.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        For Each servicio In {"timbrado_StampSOAP|stamp", "registration_RegistrationSOAP|registration", "utilities_UtilitiesSOAP|utilities", "cancelacion_CancelSOAP|cancel"}
            ajustes("DLLZaltafen_" & servicio.Split("|"c)(0)) = "http://127.0.0.1:" & puerto & "/servicios/soap/" & servicio.Split("|"c)(1)
        Next
        Return True
    End Function

    Public Function Archivo(ByVal nombre As String) As String
        ' Preparar either returns True or throws, so when this line runs the path under
        ' pruebas-pac is returned.
        Return If(Preparado, Path.Combine(Carpeta, "pruebas-pac", nombre), Nothing)
    End Function

    ''' <summary>A new sealed CFDI of the issuer (its own Folio and Sello, made with the test key).</summary>
    Public Function CfdiSellado(ByVal rfc As String) As String
        Dim doc = XDocument.Load(Archivo("cfdi-" & rfc & ".xml"))
        Dim folio = Guid.NewGuid().ToString("N")
        doc.Root.SetAttributeValue("Folio", folio)
        Dim leído = New PemReader(New StreamReader(Archivo("csd.key.pem"))).ReadObject()
        ' The PEM file may hold a full key pair or a private key alone, and both cases yield the
        ' private half.
        Dim llave = If(TypeOf leído Is AsymmetricCipherKeyPair, CType(leído, AsymmetricCipherKeyPair).Private, CType(leído, AsymmetricKeyParameter))
        Dim firmador = SignerUtilities.GetSigner("SHA256withRSA")
        firmador.Init(True, llave)
        ' The signed text takes the form ||4.0|A|folio|rfc||, so each new Folio gets a new Sello.
        Dim cadena = Text.Encoding.UTF8.GetBytes("||4.0|A|" & folio & "|" & rfc & "||")
        firmador.BlockUpdate(cadena, 0, cadena.Length)
        doc.Root.SetAttributeValue("Sello", Convert.ToBase64String(firmador.GenerateSignature()))
        Dim ruta = Path.Combine(Carpeta, folio & ".xml")
        doc.Save(ruta)
        Return ruta
    End Function

End Module
