Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CambiarContraseña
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
        Me.ctrEtiquetaActual = New DevComponents.DotNetBar.LabelX()
        Me.ctrContraseñaActual = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrEtiquetaNueva = New DevComponents.DotNetBar.LabelX()
        Me.ctrContraseñaNueva = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrEtiquetaConfirmación = New DevComponents.DotNetBar.LabelX()
        Me.ctrConfirmación = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrMensaje = New DevComponents.DotNetBar.LabelX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEtiquetaActual
        '
        Me.ctrEtiquetaActual.Location = New System.Drawing.Point(20, 20)
        Me.ctrEtiquetaActual.Name = "ctrEtiquetaActual"
        Me.ctrEtiquetaActual.Size = New System.Drawing.Size(100, 23)
        Me.ctrEtiquetaActual.Text = "Actual:"
        '
        'ctrContraseñaActual
        '
        Me.ctrContraseñaActual.UseSystemPasswordChar = True
        Me.ctrContraseñaActual.Location = New System.Drawing.Point(130, 20)
        Me.ctrContraseñaActual.Name = "ctrContraseñaActual"
        Me.ctrContraseñaActual.Size = New System.Drawing.Size(220, 23)
        Me.ctrContraseñaActual.TabIndex = 0
        '
        'ctrEtiquetaNueva
        '
        Me.ctrEtiquetaNueva.Location = New System.Drawing.Point(20, 55)
        Me.ctrEtiquetaNueva.Name = "ctrEtiquetaNueva"
        Me.ctrEtiquetaNueva.Size = New System.Drawing.Size(100, 23)
        Me.ctrEtiquetaNueva.Text = "Nueva:"
        '
        'ctrContraseñaNueva
        '
        Me.ctrContraseñaNueva.Location = New System.Drawing.Point(130, 55)
        Me.ctrContraseñaNueva.Name = "ctrContraseñaNueva"
        Me.ctrContraseñaNueva.Size = New System.Drawing.Size(220, 23)
        Me.ctrContraseñaNueva.TabIndex = 1
        Me.ctrContraseñaNueva.UseSystemPasswordChar = True
        '
        'ctrEtiquetaConfirmación
        '
        Me.ctrEtiquetaConfirmación.Location = New System.Drawing.Point(20, 90)
        Me.ctrEtiquetaConfirmación.Name = "ctrEtiquetaConfirmación"
        Me.ctrEtiquetaConfirmación.Size = New System.Drawing.Size(100, 23)
        Me.ctrEtiquetaConfirmación.Text = "Confirmación:"
        '
        'ctrConfirmación
        '
        Me.ctrConfirmación.UseSystemPasswordChar = True
        Me.ctrConfirmación.Location = New System.Drawing.Point(130, 90)
        Me.ctrConfirmación.Name = "ctrConfirmación"
        Me.ctrConfirmación.Size = New System.Drawing.Size(220, 23)
        Me.ctrConfirmación.TabIndex = 2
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
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrEtiquetaActual)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrContraseñaActual)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrEtiquetaNueva)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrContraseñaNueva)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrEtiquetaConfirmación)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrConfirmación)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrMensaje)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrAceptar)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrCancelar)
        '
        'CambiarContraseña
        '
        Me.AcceptButton = Me.ctrAceptar
        Me.CancelButton = Me.ctrCancelar
        Me.ClientSize = New System.Drawing.Size(380, 240)
        Me.Name = "CambiarContraseña"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cambiar contraseña"
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrEtiquetaActual As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrContraseñaActual As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrEtiquetaNueva As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrContraseñaNueva As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrEtiquetaConfirmación As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrConfirmación As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrMensaje As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
