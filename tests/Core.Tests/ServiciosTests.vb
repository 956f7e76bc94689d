Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit
Imports ZenriTor.Core.Enumeraciones
Imports ZenriTor.Core.Funciones

''' <summary>
''' Búsqueda de colonias contra stubs/CodigosPostalesServer (codigos-postales.txt).
''' </summary>
<Collection(ServidorDePrueba.ColecciónAjustes)>
Public Class CódigosPostalesTests
    Implements IClassFixture(Of ServidorCódigosPostales)

    ''' <summary>
    ''' Points CodigosPostalesService at the running stub for each test; the collection attribute
    ''' keeps this class from running alongside other classes that change the same settings.
    ''' </summary>
    Public Sub New(Servidor As ServidorCódigosPostales)
        ServidorDePrueba.Ajustes()("CodigosPostalesService") = Servidor.Url
    End Sub

    <Fact>
    Public Sub GetColonias_DaLasColoniasDelCódigo()
        Dim Colonias = CódigosPostales.GetColonias("01000", "usuario", "MX")
        ' The order of the rows is not part of the contract, so names are sorted before they are
        ' compared.
        Assert.Equal({"San Ángel", "San Ángel Inn"}, Colonias.Rows.Cast(Of DataRow).Select(Function(R) R("name").ToString).OrderBy(Function(N) N).ToArray)
        Assert.Equal("MX", Colonias.Rows(0)("countrycode"))
        Assert.Equal("Distrito Federal", Colonias.Rows(0)("adminName1"))
        Assert.Equal("Álvaro Obregón", Colonias.Rows(0)("adminName2"))
        Assert.Equal("Ciudad de México", Colonias.Rows(0)("adminName3"))
    End Sub

    <Fact>
    Public Sub GetColonias_CódigoSinColoniasDaTablaVacía_SinUsuarioFalla()
        ' An unknown code gives an empty table rather than an exception, while an empty user makes
        ' the call fail with a message that mentions username.
        Assert.Equal(0, CódigosPostales.GetColonias("99999", "usuario", "MX").Rows.Count)
        Assert.Contains("username", Assert.ThrowsAny(Of Exception)(Function() CódigosPostales.GetColonias("01000", "", "MX")).Message)
    End Sub

End Class

''' <summary>
''' Names the stub that ServidorDePrueba starts, so one server process serves every test class that
''' takes this class as a fixture.
''' </summary>
Public Class ServidorCódigosPostales
    Inherits ServidorDePrueba
    Public Sub New()
        MyBase.New("CodigosPostalesServer")
    End Sub
End Class

''' <summary>
''' Arranca stubs/&lt;Nombre&gt;/bin/Debug/&lt;Nombre&gt;.exe como proceso en un puerto libre de 127.0.0.1
''' y lo termina al final.
''' </summary>
Public MustInherit Class ServidorDePrueba
    Implements IDisposable

    ''' <summary>Las clases que cambian los ajustes de ZenriTor.Core van en esta colección, una tras otra: cambiarlos a la vez pierde cambios.</summary>
    Public Const ColecciónAjustes As String = "Ajustes de ZenriTor.Core"

    Public ReadOnly Url As String
    Private ReadOnly Proceso As Process

    Protected Sub New(Nombre As String)
        Dim Raíz = Path.GetDirectoryName(GetType(ServidorDePrueba).Assembly.Location)
        ' Walks up from the test assembly's folder until it reaches the directory that holds
        ' stubs/<Nombre>.
        Do Until Directory.Exists(Path.Combine(Raíz, "stubs", Nombre))
            Raíz = Path.GetDirectoryName(Raíz)
        Loop
        Dim Exe = Path.Combine(Raíz, "stubs", Nombre, "bin", "Debug", Nombre & ".exe")
        Dim Libre As New TcpListener(IPAddress.Loopback, 0)
        Libre.Start()
        ' Port 0 lets the operating system pick a free port; the listener is stopped so the stub
        ' can bind it, and the URL ends in / for the stub to listen on.
        Url = "http://127.0.0.1:" & CType(Libre.LocalEndpoint, IPEndPoint).Port & "/"
        Libre.Stop()
        ' Under Mono the .exe is run through the mono command with its quoted path first;
        ' otherwise it is started directly, and the URL is the last argument either way.
        Dim EnMono = Type.GetType("Mono.Runtime") IsNot Nothing
        Proceso = Process.Start(ConElRunner(New ProcessStartInfo(If(EnMono, "mono", Exe), If(EnMono, """" & Exe & """ ", "") & Url) With {.UseShellExecute = False, .RedirectStandardOutput = True}))
        ' Reads standard output until a line contains the URL, taken as the sign that the stub is
        ' listening; if output ends first, the stub has exited and the class fails to start.
        Do
            Dim Línea = Proceso.StandardOutput.ReadLine()
            If Línea Is Nothing Then Throw New InvalidOperationException(Nombre & " no arrancó")
            If Línea.Contains(Url) Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Reads the Shared Default settings object of ZenriTor.Core by reflection; tests write service
    ''' URLs into it in memory.
    ''' </summary>
    Public Shared Function Ajustes() As System.Configuration.ApplicationSettingsBase
        Return CType(GetType(CódigosPostales).Assembly.GetType("ZenriTor.Core.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is killed only if it is still running, and its handle is released either
        ' way.
        If Not Proceso.HasExited Then Proceso.Kill()
        Proceso.Dispose()
    End Sub

End Class
