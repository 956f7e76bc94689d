Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ZenriTor.AF02
Imports ZenriTor.AF02.Formularios
Imports ZenriTor.AF02.Módulos
Imports DevComponents.AdvTree

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class AF02Tests

    ''' <summary>
    ''' Folder of the test assembly; the Nominas and Prestadores fixture folders sit under it, and
    ''' the process test climbs four levels from it to reach the built program and the licence
    ''' server.
    ''' </summary>
    Private Shared ReadOnly Carpeta As String = Path.GetDirectoryName(GetType(AF02Tests).Assembly.Location)
    ''' <summary>
    ''' Private instance members; every reflective lookup of Principal's handlers and fields uses
    ''' these flags.
    ''' </summary>
    Private Const Instancia As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' Detrás de la licencia: la estructura global como la dejaría un arranque con licencia, la tarea 1
    ' del arranque (valores globales) y el Load de Principal con un splash que no ejecuta tareas
    ' (AutoIniciar = False), así que la verificación de licencia (tarea 3) no corre.
    Private Shared Function AbrirPrincipal(Optional Exentos As String() = Nothing) As Principal
        ' The licence is assigned directly into the global structure, valid for one year from now
        ' and not a demo. The form sees a licensed state without any check running, and the
        ' generated layout lines take the company RFC and name from here.
        EstructuraGlobal.Licencia = New Licencia.LicenciaStruct With {
            .NúmeroDeSerie = "AF2PRUEBA1", .Empresa = "COMERCIAL DEL PACIFICO DE PRUEBA", .RFC = "CPE010101AB1",
            .TipoSistema = "AF2", .Vigencia = Now.AddYears(1), .EsDemostrativo = False}
        Dim f As New Principal()
        ' This must run before Show, so the form's Load already finds the values from task 1.
        GetType(Principal).GetMethod("SplashScreen_EjecutaTarea", Instancia).Invoke(f, New Object() {1, False})
        ' This is set before Show, so the splash owned by the form starts no tasks of its own when
        ' Load runs.
        f.SplashScreen.AutoIniciar = False
        f.Show()
        ' Pumps pending messages so that Load and the first paint finish before the test touches
        ' any control.
        Application.DoEvents()
        ' Conceptos EXENTO=clave|tope del archivo .ini (los lee la tarea 3).
        If Exentos IsNot Nothing Then
            ' The list is read through reflection, and its element type is taken from the field's
            ' generic argument, so the test needs no compile-time reference to the element
            ' structure.
            Dim Campo = GetType(Principal).GetField("_ConceptosExentos", Instancia)
            Dim Lista = CType(Campo.GetValue(f), IList)
            Dim Tipo = Campo.FieldType.GetGenericArguments()(0)
            For Each Exento In Exentos
                ' Each entry is "key|cap": Partes(0) is the key, and Partes(1), when present, is
                ' parsed with CDbl under the current culture.
                Dim Partes = Exento.Split("|"c)
                ' The structure is boxed as ValueType so that FieldInfo.SetValue writes into the
                ' same boxed instance that is then added. Setting fields on an unboxed local would
                ' change only a copy.
                Dim Concepto As ValueType = CType(Activator.CreateInstance(Tipo), ValueType)
                Tipo.GetField("Clave").SetValue(Concepto, Partes(0))
                ' An entry without a cap, such as "010", gets Tope 0.0, and the exemption test
                ' expects that concept to be exempt in full.
                Tipo.GetField("Tope").SetValue(Concepto, If(Partes.Length > 1, CDbl(Partes(1)), 0.0))
                Lista.Add(Concepto)
            Next
        End If
        Return f
    End Function

    ' Lo que hacen Examinar/Generar tras elegir la carpeta: la operación en segundo plano y su cierre.
    Private Shared Function Ejecutar(f As Principal, Operación As Clases.BackgroundWorker.OperacionesEnum, Directorio As String) As Clases.BackgroundWorker.Argumentos
        ' Sets the folder that the folder dialog would otherwise have chosen.
        GetType(Principal).GetField("_DirectorioActual", Instancia).SetValue(f, Directorio)
        ' Only a load clears the grid first; a save leaves the loaded rows in place.
        If Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then f.ctrCaptureGrid.Nodes.Clear()
        ' The handlers are called synchronously on the test thread instead of through
        ' RunWorkerAsync. The result is ready when Ejecutar returns, and no message loop is
        ' needed.
        Dim e As New ComponentModel.DoWorkEventArgs(New Clases.BackgroundWorker.Argumentos With {.Operación = Operación})
        GetType(Principal).GetMethod("ctrBackgroundWorker_DoWork", Instancia).Invoke(f, New Object() {f.ctrBackgroundWorker, e})
        ' Completion is simulated with DoWork's result, no error and no cancellation, so the form
        ' runs its normal completion handler.
        GetType(Principal).GetMethod("ctrBackgroundWorker_RunWorkerCompleted", Instancia).Invoke(f, New Object() {f.ctrBackgroundWorker, New ComponentModel.RunWorkerCompletedEventArgs(e.Result, Nothing, False)})
        ' DoWork's result is returned as Argumentos so that callers can check OperaciónCorrecta.
        Return CType(e.Result, Clases.BackgroundWorker.Argumentos)
    End Function

    ''' <summary>
    ''' Copies the files of each named Nominas subfolder into a fresh, uniquely named temp folder,
    ''' so tests never write into the fixtures. With no names it returns an empty folder. A file
    ''' name repeated across folders makes File.Copy throw, because overwriting is not allowed.
    ''' </summary>
    Private Shared Function Copia(ParamArray Carpetas As String()) As String
        Dim Destino = Path.Combine(Path.GetTempPath(), "af02" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Destino)
        For Each Nombre In Carpetas
            For Each Archivo In Directory.GetFiles(Path.Combine(Carpeta, "Nominas", Nombre))
                File.Copy(Archivo, Path.Combine(Destino, Path.GetFileName(Archivo)))
            Next
        Next
        Return Destino
    End Function

    ''' <summary>
    ''' Finds the top-level row whose first cell holds the RFC. Single throws if the RFC is absent
    ''' or repeated, so each lookup also checks that the employee appears exactly once.
    ''' </summary>
    Private Shared Function Fila(f As Principal, Rfc As String) As Node
        Return f.ctrCaptureGrid.Nodes.Cast(Of Node).Single(Function(n) n.Cells(0).Text = Rfc)
    End Function

    ''' <summary>
    ''' Close followed by Dispose releases the form's handles before the next test builds a new
    ''' Principal.
    ''' </summary>
    Private Shared Sub Cerrar(f As Principal)
        f.Close()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SinLicenciaElProgramaMuestraElRechazoYTermina()
        ' The built program and the licence server are located by climbing four levels from the
        ' test output folder, so this test depends on the repository layout.
        Dim Programa = Path.GetFullPath(Path.Combine(Carpeta, "..", "..", "..", "..", "002_ZenriTorAF02", "src", "bin", "Debug"))
        Dim Servidor = Path.GetFullPath(Path.Combine(Carpeta, "..", "..", "..", "..", "stubs", "LicenciasServer", "bin", "Debug", "LicenciasServer.exe"))
        ' Trabajo holds the program copy and is also the program's working directory, which is
        ' where the final check looks for .lic files.
        Dim Trabajo = Path.Combine(Path.GetTempPath(), "af02" & Guid.NewGuid().ToString("N"))
        ' Una copia del programa cuyo .config apunta al sustituto en un puerto libre.
        Dim CopiaPrograma = Path.Combine(Trabajo, "programa")
        Directory.CreateDirectory(CopiaPrograma)
        For Each Archivo In Directory.GetFiles(Programa)
            File.Copy(Archivo, Path.Combine(CopiaPrograma, Path.GetFileName(Archivo)))
        Next
        ' Binding to port 0 lets the OS pick a free port; the listener is stopped at once and only
        ' the number is kept.
        Dim Libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Libre.Start()
        Dim Puerto = CType(Libre.LocalEndpoint, Net.IPEndPoint).Port
        Libre.Stop()
        Dim Config = Path.Combine(CopiaPrograma, "ZenriTor.AF02.exe.config")
        ' The copied .config has its server address rewritten to the chosen port, so the program
        ' talks to the server started below.
        File.WriteAllText(Config, File.ReadAllText(Config).Replace("127.0.0.1:8083", $"127.0.0.1:{Puerto}"))

        Dim Bitácora As New Text.StringBuilder
        ' The server runs under mono with its listening URL as the argument, and its stdout is
        ' redirected so that its log lines can be matched.
        Dim ProcesoServidor As New Process With {.StartInfo = ConElRunner(New ProcessStartInfo("mono", $"""{Servidor}"" http://127.0.0.1:{Puerto}/") With {.UseShellExecute = False, .RedirectStandardOutput = True})}
        ' Output arrives on another thread, so each append locks the same builder that Leer locks.
        AddHandler ProcesoServidor.OutputDataReceived, Sub(s, e)
                                                           SyncLock Bitácora
                                                               Bitácora.AppendLine(e.Data)
                                                           End SyncLock
                                                       End Sub
        ProcesoServidor.Start()
        ProcesoServidor.BeginOutputReadLine()
        Dim ProcesoPrograma As Process = Nothing
        Try
            ' Waits up to 100 × 100 ms, about 10 s, for the server's "escuchando" line. If that
            ' line never appears, the program starts anyway and the later assertions decide the
            ' outcome.
            For i = 1 To 100
                If Leer(Bitácora).Contains("escuchando") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ProcesoPrograma = Process.Start(ConElRunner(New ProcessStartInfo("mono", $"""{Path.Combine(CopiaPrograma, "ZenriTor.AF02.exe")}""") With {.UseShellExecute = False, .WorkingDirectory = Trabajo}))
            ' Toda ventana visible que no es el splash es el aviso de rechazo (Principal no llega a
            ' mostrarse); se acepta con Enter hasta que el programa termina.
            Dim Avisos As Integer = 0
            ' Polls up to 120 times at 500 ms intervals, about one minute, for the program to
            ' exit.
            For i = 1 To 120
                If ProcesoPrograma.HasExited Then Exit For
                ' xdotool lists visible top-level windows whose name matches any character, one id
                ' per line; empty entries from the trailing newline are dropped.
                For Each Id In Xdotool("search --maxdepth 1 --onlyvisible --name .").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                    If Xdotool($"getwindowname {Id}").Trim <> "SplashScreen" Then
                        Avisos += 1
                        ' Enter accepts the notice. Avisos counts every accept, so a notice still
                        ' open on a later poll is counted again.
                        Xdotool($"key --window {Id} Return")
                    End If
                Next
                Threading.Thread.Sleep(500)
            Next
            ' The test passes only if the program ended by itself, at least one notice was
            ' accepted, the server logged the rejection, and no licence file was written.
            Assert.True(ProcesoPrograma.HasExited)
            Assert.True(Avisos > 0)
            Assert.Contains("GetLicencia: rechazada", Leer(Bitácora))
            Assert.Empty(Directory.GetFiles(Trabajo, "*.lic"))
        Finally
            ' Anything still running is killed, so the recursive delete of the temp folder can
            ' succeed.
            If ProcesoPrograma IsNot Nothing AndAlso Not ProcesoPrograma.HasExited Then ProcesoPrograma.Kill()
            If Not ProcesoServidor.HasExited Then ProcesoServidor.Kill()
            Directory.Delete(Trabajo, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads under the same lock the output handler uses, so the text is never read mid-append.
    ''' </summary>
    Private Shared Function Leer(Bitácora As Text.StringBuilder) As String
        SyncLock Bitácora
            Return Bitácora.ToString()
        End SyncLock
    End Function

    ''' <summary>
    ''' Runs xdotool and returns all of its stdout. Reading to the end before WaitForExit keeps a
    ''' full pipe from blocking the child.
    ''' </summary>
    Private Shared Function Xdotool(Argumentos As String) As String
        Using p = Process.Start(New ProcessStartInfo("xdotool", Argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Salida = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return Salida
        End Using
    End Function

    <Fact>
    Public Sub CargaLaCarpetaDeNominasConSusTotalesYPeriodo()
        Dim f = AbrirPrincipal()
        Try
            ' The expected 37600 below is the sum of the three rows, 15000 + 13000 + 9600, as the
            ' layout test shows line by line.
            Dim r = Ejecutar(f, Clases.BackgroundWorker.OperacionesEnum.CargandoInformación, Copia("Enero"))
            Assert.True(r.OperaciónCorrecta)
            Assert.Equal(3.0, f.ctrEmpleados.Value)
            ' Sin conceptos exentos configurados todo cuenta como gravado; el archivo cortado
            ' (NOM-302) no suma nada.
            Assert.Equal(37600.0, f.ctrPercepciones.Value)
            Assert.Equal(37600.0, f.ctrGravadas.Value)
            Assert.Equal(0.0, f.ctrExentas.Value)
            Assert.Equal(9600.0, CDbl(Fila(f, "SOMC881105JN8").Cells(2).Text))
            ' With one month loaded, the period starts on that month's first day and periodicity
            ' index 0 is selected.
            Assert.Equal(New Date(2024, 1, 1), f.ctrPeriodo.Value.Date)
            Assert.Equal(0, f.ctrPeriodiocidad.SelectedIndex)
            Assert.False(f.ctrEtiquetaError.Visible)
            ' Como Examinar, la carga en el BackgroundWorker: los combos de Tipo quedan en el hilo de la ventana,
            ' que los dibuja y atiende su clic.
            f.ctrCaptureGrid.Nodes.Clear()
            ' This second load goes through the real RunWorkerAsync, and the loop pumps messages
            ' so that RunWorkerCompleted can run on the UI thread.
            f.ctrBackgroundWorker.RunWorkerAsync(New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación})
            While f.ctrBackgroundWorker.IsBusy
                Application.DoEvents()
            End While
            ' One more DoEvents lets messages posted by the completion handler run before the grid
            ' is checked.
            Application.DoEvents()
            Assert.Equal(3, f.ctrCaptureGrid.Nodes.Count)
            ' Cell 5 hosts the Tipo combo. InvokeRequired being False shows that the control
            ' belongs to the form's thread rather than the worker's.
            Assert.All(f.ctrCaptureGrid.Nodes.Cast(Of Node), Sub(n) Assert.False(n.Cells(5).HostedControl.InvokeRequired))
        Finally
            Cerrar(f)
        End Try
    End Sub

    <Fact>
    Public Sub GeneraElLayoutConUnRenglonPorEmpleado()
        Dim f = AbrirPrincipal()
        Dim Directorio = Copia("Enero")
        Try
            Ejecutar(f, Clases.BackgroundWorker.OperacionesEnum.CargandoInformación, Directorio)
            ' CUC and presentation date are the form inputs that the layout header carries.
            f.ctrCUC.Text = "CUC0000001"
            f.ctrPresentación.Value = New Date(2024, 2, 17)
            Dim r = Ejecutar(f, Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación, Directorio)
            Assert.True(r.OperaciónCorrecta)
            ' The file is named RFC-AF02-yearmonth-0. A header line is followed by one line per
            ' employee with total, exempt and taxed amounts to two decimals, in load order.
            Dim Líneas = File.ReadAllLines(Path.Combine(Directorio, "CPE010101AB1-AF02-202401-0.txt"))
            Assert.Equal({
                "CUC0000001|CPE010101AB1|COMERCIAL DEL PACIFICO DE PRUEBA|I|17022024|NO|M|202401",
                "CUC0000001|CPE010101AB1|COMERCIAL DEL PACIFICO DE PRUEBA|PELA850312QW1|ANA PEREZ LOPEZ|15000.00|0.00|15000.00|S",
                "CUC0000001|CPE010101AB1|COMERCIAL DEL PACIFICO DE PRUEBA|DIRB900720KX3|BRUNO DIAZ RUIZ|13000.00|0.00|13000.00|S",
                "CUC0000001|CPE010101AB1|COMERCIAL DEL PACIFICO DE PRUEBA|SOMC881105JN8|CARLA SOTO MEZA|9600.00|0.00|9600.00|S"}, Líneas)
            ' No service providers were loaded, so no PS_ file is written.
            Assert.False(File.Exists(Path.Combine(Directorio, "PS_CPE010101AB1-AF02-202401-0.txt")))
        Finally
            Cerrar(f)
        End Try
    End Sub

    <Fact>
    Public Sub LosConceptosExentosSeTopanYLosDemasSonGravados()
        ' 019 exento hasta 400; 010 exento sin tope; 001 y 028 no configurados: gravados completos.
        Dim f = AbrirPrincipal({"019|400", "010"})
        Try
            Ejecutar(f, Clases.BackgroundWorker.OperacionesEnum.CargandoInformación, Copia("Enero"))
            Dim Ana = Fila(f, "PELA850312QW1"), Bruno = Fila(f, "DIRB900720KX3"), Carla = Fila(f, "SOMC881105JN8")
            ' Cells 2, 3 and 4 are total, exempt and taxed. For example, 15000 with 400 exempt
            ' leaves 14600 taxed, and 13000 with 1000 exempt leaves 12000.
            Assert.Equal({15000.0, 400.0, 14600.0}, {CDbl(Ana.Cells(2).Text), CDbl(Ana.Cells(3).Text), CDbl(Ana.Cells(4).Text)})
            Assert.Equal({13000.0, 1000.0, 12000.0}, {CDbl(Bruno.Cells(2).Text), CDbl(Bruno.Cells(3).Text), CDbl(Bruno.Cells(4).Text)})
            Assert.Equal({9600.0, 0.0, 9600.0}, {CDbl(Carla.Cells(2).Text), CDbl(Carla.Cells(3).Text), CDbl(Carla.Cells(4).Text)})
            ' The exempt total is 400 + 1000 + 0 = 1400, and the taxed total is 37600 − 1400 =
            ' 36200.
            Assert.Equal(1400.0, f.ctrExentas.Value)
            Assert.Equal(36200.0, f.ctrGravadas.Value)
        Finally
            Cerrar(f)
        End Try
    End Sub

    <Fact>
    Public Sub LosPrestadoresDeServiciosSeLeenDePrestadoresXlsxYSeRestanDeLoPropio()
        ' Prestadores.xlsx, en la carpeta de trabajo del programa: un renglón de Bruno (empleado cargado, CUC de seis caracteres) y otro de un RFC
        ' que no está en la nómina.
        Dim Anterior = Environment.CurrentDirectory
        ' Copia with no folder names just makes an empty temp folder to act as the working
        ' directory.
        Dim Trabajo = Copia()
        File.Copy(Path.Combine(Carpeta, "Prestadores", "Prestadores.xlsx"), Path.Combine(Trabajo, "Prestadores.xlsx"))
        Environment.CurrentDirectory = Trabajo
        ' The form is created only after the directory change.
        Dim f = AbrirPrincipal()
        Dim Directorio = Copia("Enero")
        Try
            Assert.True(Ejecutar(f, Clases.BackgroundWorker.OperacionesEnum.CargandoInformación, Directorio).OperaciónCorrecta)
            ' The provider row is a child node of the matching employee row. The total child count
            ' of 1 shows that the row for an RFC outside the payroll is not added anywhere.
            Dim Cliente = Fila(f, "DIRB900720KX3").Nodes.Cast(Of Node).Single()
            Assert.Equal({"CLI010101AA1", "CLIENTE DE SERVICIOS", "CUCCLI"}, {Cliente.Cells(0).Text, Cliente.Cells(1).Text, Cliente.Cells(5).Text})
            Assert.Equal(5000.0, CDbl(Cliente.Cells(2).Text))
            Assert.Equal(1, f.ctrCaptureGrid.Nodes.Cast(Of Node).Sum(Function(n) n.Nodes.Count))
            ' Own totals subtract the provider amount, 37600 − 5000 = 32600, while overall
            ' percepciones stay at 37600.
            Assert.Equal(32600.0, f.ctrPercepcionesPropios.Value)
            Assert.Equal(32600.0, f.ctrGravadasPropios.Value)
            Assert.Equal(5000.0, f.ctrPercepcionesPS.Value)
            Assert.Equal(5000.0, f.ctrGravadasPS.Value)
            Assert.Equal(37600.0, f.ctrPercepciones.Value)
            Assert.False(f.ctrEtiquetaError.Visible)

            f.ctrCUC.Text = "CUC0000001"
            Ejecutar(f, Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación, Directorio)
            Dim Principales = File.ReadAllLines(Path.Combine(Directorio, "CPE010101AB1-AF02-202401-0.txt"))
            ' The employee's own line drops to 13000 − 5000 = 8000.
            Assert.Contains("CUC0000001|CPE010101AB1|COMERCIAL DEL PACIFICO DE PRUEBA|DIRB900720KX3|BRUNO DIAZ RUIZ|8000.00|0.00|8000.00|S", Principales)
            Dim Prestadores = File.ReadAllLines(Path.Combine(Directorio, "PS_CPE010101AB1-AF02-202401-0.txt"))
            ' The PS_ file has a header ending in the period, then one line with the provider's
            ' CUC, RFC and name in place of the company's.
            Assert.Equal(2, Prestadores.Length)
            Assert.EndsWith("|202401", Prestadores(0))
            Assert.Equal("CUCCLI|CLI010101AA1|CLIENTE DE SERVICIOS|DIRB900720KX3|BRUNO DIAZ RUIZ|5000.00|0.00|5000.00|S", Prestadores(1))
        Finally
            Cerrar(f)
            Environment.CurrentDirectory = Anterior
        End Try
    End Sub

    <Fact>
    Public Sub ElPeriodoVaDelPrimerInicioAlUltimoFinal()
        Dim f = AbrirPrincipal()
        Try
            ' Un solo recibo: su periodo es el periodo.
            Ejecutar(f, Clases.BackgroundWorker.OperacionesEnum.CargandoInformación, Copia("Marzo"))
            Assert.Equal(New Date(2024, 3, 1), f.ctrPeriodo.Value.Date)
            Assert.Equal(0, f.ctrPeriodiocidad.SelectedIndex)
            ' Enero a marzo: trimestral, desde el 1 de enero.
            Ejecutar(f, Clases.BackgroundWorker.OperacionesEnum.CargandoInformación, Copia("Enero", "Marzo"))
            ' A second load on the same form recomputes everything from the new folder only. With
            ' both months, the period starts at the earliest start and index 2 is selected.
            Assert.Equal(New Date(2024, 1, 1), f.ctrPeriodo.Value.Date)
            Assert.Equal(2, f.ctrPeriodiocidad.SelectedIndex)
        Finally
            Cerrar(f)
        End Try
    End Sub

End Class
