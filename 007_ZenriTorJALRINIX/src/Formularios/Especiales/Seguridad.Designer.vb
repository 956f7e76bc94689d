Namespace Formularios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Seguridad
    Inherits ZenriTor.Core.Forms.Templates.BasicForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ctrEtiquetaUsuario = New DevComponents.DotNetBar.LabelX()
        Me.ctrUsuario = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrEtiquetaContraseña = New DevComponents.DotNetBar.LabelX()
        Me.ctrContraseña = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrEtiquetaSucursal = New DevComponents.DotNetBar.LabelX()
        Me.ctrSucursal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ctrMensaje = New DevComponents.DotNetBar.LabelX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEtiquetaUsuario
        '
        Me.ctrEtiquetaUsuario.Location = New System.Drawing.Point(20, 20)
        Me.ctrEtiquetaUsuario.Name = "ctrEtiquetaUsuario"
        Me.ctrEtiquetaUsuario.Size = New System.Drawing.Size(100, 23)
        Me.ctrEtiquetaUsuario.Text = "Usuario:"
        '
        'ctrUsuario
        '
        Me.ctrUsuario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrUsuario.Location = New System.Drawing.Point(130, 20)
        Me.ctrUsuario.Name = "ctrUsuario"
        Me.ctrUsuario.Size = New System.Drawing.Size(220, 23)
        Me.ctrUsuario.TabIndex = 0
        '
        'ctrEtiquetaContraseña
        '
        Me.ctrEtiquetaContraseña.Location = New System.Drawing.Point(20, 55)
        Me.ctrEtiquetaContraseña.Name = "ctrEtiquetaContraseña"
        Me.ctrEtiquetaContraseña.Size = New System.Drawing.Size(100, 23)
        Me.ctrEtiquetaContraseña.Text = "Contraseña:"
        '
        'ctrContraseña
        '
        Me.ctrContraseña.Location = New System.Drawing.Point(130, 55)
        Me.ctrContraseña.Name = "ctrContraseña"
        Me.ctrContraseña.Size = New System.Drawing.Size(220, 23)
        Me.ctrContraseña.TabIndex = 1
        Me.ctrContraseña.UseSystemPasswordChar = True
        '
        'ctrEtiquetaSucursal
        '
        Me.ctrEtiquetaSucursal.Location = New System.Drawing.Point(20, 90)
        Me.ctrEtiquetaSucursal.Name = "ctrEtiquetaSucursal"
        Me.ctrEtiquetaSucursal.Size = New System.Drawing.Size(100, 23)
        Me.ctrEtiquetaSucursal.Text = "Sucursal:"
        '
        'ctrSucursal
        '
        Me.ctrSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrSucursal.Location = New System.Drawing.Point(130, 90)
        Me.ctrSucursal.Name = "ctrSucursal"
        Me.ctrSucursal.Size = New System.Drawing.Size(220, 23)
        Me.ctrSucursal.TabIndex = 2
        '
        'ctrMensaje
        '
        Me.ctrMensaje.Location = New System.Drawing.Point(20, 125)
        Me.ctrMensaje.Name = "ctrMensaje"
        Me.ctrMensaje.Size = New System.Drawing.Size(330, 23)
        Me.ctrMensaje.ForeColor = System.Drawing.Color.Firebrick
        Me.ctrMensaje.Text = ""
        '
        'ctrAceptar
        '
        Me.ctrAceptar.Location = New System.Drawing.Point(170, 160)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Size = New System.Drawing.Size(85, 28)
        Me.ctrAceptar.TabIndex = 3
        Me.ctrAceptar.Text = "Aceptar"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrCancelar.Location = New System.Drawing.Point(265, 160)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 28)
        Me.ctrCancelar.TabIndex = 4
        Me.ctrCancelar.Text = "Cancelar"
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrEtiquetaUsuario)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrUsuario)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrEtiquetaContraseña)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrContraseña)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrEtiquetaSucursal)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrSucursal)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrMensaje)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrAceptar)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrCancelar)
        '
        'Seguridad
        '
        Me.AcceptButton = Me.ctrAceptar
        Me.CancelButton = Me.ctrCancelar
        Me.ClientSize = New System.Drawing.Size(380, 240)
        Me.Name = "Seguridad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Acceso al sistema"
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrEtiquetaUsuario As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUsuario As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrEtiquetaContraseña As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrContraseña As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrEtiquetaSucursal As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSucursal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ctrMensaje As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
