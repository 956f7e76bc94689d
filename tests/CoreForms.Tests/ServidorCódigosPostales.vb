Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Arranca stubs/CodigosPostalesServer como proceso en un puerto libre de 127.0.0.1, apunta el ajuste
''' CodigosPostalesService de ZenriTor.Core a él y lo termina al final, o cuando termina el runner.
''' </summary>
Public Class ServidorCódigosPostales
    Implements IDisposable

    Private ReadOnly Proceso As Process

    Public Sub New()
        Dim Raíz = Path.GetDirectoryName(GetType(ServidorCódigosPostales).Assembly.Location)
        Do Until Directory.Exists(Path.Combine(Raíz, "stubs", "CodigosPostalesServer"))
            Raíz = Path.GetDirectoryName(Raíz)
        Loop
        Dim Exe = Path.Combine(Raíz, "stubs", "CodigosPostalesServer", "bin", "Debug", "CodigosPostalesServer.exe")
        Dim Libre As New TcpListener(IPAddress.Loopback, 0)
        Libre.Start()
        Dim Url = "http://127.0.0.1:" & CType(Libre.LocalEndpoint, IPEndPoint).Port & "/"
        Libre.Stop()
        ' Through sh, which ends the server once its input closes: at Dispose, or when the runner ends in any way.
        Proceso = Process.Start(New ProcessStartInfo("sh", "-c '""$@"" & exec >&-; read x; kill $!; wait' sh mono """ & Exe & """ " & Url) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Do
            Dim Línea = Proceso.StandardOutput.ReadLine()
            If Línea Is Nothing Then Throw New InvalidOperationException("CodigosPostalesServer no arrancó")
            If Línea.Contains(Url) Then Exit Do
        Loop
        Dim Ajustes = GetType(ZenriTor.Core.Funciones.CódigosPostales).Assembly.GetType("ZenriTor.Core.My.MySettings").GetProperty("Default").GetValue(Nothing)
        CType(Ajustes, System.Configuration.ApplicationSettingsBase)("CodigosPostalesService") = Url
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Proceso.StandardInput.Close()
        Proceso.WaitForExit()
        Proceso.Dispose()
    End Sub

End Class
