Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DragDropControl
    Inherits System.Windows.Forms.UserControl

    'UserControl1 reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.ctrPanelDragDrop = New DevComponents.DotNetBar.PanelEx
        Me.ctrTamaño = New DevComponents.DotNetBar.LabelX
        Me.ctrArchivo = New DevComponents.DotNetBar.LabelX
        Me.ctrCargar = New DevComponents.DotNetBar.ButtonX
        Me.ctrTítulo = New DevComponents.DotNetBar.LabelX
        Me.ctrOpenFileDialog = New OpenFileDialog
        Me.ctrSeparador1 = New DevComponents.DotNetBar.LabelX
        Me.ctrSeparador2 = New DevComponents.DotNetBar.LabelX
        Me.ctrPanelDragDrop.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrPanelDragDrop
        '
        Me.ctrPanelDragDrop.AllowDrop = True
        '
        '
        '
        Me.ctrPanelDragDrop.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelDragDrop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelDragDrop.Controls.Add(Me.ctrTamaño)
        Me.ctrPanelDragDrop.Controls.Add(Me.ctrArchivo)
        Me.ctrPanelDragDrop.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelDragDrop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrPanelDragDrop.Location = New System.Drawing.Point(0, 41)
        Me.ctrPanelDragDrop.Name = "ctrPanelDragDrop"
        Me.ctrPanelDragDrop.Size = New System.Drawing.Size(158, 149)
        '
        '
        '
        Me.ctrPanelDragDrop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelDragDrop.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ctrPanelDragDrop.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ctrPanelDragDrop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelDragDrop.Style.BorderColor.Color = System.Drawing.Color.Gray
        Me.ctrPanelDragDrop.Style.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.ctrPanelDragDrop.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ctrPanelDragDrop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrPanelDragDrop.Style.GradientAngle = 90
        Me.ctrPanelDragDrop.TabIndex = 1
        '
        'ctrTamaño
        '
        Me.ctrTamaño.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrTamaño.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTamaño.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.ctrTamaño.Location = New System.Drawing.Point(9, 115)
        Me.ctrTamaño.Name = "ctrTamaño"
        Me.ctrTamaño.Size = New System.Drawing.Size(140, 30)
        Me.ctrTamaño.TabIndex = 1
        Me.ctrTamaño.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrArchivo
        '
        Me.ctrArchivo.AllowDrop = True
        Me.ctrArchivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrArchivo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrArchivo.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrArchivo.Location = New System.Drawing.Point(37, 16)
        Me.ctrArchivo.Name = "ctrArchivo"
        Me.ctrArchivo.Size = New System.Drawing.Size(88, 103)
        Me.ctrArchivo.Symbol = ChrW(&HF1C3)
        Me.ctrArchivo.SymbolSize = 60.0!
        Me.ctrArchivo.TabIndex = 0
        Me.ctrArchivo.Text = "Archivo XML"
        Me.ctrArchivo.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrCargar
        '
        Me.ctrCargar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCargar.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.ctrCargar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrCargar.Location = New System.Drawing.Point(0, 193)
        Me.ctrCargar.Name = "ctrCargar"
        Me.ctrCargar.Size = New System.Drawing.Size(158, 26)
        Me.ctrCargar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCargar.Symbol = ChrW(&HF002)
        Me.ctrCargar.SymbolSize = 10.0!
        Me.ctrCargar.TabIndex = 5
        Me.ctrCargar.Text = "O selecciónalo aquí"
        '
        'ctrTítulo
        '
        Me.ctrTítulo.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTítulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrTítulo.Location = New System.Drawing.Point(0, 0)
        Me.ctrTítulo.Name = "ctrTítulo"
        Me.ctrTítulo.Size = New System.Drawing.Size(158, 38)
        Me.ctrTítulo.TabIndex = 6
        Me.ctrTítulo.Text = "Arrastra y suelta el archivo que deseas cargar"
        Me.ctrTítulo.TextAlignment = System.Drawing.StringAlignment.Center
        Me.ctrTítulo.WordWrap = True
        '
        'ctrSeparador1
        '
        Me.ctrSeparador1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrSeparador1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSeparador1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrSeparador1.Location = New System.Drawing.Point(0, 38)
        Me.ctrSeparador1.Name = "ctrSeparador1"
        Me.ctrSeparador1.Size = New System.Drawing.Size(158, 3)
        Me.ctrSeparador1.TabIndex = 7
        Me.ctrSeparador1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrSeparador2
        '
        Me.ctrSeparador2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrSeparador2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSeparador2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrSeparador2.Location = New System.Drawing.Point(0, 190)
        Me.ctrSeparador2.Name = "ctrSeparador2"
        Me.ctrSeparador2.Size = New System.Drawing.Size(158, 3)
        Me.ctrSeparador2.TabIndex = 8
        Me.ctrSeparador2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'DragDropControl
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ctrPanelDragDrop)
        Me.Controls.Add(Me.ctrSeparador1)
        Me.Controls.Add(Me.ctrTítulo)
        Me.Controls.Add(Me.ctrSeparador2)
        Me.Controls.Add(Me.ctrCargar)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Name = "DragDropControl"
        Me.Size = New System.Drawing.Size(158, 219)
        Me.ctrPanelDragDrop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrPanelDragDrop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrArchivo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTamaño As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCargar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTítulo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ctrSeparador1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSeparador2 As DevComponents.DotNetBar.LabelX

End Class
End Namespace
