Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.OpenSsl
Imports Org.BouncyCastle.Security
Imports Xunit
Imports ZenriTor.Core.FElectrónica

''' <summary>
''' Timbrado, cancelación y estatus por medio de DLLZaltafen contra stubs/PacServer, arrancado en
''' este proceso en un puerto libre de 127.0.0.1 (CSD de prueba de stubs/PacServer/preparar-pruebas.sh).
''' </summary>
<Collection(ServidorDePrueba.ColecciónAjustes)>
Public Class FElectrónicaTests
    Implements IClassFixture(Of PacDePrueba)

    ''' <summary>
    ''' Credentials that the stub server is expected to accept for every call in this class.
    ''' </summary>
    Private Const Usuario As String = "usuario.prueba", Clave As String = "clave.prueba"
    Private ReadOnly Pac As PacDePrueba

    Public Sub New(Pac As PacDePrueba)
        Me.Pac = Pac
    End Sub

    <Fact>
    Public Sub TimbrarConsultarYCancelar()
        ' Each call yields a freshly signed CFDI with a new Folio, so the stub receives a distinct
        ' document every time.
        Dim Archivo = Pac.CfdiSellado("EKU9003173C9")
        Dim Timbre = Zaltafen.Timbrado.Timbrar(Usuario, Clave, Archivo, False)
        Assert.True(Timbre.OperaciónCorrecta, Timbre.MensajeError)
        ' The UUID returned by the stamp must also appear inside the stamped XML that comes back
        ' with it.
        Assert.Contains(Timbre.UUID, Timbre.XML)

        ' Right after stamping, the stub reports the document as found, current and cancellable,
        ' which is the state the cancellation step below starts from.
        Dim Estatus = Zaltafen.SAT.GetSATStatus(Usuario, Clave, "EKU9003173C9", "XAXX010101000", Timbre.UUID, 116.0, False)
        Assert.Equal(Zaltafen.SAT.LocalizadoEnum.Localizado, Estatus.Localizado)
        Assert.Equal(Zaltafen.SAT.EstatusEnum.Vigente, Estatus.Estatus)
        Assert.Equal(Zaltafen.SAT.EstatusCancelaciónEnum.Cancelable, Estatus.EstatusCancelación)

        ' The certificate and key come from the folder prepared by the setup script; a single UUID
        ' is cancelled with reason 02, and the receipt must name it.
        Dim Cancelación = Zaltafen.Cancelaciones.Cancelar(Usuario, Clave, New List(Of Zaltafen.Cancelaciones.CancelUUID) From {New Zaltafen.Cancelaciones.CancelUUID With {.UUID = Timbre.UUID, .MotivoDeCancelación = "02"}},
                                                          "EKU9003173C9", Pac.Ruta("csd.cer"), Pac.Ruta("csd.key"), "YOUR_KEY_PASSWORD", "", False, False)
        Assert.True(Cancelación.OperaciónCorrecta, Cancelación.MensajeError)
        Assert.Contains(Timbre.UUID, Cancelación.Acuse)

        ' Sat.CFDI uses the ConsultaCFDIService URL that PacDePrueba pointed at the stub, so the
        ' cancellation must be visible there as well.
        Dim EnSat = Sat.CFDI.GetStatus("EKU9003173C9", "XAXX010101000", 116.0, Timbre.UUID)
        Assert.Equal(Sat.CFDI.LocalizadoEnum.Visible, EnSat.Localizado)
        Assert.Equal(Sat.CFDI.EstatusEnum.Cancelado, EnSat.Estatus)
    End Sub

    <Fact>
    Public Sub ReporteDeUUIDs_ListaLosTimbradosDelDía()
        Dim Timbre = Zaltafen.Timbrado.Timbrar(Usuario, Clave, Pac.CfdiSellado("AAA010101AAA"), False)
        ' The date is formatted with the invariant culture, so it keeps the dd/MM/yyyy shape
        ' whatever the machine's culture.
        Dim Hoy = Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        ' Today is passed as both start and end of the range, and the report must include the UUID
        ' stamped a moment before.
        Dim Reporte = Zaltafen.Utilerías.GetReporteUUIDs(Usuario, Clave, "AAA010101AAA", Hoy, Hoy, "Nomina", False)
        Assert.True(Reporte.OperaciónCorrecta, Reporte.MensajeError)
        Assert.Contains(Timbre.UUID, Reporte.Contenido)
    End Sub

End Class

''' <summary>
''' Arranca stubs/PacServer en este proceso, apunta a él los servicios de DLLZaltafen y la consulta
''' del SAT de ZenriTor.Core, y trabaja en una carpeta temporal preparada por preparar-pruebas.sh
''' (C:\Users\&lt;usuario&gt;\Documents\ bajo MONO_IOMAP=all).
''' </summary>
Public Class PacDePrueba

    ''' <summary>
    ''' A new folder name for each instance, so separate runs do not share files.
    ''' </summary>
    Public ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "corepac" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Dim Raíz = Path.GetDirectoryName(GetType(PacDePrueba).Assembly.Location)
        ' Walks up from the test assembly's folder until it reaches the directory that holds
        ' stubs/PacServer.
        Do Until File.Exists(Path.Combine(Raíz, "stubs", "PacServer", "preparar-pruebas.sh"))
            Raíz = Path.GetDirectoryName(Raíz)
        Loop
        Directory.CreateDirectory(Carpeta)
        ' The process's current directory moves to the temp folder, so relative paths resolved
        ' later in this process point there.
        Environment.CurrentDirectory = Carpeta
        Dim Proceso = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(Raíz, "stubs", "PacServer", "preparar-pruebas.sh") & """ -") With {.UseShellExecute = False, .WorkingDirectory = Carpeta})
        Proceso.WaitForExit()
        ' A nonzero exit of the setup script stops the class before any test runs, since the
        ' certificates and templates would be missing.
        If Proceso.ExitCode <> 0 Then Throw New InvalidOperationException("preparar-pruebas.sh falló")
        ' Binding to port 0 lets the operating system choose a free port; the listener is stopped
        ' at once so the stub server can bind that port.
        Dim Libre As New TcpListener(IPAddress.Loopback, 0)
        Libre.Start()
        Dim Puerto = CType(Libre.LocalEndpoint, IPEndPoint).Port
        Libre.Stop()
        PacServer.Programa.Iniciar(Puerto, Path.Combine(Carpeta, "almacen"))
        Dim Url = "http://127.0.0.1:" & Puerto
        Dim Ajustes = Ajustes_De(GetType(DLLZaltafen.zaltafen).Assembly, "DLLZaltafen.My.MySettings")
        For Each Servicio In {"timbrado_StampSOAP|stamp", "registration_RegistrationSOAP|registration", "utilities_UtilitiesSOAP|utilities", "cancelacion_CancelSOAP|cancel"}
            Ajustes("DLLZaltafen_" & Servicio.Split("|"c)(0)) = Url & "/servicios/soap/" & Servicio.Split("|"c)(1)
        Next
        Ajustes_De(GetType(ZenriTor.Core.FElectrónica.Sat.CFDI).Assembly, "ZenriTor.Core.My.MySettings")("SatConsultaCFDIService") = Url & "/ConsultaCFDIService.svc"
    End Sub

    Private Shared Function Ajustes_De(Ensamblado As Reflection.Assembly, Clase As String) As System.Configuration.ApplicationSettingsBase
        ' Reads the Shared Default property of the named settings class by reflection and returns
        ' that settings object, so its values can be overwritten in memory.
        Return CType(Ensamblado.GetType(Clase).GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
    End Function

    Public Function Ruta(Nombre As String) As String
        Return Path.Combine(Carpeta, "pruebas-pac", Nombre)
    End Function

    ''' <summary>Un CFDI nuevo del emisor, con su Folio y su Sello hechos con la llave de prueba.</summary>
    Public Function CfdiSellado(Rfc As String) As String
        ' Starts from the template cfdi-<RFC>.xml that the setup script placed in the prepared
        ' folder.
        Dim Documento = XDocument.Load(Ruta("cfdi-" & Rfc & ".xml"))
        Dim Folio = Guid.NewGuid().ToString("N")
        Documento.Root.SetAttributeValue("Folio", Folio)
        Dim Leído = New PemReader(New StreamReader(Ruta("csd.key.pem"))).ReadObject()
        ' The PEM file may hold a key pair or a single key; in both cases the private key is the
        ' one used to sign.
        Dim Llave = If(TypeOf Leído Is AsymmetricCipherKeyPair, CType(Leído, AsymmetricCipherKeyPair).Private, CType(Leído, AsymmetricKeyParameter))
        Dim Firmador = SignerUtilities.GetSigner("SHA256withRSA")
        Firmador.Init(True, Llave)
        ' The signature covers a short string rather than the whole document, for example
        ' ||4.0|A|<folio>|<rfc>||, built from the new Folio and the RFC.
        Dim Cadena = Text.Encoding.UTF8.GetBytes("||4.0|A|" & Folio & "|" & Rfc & "||")
        Firmador.BlockUpdate(Cadena, 0, Cadena.Length)
        Documento.Root.SetAttributeValue("Sello", Convert.ToBase64String(Firmador.GenerateSignature()))
        ' The file is named after the Folio, so every call writes a new file instead of
        ' overwriting the template.
        Dim Archivo = Path.Combine(Carpeta, Folio & ".xml")
        Documento.Save(Archivo)
        Return Archivo
    End Function

End Class
