Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), ToolboxBitmap(GetType(DevComponents.DotNetBar.Controls.WarningBox))> _
Partial Class AvisoControl
    Inherits System.Windows.Forms.UserControl

    'Control reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.ctrPanel = New DevComponents.DotNetBar.PanelEx()
        Me.ctrTexto = New DevComponents.DotNetBar.LabelX()
        Me.ctrImagen = New System.Windows.Forms.PictureBox()
        Me.ctrPanel.SuspendLayout()
        CType(Me.ctrImagen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrPanel
        '
        Me.ctrPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanel.Controls.Add(Me.ctrTexto)
        Me.ctrPanel.Controls.Add(Me.ctrImagen)
        Me.ctrPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrPanel.Location = New System.Drawing.Point(0, 0)
        Me.ctrPanel.Name = "ctrPanel"
        Me.ctrPanel.Size = New System.Drawing.Size(463, 56)
        Me.ctrPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanel.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.ctrPanel.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.ctrPanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanel.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.ctrPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanel.Style.GradientAngle = 90
        Me.ctrPanel.TabIndex = 0
        '
        'ctrTexto
        '
        Me.ctrTexto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTexto.AutoSize = True
        Me.ctrTexto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTexto.ForeColor = System.Drawing.Color.Black
        Me.ctrTexto.Location = New System.Drawing.Point(48, 16)
        Me.ctrTexto.Name = "ctrTexto"
        Me.ctrTexto.Size = New System.Drawing.Size(268, 24)
        Me.ctrTexto.TabIndex = 1
        Me.ctrTexto.Text = "<b>Aviso</b> descripción del aviso a mostrar."
        Me.ctrTexto.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrTexto.WordWrap = True
        '
        'ctrImagen
        '
        Me.ctrImagen.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.Alerta4_32
        Me.ctrImagen.Location = New System.Drawing.Point(10, 12)
        Me.ctrImagen.Name = "ctrImagen"
        Me.ctrImagen.Size = New System.Drawing.Size(32, 32)
        Me.ctrImagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ctrImagen.TabIndex = 0
        Me.ctrImagen.TabStop = False
        '
        'AvisoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.ctrPanel)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "AvisoControl"
        Me.Size = New System.Drawing.Size(463, 56)
        Me.ctrPanel.ResumeLayout(False)
        Me.ctrPanel.PerformLayout()
        CType(Me.ctrImagen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrPanel As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrTexto As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImagen As System.Windows.Forms.PictureBox
End Class
End Namespace
