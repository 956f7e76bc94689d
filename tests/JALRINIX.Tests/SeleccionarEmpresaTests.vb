Imports System.IO
Imports System.Reflection
Imports DevComponents.AdvTree
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' La lista de empresas que comparten 008 y 007: 008 (su Main, su ventana Seleccionar y el editor Configurar, en la carpeta
''' de datos Marca\Nombre del ensamblado de entrada con el archivo tal como se instala) guarda una empresa; el mismo archivo
''' es el que 007 nombra (NombreAplicación.mdb en su carpeta de trabajo), y Principal, detrás de la licencia y sin conexión,
''' abre SeleccionarEmpresa, que la lista; Aceptar conecta con ella y sigue al acceso (Seguridad).
''' </summary>
Public Class SeleccionarEmpresaTests
    Implements IDisposable

    Private ReadOnly CarpetaAnterior As String = Environment.CurrentDirectory
    Private ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "seleccionar-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Datos008 As String = Path.Combine(Carpeta, ZenriTor.Core.Aplicación.Ensamblado.Marca, ZenriTor.Core.Aplicación.Ensamblado.Nombre)

    Public Sub New()
        Directory.CreateDirectory(Datos008)
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(SeleccionarEmpresaTests).Assembly.Location), "Empresas.mdb"), Path.Combine(Datos008, "Empresas.mdb"))
        Environment.CurrentDirectory = Carpeta
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = CarpetaAnterior
        Directory.Delete(Carpeta, True)
    End Sub

    Private Shared Function Miembro(Of T)(Objeto As Object, Nombre As String) As T
        Return CType(Objeto.GetType().GetProperty(Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Objeto), T)
    End Function

    Private Shared Function Abierta(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(F) F.Visible)
    End Function

    ''' <summary>008 guarda la empresa con la conexión a la base sembrada: Nuevo, el editor, Aceptar y Cerrar.</summary>
    Private Shared Sub GuardarCon008(Nombre As String)
        Dim Cadena As New MySqlConnectionStringBuilder(Comun.Cadena)
        Dim Paso As Integer = 0
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       Dim Lista = Abierta(Of ZenriTor.JALRINIX.Empresas.Formularios.Seleccionar)()
                                       Dim Editor = Abierta(Of ZenriTor.JALRINIX.Empresas.Formularios.Configurar)()
                                       If Paso = 0 AndAlso Lista IsNot Nothing AndAlso Lista.Cursor = Cursors.Default Then
                                           Paso = 1
                                           ' Nuevo abre el editor modal: se pulsa desde otro temporizador, el de este sigue.
                                           Dim Uno As New Timer With {.Interval = 1}
                                           AddHandler Uno.Tick, Sub()
                                                                    Uno.Dispose()
                                                                    Miembro(Of DevComponents.DotNetBar.BaseItem)(Lista, "ctrToolItemNew").RaiseClick()
                                                                End Sub
                                           Uno.Start()
                                       ElseIf Paso = 1 AndAlso Editor IsNot Nothing Then
                                           Paso = 2
                                           Miembro(Of TextBox)(Editor, "ctrNombre").Text = Nombre
                                           Miembro(Of TextBox)(Editor, "ctrServidor").Text = Cadena.Server
                                           Miembro(Of NumericUpDown)(Editor, "ctrPuerto").Value = Cadena.Port
                                           Miembro(Of TextBox)(Editor, "ctrBaseDeDatos").Text = Cadena.Database
                                           Miembro(Of TextBox)(Editor, "ctrUsuario").Text = Cadena.UserID
                                           Miembro(Of TextBox)(Editor, "ctrContraseña").Text = Cadena.Password
                                           Miembro(Of Button)(Editor, "ctrAceptar").PerformClick()
                                       ElseIf Paso = 2 AndAlso Editor Is Nothing AndAlso Lista IsNot Nothing Then
                                           Paso = 3
                                           Miembro(Of Button)(Lista, "ctrCancelar").PerformClick()
                                       End If
                                   End Sub
            Reloj.Start()
            GetType(ZenriTor.JALRINIX.Empresas.Formularios.Seleccionar).Assembly.GetType("App.Resources.StartupModule").GetMethod("Main").Invoke(Nothing, Nothing)
        End Using
        Assert.Equal(3, Paso)
    End Sub

    <Fact>
    Public Sub SeleccionarEmpresaListaLasEmpresasDe008YAceptarConectaYSigueAlAcceso()
        GuardarCon008("Empresa sembrada")
        ' 007 lee la lista de su carpeta de trabajo con el nombre de la aplicación: el mismo archivo de 008.
        File.Copy(Path.Combine(Datos008, "Empresas.mdb"), Path.Combine(Carpeta, "ZenriTor.JALRINIX.mdb"))

        ' Lo que deja la tarea 1 del arranque (cadena de seguridad y nombre del programa) y la licencia como la deja el
        ' rechazo; sin conexión todavía.
        With VariablesGlobales.EstructuraGlobal
            .CadenaDeSeguridad = "zenritor"
            .NombreAplicación = "ZenriTor.JALRINIX"
            .Licencia = New Licencia.DatosLicencia With {.EsDemostrativo = True}
            .MySqlConexión = Nothing
        End With
        Dim Listadas As List(Of String) = Nothing
        Dim Aceptada As Boolean = False
        Dim BaseAlAcceso As String = Nothing
        Using Reloj As New Timer With {.Interval = 200}, Ventana As New ZenriTor.JALRINIX.Formularios.Principal
            AddHandler Reloj.Tick, Sub()
                                       Dim Selección = Abierta(Of ZenriTor.JALRINIX.Formularios.Especiales.SeleccionarEmpresa)()
                                       Dim Acceso = Abierta(Of ZenriTor.JALRINIX.Formularios.Seguridad)()
                                       Dim Aviso = Abierta(Of ZenriTor.Core.Forms.Templates.MessageForm)()
                                       ' Primero la selección y el acceso de esta prueba (ya con conexión); un aviso no los detiene.
                                       If Acceso IsNot Nothing AndAlso VariablesGlobales.EstructuraGlobal.MySqlConexión IsNot Nothing Then
                                           BaseAlAcceso = VariablesGlobales.EstructuraGlobal.MySqlConexión.Conexión.Database
                                           Acceso.Close()
                                       ElseIf Selección IsNot Nothing AndAlso Not Aceptada AndAlso Selección.Cursor = Cursors.Default Then
                                           Dim Listado = CType(Selección.Controls.Find("ctrListado", True).Single(), AdvTree)
                                           Listadas = Listado.Nodes.Cast(Of Node).Select(Function(N) N.Text).ToList()
                                           Aceptada = True
                                           CType(Selección.Controls.Find("ctrAceptar", True).Single(), Button).PerformClick()
                                       ElseIf Aviso IsNot Nothing Then
                                           ' El aviso de versión (la base sembrada es 1.0; el programa que corre, el de pruebas).
                                           Aviso.BeginInvoke(New Action(AddressOf Aviso.Close))
                                       End If
                                   End Sub
            Reloj.Start()
            Ventana.SplashScreen.AutoIniciar = False
            Ventana.Show()
            Esperar(Function() BaseAlAcceso IsNot Nothing AndAlso Not Ventana.Visible)
        End Using
        Assert.Equal({"Empresa sembrada"}, Listadas)
        Assert.Equal(New MySqlConnectionStringBuilder(Comun.Cadena).Database, BaseAlAcceso)
    End Sub

End Class
