Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Arranca stubs/CodigosPostalesServer como proceso en un puerto libre de 127.0.0.1, apunta el ajuste
''' CodigosPostalesService de ZenriTor.Core a él y lo termina al final o con el runner (como ServidorDePrueba de Core.Tests).
''' </summary>
Public Class ServidorCódigosPostales
    Implements IDisposable

    Private ReadOnly Proceso As Process

    Public Sub New()
        Dim Raíz = Path.GetDirectoryName(GetType(ServidorCódigosPostales).Assembly.Location)
        ' Walks up parent folders from the test assembly until one holds
        ' stubs/CodigosPostalesServer.
        Do Until Directory.Exists(Path.Combine(Raíz, "stubs", "CodigosPostalesServer"))
            Raíz = Path.GetDirectoryName(Raíz)
        Loop
        Dim Exe = Path.Combine(Raíz, "stubs", "CodigosPostalesServer", "bin", "Debug", "CodigosPostalesServer.exe")
        ' Port 0 lets the system pick a free loopback port. The listener is stopped right after so
        ' the server process can bind that port.
        Dim Libre As New TcpListener(IPAddress.Loopback, 0)
        Libre.Start()
        Dim Url = "http://127.0.0.1:" & CType(Libre.LocalEndpoint, IPEndPoint).Port & "/"
        Libre.Stop()
        ' Output is redirected so the loop below can tell when the server is ready.
        Proceso = Process.Start(ConElRunner(New ProcessStartInfo("mono", """" & Exe & """ " & Url) With {.UseShellExecute = False, .RedirectStandardOutput = True}))
        Do
            ' ReadLine returns Nothing when the process closes its output, for example when it
            ' exits before announcing the URL.
            Dim Línea = Proceso.StandardOutput.ReadLine()
            If Línea Is Nothing Then Throw New InvalidOperationException("CodigosPostalesServer no arrancó")
            If Línea.Contains(Url) Then Exit Do
        Loop
        ' Core's settings are reached by reflection. Setting CodigosPostalesService changes the
        ' value only for this running process.
        Dim Ajustes = GetType(ZenriTor.Core.Funciones.CódigosPostales).Assembly.GetType("ZenriTor.Core.My.MySettings").GetProperty("Default").GetValue(Nothing)
        CType(Ajustes, System.Configuration.ApplicationSettingsBase)("CodigosPostalesService") = Url
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill is only called while the process is running, since killing one that has already
        ' exited throws.
        If Not Proceso.HasExited Then Proceso.Kill()
        Proceso.Dispose()
    End Sub

End Class
