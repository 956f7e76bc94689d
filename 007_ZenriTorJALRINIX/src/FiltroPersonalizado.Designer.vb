Namespace Filtros.Personalizados
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FiltroPersonalizado
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.ctrRegistro = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrTítulo = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'ctrRegistro
        '
        Me.ctrRegistro.Activo = False
        Me.ctrRegistro.AutoSelectAll = True
        Me.ctrRegistro.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrRegistro.Border.Class = ""
        Me.ctrRegistro.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRegistro.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrRegistro.ButtonCustom.Visible = True
        Me.ctrRegistro.CanBeEmpty = True
        Me.ctrRegistro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrRegistro.DisabledBackColor = System.Drawing.Color.FromArgb(249, 249, 249)
        Me.ctrRegistro.FocusHighlightEnabled = True
        Me.ctrRegistro.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRegistro.ForeColor = System.Drawing.Color.Black
        Me.ctrRegistro.HelpId = ""
        Me.ctrRegistro.Location = New System.Drawing.Point(164, 1)
        Me.ctrRegistro.MaxLength = 10
        Me.ctrRegistro.Name = "ctrRegistro"
        Me.ctrRegistro.PreventEnterBeep = True
        Me.ctrRegistro.RegistroSeleccionado = Nothing
        Me.ctrRegistro.Size = New System.Drawing.Size(130, 25)
        Me.ctrRegistro.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrRegistro.SuperToolTipControl = Nothing
        Me.ctrRegistro.SuperToolTipField = ""
        Me.ctrRegistro.SuperToolTipHeader = ""
        Me.ctrRegistro.TabIndex = 3
        Me.ctrRegistro.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRegistro.WatermarkText = ""
        '
        'ctrTítulo
        '
        Me.ctrTítulo.AutoSize = True
        Me.ctrTítulo.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTítulo.Location = New System.Drawing.Point(3, 3)
        Me.ctrTítulo.Name = "ctrTítulo"
        Me.ctrTítulo.Size = New System.Drawing.Size(35, 18)
        Me.ctrTítulo.TabIndex = 2
        Me.ctrTítulo.Text = ""
        '
        'FiltroPersonalizado
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ctrRegistro)
        Me.Controls.Add(Me.ctrTítulo)
        Me.Font = New System.Drawing.Font("", 9.0!)
        Me.Name = "FiltroPersonalizado"
        Me.Size = New System.Drawing.Size(295, 27)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ctrRegistro As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrTítulo As DevComponents.DotNetBar.LabelX
End Class
End Namespace
