Imports System.IO
Imports System.Reflection
Imports DevComponents.AdvTree
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Empresas.Formularios

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Pruebas de la lista de empresas de 008: el programa empieza (StartupModule.Main) en una carpeta con su carpeta de datos
' (Marca\Nombre del ensamblado de entrada) y el archivo de empresas tal como se instala (vacío), y se maneja por su ventana
' Seleccionar y el editor Configurar, como el usuario.
Public Class EmpresasTests
    Implements IDisposable

    ''' <summary>
    ''' Working directory before the test; Dispose restores it because the constructor changes it.
    ''' </summary>
    Private ReadOnly CarpetaAnterior As String = Environment.CurrentDirectory
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own temp folder and its own
    ''' copy of the database file.
    ''' </summary>
    Private ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "empresas-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Dim Datos As String = Path.Combine(Carpeta, ZenriTor.Core.Aplicación.Ensamblado.Marca, ZenriTor.Core.Aplicación.Ensamblado.Nombre)
        Directory.CreateDirectory(Datos)
        ' A fresh copy of Empresas.mdb from the test output means every test starts with an empty
        ' company list.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(EmpresasTests).Assembly.Location), "Empresas.mdb"), Path.Combine(Datos, "Empresas.mdb"))
        Environment.CurrentDirectory = Carpeta
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = CarpetaAnterior
        ' The recursive delete removes the copied database and anything the program wrote under
        ' the folder.
        Directory.Delete(Carpeta, True)
    End Sub

    ''' <summary>
    ''' Connection values come from JALRINIX_CONEXION when it is set, otherwise from the default
    ''' string. Escribir copies each part into the editor's fields.
    ''' </summary>
    Private Shared ReadOnly Property Cadena As New MySqlConnectionStringBuilder(If(Environment.GetEnvironmentVariable("JALRINIX_CONEXION"),
                      "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"))

    ''' <summary>
    ''' Reads a property by name, public or not, and casts it; the window's controls are reached as
    ''' properties. A name that does not exist makes GetValue fail on Nothing.
    ''' </summary>
    Private Shared Function Miembro(Of T)(Objeto As Object, Nombre As String) As T
        Return CType(Objeto.GetType().GetProperty(Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Objeto), T)
    End Function

    Private Shared Function Abierta(Of T As Form)() As T
        ' Returns the first visible open form of the type, or Nothing.
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(F) F.Visible)
    End Function

    ''' <summary>La ventana de empresas cargada y sin otra ventana encima.</summary>
    Private Shared Function Lista() As Seleccionar
        Dim F As Seleccionar = Abierta(Of Seleccionar)()
        ' Returns Nothing while the cursor is not Default or any other visible form is open, so a
        ' step never acts on the list behind a dialog.
        If F Is Nothing OrElse F.Cursor <> Cursors.Default OrElse Application.OpenForms.Cast(Of Form).Any(Function(V) V.Visible AndAlso V IsNot F) Then Return Nothing
        Return F
    End Function

    Private Shared Function Nodos(F As Seleccionar) As List(Of String)
        ' Texts of the top-level list nodes, in display order.
        Return Miembro(Of AdvTree)(F, "ctrListado").Nodes.Cast(Of Node).Select(Function(N) N.Text).ToList()
    End Function

    Private Shared Sub Pulsar(F As Seleccionar, Botón As String)
        ' RaiseClick fires the toolbar item's click as if the user had pressed it.
        Miembro(Of DevComponents.DotNetBar.BaseItem)(F, Botón).RaiseClick()
    End Sub

    ''' <summary>Escribe en el editor abierto la empresa y la conexión a la base sembrada, con otra base o contraseña si se dan, y acepta.</summary>
    Private Shared Sub Escribir(Nombre As String, Optional BaseDeDatos As String = Nothing, Optional Contraseña As String = Nothing)
        Dim F As Configurar = Abierta(Of Configurar)()
        Miembro(Of TextBox)(F, "ctrNombre").Text = Nombre
        Miembro(Of TextBox)(F, "ctrServidor").Text = Cadena.Server
        Miembro(Of NumericUpDown)(F, "ctrPuerto").Value = Cadena.Port
        Miembro(Of TextBox)(F, "ctrBaseDeDatos").Text = If(BaseDeDatos, Cadena.Database)
        Miembro(Of TextBox)(F, "ctrUsuario").Text = Cadena.UserID
        Miembro(Of TextBox)(F, "ctrContraseña").Text = If(Contraseña, Cadena.Password)
        ' An empty name does not close the editor but brings up a notice, as
        ' Empresas_SinNombreNoSeGuarda checks.
        Miembro(Of Button)(F, "ctrAceptar").PerformClick()
    End Sub

    ''' <summary>
    ''' Empieza el programa y da cada paso cuando se cumple su condición (las ventanas que abre son modales). El último
    ''' paso cierra la ventana de empresas, con lo que Main termina.
    ''' </summary>
    Private Shared Sub Empezar(ParamArray Pasos() As (Listo As Func(Of Boolean), Hacer As Action))
        ' Steps run strictly in order: a step's condition is only tested once every earlier step
        ' has been taken.
        Dim Cola As New Queue(Of (Listo As Func(Of Boolean), Hacer As Action))(Pasos)
        Dim Falla As Exception = Nothing
        ' A WinForms timer ticks on the UI thread inside the message loop that Main runs, so steps
        ' can touch forms directly.
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       ' Every 200 ms the condition of the front step is tested,
                                       ' and the tick returns at once until it holds.
                                       If Cola.Count = 0 OrElse Not Cola.Peek().Listo() Then Return
                                       Dim Paso = Cola.Dequeue()
                                       ' Each step runs from its own timer: a step that opens a modal window keeps its tick
                                       ' busy, and a busy timer does not tick again.
                                       Dim Uno As New Timer With {.Interval = 1}
                                       AddHandler Uno.Tick, Sub()
                                                                ' The one-shot timer is disposed first, so it never
                                                                ' fires again while Hacer is showing a modal window.
                                                                Uno.Dispose()
                                                                Try
                                                                    Paso.Hacer()
                                                                Catch Ex As Exception
                                                                    ' On failure the remaining steps are dropped and
                                                                    ' every open form is closed, newest first, so Main
                                                                    ' returns instead of waiting on a window.
                                                                    Falla = Ex
                                                                    Cola.Clear()
                                                                    For Each V As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                                                                        V.Close()
                                                                    Next
                                                                End Try
                                                            End Sub
                                       Uno.Start()
                                   End Sub
            Reloj.Start()
            ' Main blocks here, running the program's message loop until the list window closes.
            App.Resources.StartupModule.Main()
        End Using
        ' A failed step is rethrown after Main returns, with the original as the inner exception.
        If Falla IsNot Nothing Then Throw New Exception("Falló un paso.", Falla)
        ' Leftover steps mean Main ended before their conditions held.
        Assert.Empty(Cola)
    End Sub

    ''' <summary>
    ''' Builds a step tuple so that call sites read as condition followed by action.
    ''' </summary>
    Private Shared Function Paso(Listo As Func(Of Boolean), Hacer As Action) As (Listo As Func(Of Boolean), Hacer As Action)
        Return (Listo, Hacer)
    End Function

    Private Shared Function Cerrar() As (Listo As Func(Of Boolean), Hacer As Action)
        ' Closes the list with its Cancel button once no other window is open, which ends Main.
        Return Paso(Function() Lista() IsNot Nothing, Sub() Lista().ctrCancelar.PerformClick())
    End Function

    <Fact>
    Public Sub Empresas_LasNuevasSeGuardanYSeListanAlVolverAEmpezar()
        Dim Vacía As List(Of String) = Nothing
        ' First run: the list is read before any add, then two companies are added through the
        ' editor, the second with another database name.
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub()
                                                           Vacía = Nodos(Lista())
                                                           Pulsar(Lista(), "ctrToolItemNew")
                                                       End Sub),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing, Sub() Escribir("Empresa sembrada")),
                Paso(Function() Lista() IsNot Nothing, Sub() Pulsar(Lista(), "ctrToolItemNew")),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing, Sub() Escribir("Segunda empresa", "segunda")),
                Cerrar())
        ' The installed file is empty, so the first run lists nothing.
        Assert.Empty(Vacía)

        Dim Listadas As List(Of String) = Nothing
        Dim Versión As String = Nothing
        ' Starting again with the same data folder shows what the first run saved.
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub()
                                                           Dim F As Seleccionar = Lista()
                                                           Listadas = Nodos(F)
                                                           Dim Listado As AdvTree = Miembro(Of AdvTree)(F, "ctrListado")
                                                           Listado.SelectedNode = Listado.Nodes.Cast(Of Node).First(Function(N) N.Text = "Empresa sembrada")
                                                           ' The version button fills the selected node's
                                                           ' second cell, which is read right after the click.
                                                           F.ctrVersión.PerformClick()
                                                           Versión = Listado.SelectedNode.Cells(1).Text
                                                       End Sub),
                Cerrar())
        Assert.Equal({"Empresa sembrada", "Segunda empresa"}, Listadas)
        ' La base sembrada guarda la versión 1.0 (tabla version); la tabla no tiene fecha.
        Assert.Equal("Versión 1.0 de fecha ", Versión)
    End Sub

    <Fact>
    Public Sub Empresas_ModificarYEliminarQuedanEnElArchivo()
        ' The first run creates the two companies that the next run edits and deletes.
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub() Pulsar(Lista(), "ctrToolItemNew")),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing, Sub() Escribir("Primera")),
                Paso(Function() Lista() IsNot Nothing, Sub() Pulsar(Lista(), "ctrToolItemNew")),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing, Sub() Escribir("Segunda", "segunda")),
                Cerrar())

        Dim Listadas As List(Of String) = Nothing
        ' Second run: the first company is renamed through Edit, then the second is deleted and
        ' the confirmation is accepted with the message window's first button.
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub()
                                                           Dim Listado As AdvTree = Miembro(Of AdvTree)(Lista(), "ctrListado")
                                                           Listado.SelectedNode = Listado.Nodes.Cast(Of Node).First(Function(N) N.Text = "Primera")
                                                           Pulsar(Lista(), "ctrToolItemEdit")
                                                       End Sub),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing, Sub() Escribir("Primera modificada")),
                Paso(Function() Lista() IsNot Nothing, Sub()
                                                           Dim Listado As AdvTree = Miembro(Of AdvTree)(Lista(), "ctrListado")
                                                           Listado.SelectedNode = Listado.Nodes.Cast(Of Node).First(Function(N) N.Text = "Segunda")
                                                           Pulsar(Lista(), "ctrToolItemDelete")
                                                       End Sub),
                Paso(Function() Abierta(Of ZenriTor.Core.Forms.Templates.MessageForm)() IsNot Nothing,
                     Sub() Miembro(Of DevComponents.DotNetBar.ButtonX)(Abierta(Of ZenriTor.Core.Forms.Templates.MessageForm)(), "ctrBotón1").PerformClick()),
                Cerrar())

        ' A third start only reads the list, which shows that both changes reached the file.
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub() Listadas = Nodos(Lista())), Cerrar())
        Assert.Equal({"Primera modificada"}, Listadas)
    End Sub

    <Fact>
    Public Sub Empresas_SinNombreNoSeGuarda()
        Dim Aviso As Boolean = False
        Dim Listadas As List(Of String) = Nothing
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub() Pulsar(Lista(), "ctrToolItemNew")),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing, Sub() Escribir("")),
                Paso(Function() Application.OpenForms.Cast(Of Form).Any(Function(V) V.Visible AndAlso TypeOf V IsNot Configurar AndAlso TypeOf V IsNot Seleccionar),
                     Sub()
                         ' Any visible form other than the editor and the list is the notice
                         ' raised by the empty name; closing it returns to the editor, which is
                         ' then cancelled once only it and the list remain visible.
                         Aviso = True
                         Application.OpenForms.Cast(Of Form).Last(Function(V) V.Visible AndAlso TypeOf V IsNot Configurar AndAlso TypeOf V IsNot Seleccionar).Close()
                     End Sub),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing AndAlso Application.OpenForms.Cast(Of Form).Count(Function(V) V.Visible) = 2,
                     Sub() Miembro(Of Button)(Abierta(Of Configurar)(), "ctrCancelar").PerformClick()),
                Cerrar())
        ' A fresh start shows that the cancelled entry was never saved.
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub() Listadas = Nodos(Lista())), Cerrar())
        Assert.True(Aviso)
        Assert.Empty(Listadas)
    End Sub

    <Fact>
    Public Sub Empresas_UnaConexiónConBarraSeAbreEnteraAlModificar()
        ' The password holds a '|'. The second run opens the saved company for editing and reads
        ' the password field back.
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub() Pulsar(Lista(), "ctrToolItemNew")),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing, Sub() Escribir("Con barra", Contraseña:="clave|segura")),
                Cerrar())

        Dim Contraseña As String = Nothing
        Empezar(Paso(Function() Lista() IsNot Nothing, Sub()
                                                           Dim Listado As AdvTree = Miembro(Of AdvTree)(Lista(), "ctrListado")
                                                           ' Only one company exists, so the first node is the
                                                           ' one just saved.
                                                           Listado.SelectedNode = Listado.Nodes(0)
                                                           Pulsar(Lista(), "ctrToolItemEdit")
                                                       End Sub),
                Paso(Function() Abierta(Of Configurar)() IsNot Nothing, Sub()
                                                                           Contraseña = Miembro(Of TextBox)(Abierta(Of Configurar)(), "ctrContraseña").Text
                                                                           ' Cancelling after the read leaves the saved entry
                                                                           ' unchanged.
                                                                           Miembro(Of Button)(Abierta(Of Configurar)(), "ctrCancelar").PerformClick()
                                                                       End Sub),
                Cerrar())
        Assert.Equal("clave|segura", Contraseña)
    End Sub

End Class
