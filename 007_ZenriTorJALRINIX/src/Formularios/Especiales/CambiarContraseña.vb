Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Especiales
''' <summary>
''' Cambio de contraseña del usuario de trabajo (NPCHANGEPASSWORD; la primera versión la nombra
''' FrmChangePassword y no la trae): se escribe la contraseña actual, la nueva y su confirmación; la
''' nueva se guarda cifrada como la compara el acceso (Formularios.Seguridad).
''' </summary>
Public Class CambiarContraseña

    Private Class Etiquetas
        Public Const ContraseñaIncorrecta As String = "La contraseña actual no es correcta."
        Public Const ConfirmaciónDistinta As String = "La nueva contraseña y su confirmación no coinciden."
    End Class

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click
        ctrMensaje.Text = ""
        ' El usuario se lee de la base: el de trabajo lleva ya los parámetros de su grupo (UpdateFromGrupo).
        Dim Usuario As New Database.Módulos.Generales.Usuarios.Registro
        If Usuario.FillRecord(New Core.Database.Parámetros With {.Where = "gusu_cod=@Usuario", .Valores = New Dictionary(Of String, Object) From {{"@Usuario", VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Código}}}) <> 1 OrElse
            Usuario.Contraseña <> Core.Funciones.Seguridad.Cifrar(ctrContraseñaActual.Text, VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad) Then
            ctrMensaje.Text = Etiquetas.ContraseñaIncorrecta
            ctrContraseñaActual.Text = ""
            Return
        End If
        If ctrContraseñaNueva.Text <> ctrConfirmación.Text Then
            ctrMensaje.Text = Etiquetas.ConfirmaciónDistinta
            ctrConfirmación.Text = ""
            Return
        End If
        Usuario.Contraseña = Core.Funciones.Seguridad.Cifrar(ctrContraseñaNueva.Text, VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad)
        Usuario.UpdateRecord()
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Contraseña = Usuario.Contraseña
        DialogResult = DialogResult.Yes
    End Sub

End Class
End Namespace
