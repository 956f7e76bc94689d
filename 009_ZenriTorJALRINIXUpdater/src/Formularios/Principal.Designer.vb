Namespace Formularios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Principal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principal))
        Me.ctrAtrás = New System.Windows.Forms.Button()
        Me.ctrSiguiente = New System.Windows.Forms.Button()
        Me.ctrCancelar = New System.Windows.Forms.Button()
        Me.ctrSeparador2 = New System.Windows.Forms.Label()
        Me.ctrSeparador1 = New System.Windows.Forms.Label()
        Me.ctrWizardControl = New WizardControl()
        Me.SuspendLayout()
        '
        'ctrAtrás
        '
        Me.ctrAtrás.Enabled = False
        Me.ctrAtrás.Location = New System.Drawing.Point(193, 324)
        Me.ctrAtrás.Name = "ctrAtrás"
        Me.ctrAtrás.Size = New System.Drawing.Size(88, 23)
        Me.ctrAtrás.TabIndex = 0
        Me.ctrAtrás.Text = "< &Atrás"
        Me.ctrAtrás.UseVisualStyleBackColor = True
        '
        'ctrSiguiente
        '
        Me.ctrSiguiente.Location = New System.Drawing.Point(287, 324)
        Me.ctrSiguiente.Name = "ctrSiguiente"
        Me.ctrSiguiente.Size = New System.Drawing.Size(88, 23)
        Me.ctrSiguiente.TabIndex = 1
        Me.ctrSiguiente.Text = "&Siguiente >"
        Me.ctrSiguiente.UseVisualStyleBackColor = True
        '
        'ctrCancelar
        '
        Me.ctrCancelar.Location = New System.Drawing.Point(381, 324)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(88, 23)
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cancelar"
        Me.ctrCancelar.UseVisualStyleBackColor = True
        '
        'ctrSeparador2
        '
        Me.ctrSeparador2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSeparador2.BackColor = System.Drawing.Color.White
        Me.ctrSeparador2.Location = New System.Drawing.Point(-3, 315)
        Me.ctrSeparador2.Name = "ctrSeparador2"
        Me.ctrSeparador2.Size = New System.Drawing.Size(486, 1)
        Me.ctrSeparador2.TabIndex = 0
        Me.ctrSeparador2.Text = "Label1"
        '
        'ctrSeparador1
        '
        Me.ctrSeparador1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSeparador1.BackColor = System.Drawing.Color.Gray
        Me.ctrSeparador1.Location = New System.Drawing.Point(-3, 314)
        Me.ctrSeparador1.Name = "ctrSeparador1"
        Me.ctrSeparador1.Size = New System.Drawing.Size(486, 1)
        Me.ctrSeparador1.TabIndex = 6
        Me.ctrSeparador1.Text = "Label1"
        '
        'ctrWizardControl
        '
        Me.ctrWizardControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrWizardControl.Location = New System.Drawing.Point(0, 0)
        Me.ctrWizardControl.Name = "ctrWizardControl"
        Me.ctrWizardControl.Progreso = 1
        Me.ctrWizardControl.Size = New System.Drawing.Size(481, 313)
        Me.ctrWizardControl.TabIndex = 1
        '
        'Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 359)
        Me.Controls.Add(Me.ctrSeparador2)
        Me.Controls.Add(Me.ctrSeparador1)
        Me.Controls.Add(Me.ctrAtrás)
        Me.Controls.Add(Me.ctrSiguiente)
        Me.Controls.Add(Me.ctrCancelar)
        Me.Controls.Add(Me.ctrWizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programa de actualización de ZenriTor.JALRINIX"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrWizardControl As WizardControl
    Friend WithEvents ctrAtrás As System.Windows.Forms.Button
    Friend WithEvents ctrSiguiente As System.Windows.Forms.Button
    Friend WithEvents ctrCancelar As System.Windows.Forms.Button
    Friend WithEvents ctrSeparador2 As Label
    Friend WithEvents ctrSeparador1 As Label
End Class
End Namespace
