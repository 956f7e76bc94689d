Namespace Editores
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EstiloProviderEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ctrListado = New System.Windows.Forms.ListBox()
        Me.ctrCancelar = New System.Windows.Forms.Button()
        Me.ctrAceptar = New System.Windows.Forms.Button()
        Me.ctrEstilo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ctrListado
        '
        Me.ctrListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListado.FormattingEnabled = True
        Me.ctrListado.IntegralHeight = False
        Me.ctrListado.Location = New System.Drawing.Point(4, 28)
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.Size = New System.Drawing.Size(250, 187)
        Me.ctrListado.Sorted = True
        Me.ctrListado.TabIndex = 8
        '
        'ctrCancelar
        '
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.Location = New System.Drawing.Point(180, 219)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(75, 22)
        Me.ctrCancelar.TabIndex = 6
        Me.ctrCancelar.Text = "Cancelar"
        Me.ctrCancelar.UseVisualStyleBackColor = True
        '
        'ctrAceptar
        '
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.Location = New System.Drawing.Point(99, 219)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Size = New System.Drawing.Size(75, 22)
        Me.ctrAceptar.TabIndex = 7
        Me.ctrAceptar.Text = "Aceptar"
        Me.ctrAceptar.UseVisualStyleBackColor = True
        '
        'ctrEstilo
        '
        Me.ctrEstilo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEstilo.Location = New System.Drawing.Point(4, 4)
        Me.ctrEstilo.Name = "ctrEstilo"
        Me.ctrEstilo.Size = New System.Drawing.Size(250, 20)
        Me.ctrEstilo.TabIndex = 5
        '
        'EstiloProviderEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.ctrListado)
        Me.Controls.Add(Me.ctrCancelar)
        Me.Controls.Add(Me.ctrAceptar)
        Me.Controls.Add(Me.ctrEstilo)
        Me.Name = "EstiloProviderEditor"
        Me.Size = New System.Drawing.Size(258, 245)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ctrListado As System.Windows.Forms.ListBox
    Friend WithEvents ctrCancelar As System.Windows.Forms.Button
    Friend WithEvents ctrAceptar As System.Windows.Forms.Button
    Friend WithEvents ctrEstilo As System.Windows.Forms.TextBox

End Class
End Namespace
