Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Notification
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
        Me.ctrSeparador = New DevComponents.DotNetBar.LabelX()
        Me.ctrComentarios = New DevComponents.DotNetBar.LabelX()
        Me.ctrTítulo = New DevComponents.DotNetBar.LabelX()
        Me.ctrCerrar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrProgreso = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.SuspendLayout()
        '
        'ctrSeparador
        '
        Me.ctrSeparador.BackColor = System.Drawing.Color.Silver
        '
        '
        '
        Me.ctrSeparador.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSeparador.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctrSeparador.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrSeparador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ctrSeparador.ForeColor = System.Drawing.Color.DimGray
        Me.ctrSeparador.Location = New System.Drawing.Point(3, 61)
        Me.ctrSeparador.Name = "ctrSeparador"
        Me.ctrSeparador.Size = New System.Drawing.Size(206, 1)
        Me.ctrSeparador.TabIndex = 8
        Me.ctrSeparador.WordWrap = True
        '
        'ctrComentarios
        '
        Me.ctrComentarios.AutoSize = True
        '
        '
        '
        Me.ctrComentarios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrComentarios.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctrComentarios.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ctrComentarios.ForeColor = System.Drawing.Color.DimGray
        Me.ctrComentarios.Location = New System.Drawing.Point(3, 23)
        Me.ctrComentarios.Name = "ctrComentarios"
        Me.ctrComentarios.Size = New System.Drawing.Size(128, 18)
        Me.ctrComentarios.TabIndex = 10
        Me.ctrComentarios.Text = "Comentarios"
        Me.ctrComentarios.WordWrap = True
        '
        'ctrTítulo
        '
        Me.ctrTítulo.AutoSize = True
        '
        '
        '
        Me.ctrTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTítulo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctrTítulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrTítulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTítulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ctrTítulo.Location = New System.Drawing.Point(3, 3)
        Me.ctrTítulo.Name = "ctrTítulo"
        Me.ctrTítulo.Size = New System.Drawing.Size(110, 20)
        Me.ctrTítulo.TabIndex = 9
        Me.ctrTítulo.Text = "Título"
        Me.ctrTítulo.WordWrap = True
        '
        'ctrCerrar
        '
        Me.ctrCerrar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCerrar.BackColor = System.Drawing.Color.Transparent
        Me.ctrCerrar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrCerrar.FocusCuesEnabled = False
        Me.ctrCerrar.Location = New System.Drawing.Point(190, 3)
        Me.ctrCerrar.Name = "ctrCerrar"
        Me.ctrCerrar.Size = New System.Drawing.Size(16, 16)
        Me.ctrCerrar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ctrCerrar.Symbol = ""
        Me.ctrCerrar.SymbolSize = 10.0!
        Me.ctrCerrar.TabIndex = 11
        Me.ctrCerrar.TextColor = System.Drawing.Color.Gray
        '
        'ctrProgreso
        '
        Me.ctrProgreso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrProgreso.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrProgreso.FocusCuesEnabled = False
        Me.ctrProgreso.ForeColor = System.Drawing.Color.Black
        Me.ctrProgreso.Location = New System.Drawing.Point(6, 44)
        Me.ctrProgreso.Name = "ctrProgreso"
        Me.ctrProgreso.ProgressType = DevComponents.DotNetBar.eProgressItemType.Marquee
        Me.ctrProgreso.Size = New System.Drawing.Size(197, 12)
        Me.ctrProgreso.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ctrProgreso.TabIndex = 14
        Me.ctrProgreso.TabStop = False
        Me.ctrProgreso.TextVisible = True
        Me.ctrProgreso.Visible = False
        '
        'Notification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ctrProgreso)
        Me.Controls.Add(Me.ctrCerrar)
        Me.Controls.Add(Me.ctrComentarios)
        Me.Controls.Add(Me.ctrTítulo)
        Me.Controls.Add(Me.ctrSeparador)
        Me.Name = "Notification"
        Me.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Size = New System.Drawing.Size(212, 62)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ctrSeparador As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrComentarios As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTítulo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCerrar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrProgreso As DevComponents.DotNetBar.Controls.ProgressBarX

End Class
End Namespace
