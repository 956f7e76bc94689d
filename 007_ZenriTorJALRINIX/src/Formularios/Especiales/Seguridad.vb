Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios
''' <summary>
''' Acceso al sistema: usuario, contraseña y sucursal. Principal la abre (Principal.Formulario.vb, FormClosing)
''' tras elegir empresa; al aceptar deja EstructuraGlobal.UsuarioDeTrabajo y SucursalDeTrabajo, y al
''' cancelar los deja en Nothing (Principal entonces termina).
''' </summary>
Public Class Seguridad

    Private Class Etiquetas
        Public Const UsuarioOContraseñaIncorrectos As String = "El usuario o la contraseña no son correctos."
        Public Const SinSucursal As String = "Seleccione la sucursal de trabajo."
        Public Const UsuarioSinAcceso As String = "El usuario no tiene acceso a la sucursal seleccionada."
    End Class

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Seguridad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Sucursales As New Database.Módulos.Generales.Sucursales.Colección
        Sucursales.FillRecords()
        ctrSucursal.DisplayMember = NameOf(Database.Módulos.Generales.Sucursales.Registro.Nombre)
        ctrSucursal.Items.Clear()
        For Each Sucursal In Sucursales
            ctrSucursal.Items.Add(Sucursal)
        Next
    End Sub

    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click
        ctrMensaje.Text = ""

        ' El usuario se busca por su código; la contraseña se compara cifrada, como se guarda.
        Dim Usuario As New Database.Módulos.Generales.Usuarios.Registro
        If Usuario.FillRecord(New Core.Database.Parámetros With {.Where = "gusu_cod=@Usuario", .Valores = New Dictionary(Of String, Object) From {{"@Usuario", ctrUsuario.Text.Trim.ToUpper}}}) <> 1 OrElse
            Usuario.Contraseña <> Core.Funciones.Seguridad.Cifrar(ctrContraseña.Text, VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad) Then
            ctrMensaje.Text = Etiquetas.UsuarioOContraseñaIncorrectos
            ctrContraseña.Text = ""
            Return
        End If
        ' Sin sucursal elegida se toma la sucursal de inicio del usuario (leída antes de aplicar su grupo).
        Dim Inicio = Core.Funciones.Textos.GetSubCadena(Usuario.Parámetros, Constantes.Caracteres.SeparadorAcciones & Constantes.AcciónSucursalInicial & Constantes.Caracteres.SeparadorNombreParams, Constantes.Caracteres.SeparadorAcciones)
        Usuario.UpdateFromGrupo()

        Dim Sucursal = TryCast(ctrSucursal.SelectedItem, Database.Módulos.Generales.Sucursales.Registro)
        If Sucursal Is Nothing Then
            Sucursal = ctrSucursal.Items.OfType(Of Database.Módulos.Generales.Sucursales.Registro).FirstOrDefault(Function(s) s.Código = Inicio)
        End If
        If Sucursal Is Nothing Then
            ctrMensaje.Text = Etiquetas.SinSucursal
            Return
        End If

        ' La misma regla que el cambio de sucursal (Principal.Acciones): NP_ALL o el código en la lista.
        Dim Acceso As String = Usuario.GetAcciónParams(Constantes.AcciónSucursalesDeAcceso)
        If Not Acceso.Contains(Constantes.NP_ALL) AndAlso Not Acceso.Split(","c).Contains(Sucursal.Código) Then
            ctrMensaje.Text = Etiquetas.UsuarioSinAcceso
            Return
        End If

        With VariablesGlobales.EstructuraGlobal
            .UsuarioDeTrabajo = Usuario
            .SucursalDeTrabajo = Sucursal
            .SucursalDeTrabajoInicial = Sucursal.Código
        End With
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
