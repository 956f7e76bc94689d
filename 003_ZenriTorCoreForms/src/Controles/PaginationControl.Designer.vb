Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\PaginationControl.bmp")> _
Partial Class PaginationControl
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
        Me.ctrRegistroPorPágina = New DevComponents.DotNetBar.LabelX()
        Me.ctrRegistrosPorPágina = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ctrPágina = New DevComponents.DotNetBar.LabelX()
        Me.ctrUltima = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSiguiente = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAnterior = New DevComponents.DotNetBar.ButtonX()
        Me.ctrPrimera = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTotalRegistros = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        'ctrRegistroPorPágina
        Me.ctrRegistroPorPágina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrRegistroPorPágina.AutoSize = True
        Me.ctrRegistroPorPágina.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ctrRegistroPorPágina.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrRegistroPorPágina.BackgroundStyle.BorderLeftWidth = 1
        Me.ctrRegistroPorPágina.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRegistroPorPágina.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.ctrRegistroPorPágina.Location = New System.Drawing.Point(485, 5)
        Me.ctrRegistroPorPágina.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrRegistroPorPágina.Name = "ctrRegistroPorPágina"
        Me.ctrRegistroPorPágina.Size = New System.Drawing.Size(115, 18)
        Me.ctrRegistroPorPágina.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrRegistroPorPágina.TabIndex = 5
        Me.ctrRegistroPorPágina.Text = " Registros por página:"
        Me.ctrRegistroPorPágina.TextAlignment = System.Drawing.StringAlignment.Far
        'ctrRegistrosPorPágina
        Me.ctrRegistrosPorPágina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrRegistrosPorPágina.DisplayMember = "Text"
        Me.ctrRegistrosPorPágina.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrRegistrosPorPágina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrRegistrosPorPágina.FocusHighlightEnabled = True
        Me.ctrRegistrosPorPágina.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.ctrRegistrosPorPágina.FormattingEnabled = True
        Me.ctrRegistrosPorPágina.ItemHeight = 18
        Me.ctrRegistrosPorPágina.Location = New System.Drawing.Point(606, 2)
        Me.ctrRegistrosPorPágina.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrRegistrosPorPágina.Name = "ctrRegistrosPorPágina"
        Me.ctrRegistrosPorPágina.Size = New System.Drawing.Size(75, 24)
        Me.ctrRegistrosPorPágina.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrRegistrosPorPágina.TabIndex = 6
        'ctrPágina
        Me.ctrPágina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrPágina.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPágina.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.ctrPágina.Location = New System.Drawing.Point(66, 5)
        Me.ctrPágina.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrPágina.Name = "ctrPágina"
        Me.ctrPágina.Size = New System.Drawing.Size(110, 18)
        Me.ctrPágina.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrPágina.TabIndex = 2
        Me.ctrPágina.Text = "Página 0 de 0"
        Me.ctrPágina.TextAlignment = System.Drawing.StringAlignment.Center
        'ctrUltima
        Me.ctrUltima.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrUltima.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrUltima.ColorTable = DevComponents.DotNetBar.eButtonColor.Red
        Me.ctrUltima.Enabled = False
        Me.ctrUltima.Location = New System.Drawing.Point(214, 1)
        Me.ctrUltima.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrUltima.Name = "ctrUltima"
        Me.ctrUltima.Size = New System.Drawing.Size(26, 26)
        Me.ctrUltima.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrUltima.Symbol = ChrW(57375)
        Me.ctrUltima.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrUltima.SymbolSize = 13.0!
        Me.ctrUltima.TabIndex = 4
        'ctrSiguiente
        Me.ctrSiguiente.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrSiguiente.ColorTable = DevComponents.DotNetBar.eButtonColor.Red
        Me.ctrSiguiente.Enabled = False
        Me.ctrSiguiente.Location = New System.Drawing.Point(182, 1)
        Me.ctrSiguiente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrSiguiente.Name = "ctrSiguiente"
        Me.ctrSiguiente.Size = New System.Drawing.Size(26, 26)
        Me.ctrSiguiente.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrSiguiente.Symbol = ChrW(57412)
        Me.ctrSiguiente.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrSiguiente.SymbolSize = 13.0!
        Me.ctrSiguiente.TabIndex = 3
        'ctrAnterior
        Me.ctrAnterior.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAnterior.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrAnterior.ColorTable = DevComponents.DotNetBar.eButtonColor.Red
        Me.ctrAnterior.Enabled = False
        Me.ctrAnterior.Location = New System.Drawing.Point(34, 1)
        Me.ctrAnterior.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrAnterior.Name = "ctrAnterior"
        Me.ctrAnterior.Size = New System.Drawing.Size(26, 26)
        Me.ctrAnterior.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrAnterior.Symbol = ChrW(57413)
        Me.ctrAnterior.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrAnterior.SymbolSize = 13.0!
        Me.ctrAnterior.TabIndex = 1
        'ctrPrimera
        Me.ctrPrimera.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrPrimera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrPrimera.ColorTable = DevComponents.DotNetBar.eButtonColor.Red
        Me.ctrPrimera.Enabled = False
        Me.ctrPrimera.Location = New System.Drawing.Point(2, 1)
        Me.ctrPrimera.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrPrimera.Name = "ctrPrimera"
        Me.ctrPrimera.Size = New System.Drawing.Size(26, 26)
        Me.ctrPrimera.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrPrimera.Symbol = ChrW(57376)
        Me.ctrPrimera.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrPrimera.SymbolSize = 13.0!
        Me.ctrPrimera.TabIndex = 0
        'ctrTotalRegistros
        Me.ctrTotalRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrTotalRegistros.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ctrTotalRegistros.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrTotalRegistros.BackgroundStyle.BorderLeftWidth = 1
        Me.ctrTotalRegistros.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotalRegistros.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.ctrTotalRegistros.Location = New System.Drawing.Point(246, 5)
        Me.ctrTotalRegistros.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrTotalRegistros.Name = "ctrTotalRegistros"
        Me.ctrTotalRegistros.Size = New System.Drawing.Size(236, 18)
        Me.ctrTotalRegistros.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrTotalRegistros.TabIndex = 7
        Me.ctrTotalRegistros.Text = " <b>0</b> registros recuperados"
        'PaginationControl
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ctrRegistroPorPágina)
        Me.Controls.Add(Me.ctrRegistrosPorPágina)
        Me.Controls.Add(Me.ctrPágina)
        Me.Controls.Add(Me.ctrUltima)
        Me.Controls.Add(Me.ctrSiguiente)
        Me.Controls.Add(Me.ctrAnterior)
        Me.Controls.Add(Me.ctrPrimera)
        Me.Controls.Add(Me.ctrTotalRegistros)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "PaginationControl"
        Me.Size = New System.Drawing.Size(682, 29)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ctrRegistroPorPágina As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRegistrosPorPágina As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ctrUltima As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSiguiente As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAnterior As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrPrimera As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTotalRegistros As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPágina As DevComponents.DotNetBar.LabelX
End Class
End Namespace
