Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HtmlTemplateEditor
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
		Me.components = New System.ComponentModel.Container()
		Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
		Me.ctrTabControlPanelCódigo = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrCódigo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
		Me.ctrPanelSeparadorHorizontal = New DevComponents.DotNetBar.PanelEx()
		Me.ctrToolBar = New DevComponents.DotNetBar.Bar()
		Me.ctrEstiloNegritas = New DevComponents.DotNetBar.ButtonItem()
		Me.ctrEstiloItálica = New DevComponents.DotNetBar.ButtonItem()
		Me.ctrEstiloSubrayado = New DevComponents.DotNetBar.ButtonItem()
		Me.ctrTabla = New DevComponents.DotNetBar.ButtonItem()
		Me.ctrColor = New DevComponents.DotNetBar.ColorPickerDropDown()
		Me.ctrPanelSeparadorVertical = New DevComponents.DotNetBar.PanelEx()
		Me.ctrTabControlVariables = New DevComponents.DotNetBar.TabControl()
		Me.ctrTabControlPanelFórmulas = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrListadoFórmulas = New DevComponents.AdvTree.AdvTree()
		Me.ctrColumnaFórmulas = New DevComponents.AdvTree.ColumnHeader()
		Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
		Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
		Me.ctrTítuloFórmulas = New DevComponents.DotNetBar.LabelX()
		Me.ctrTabItemFórmulas = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrTabControlPanelVariables = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrListadoVariables = New DevComponents.AdvTree.AdvTree()
		Me.ctrColumnaVariables = New DevComponents.AdvTree.ColumnHeader()
		Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
		Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
		Me.ctrTítuloVariables = New DevComponents.DotNetBar.LabelX()
		Me.ctrTabItemVariables = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrTabItemCódigo = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrTabControlPanelVistaPreliminar = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrVistaPreliminar = New System.Windows.Forms.WebBrowser()
		Me.ctrTabItemVistaPreliminar = New DevComponents.DotNetBar.TabItem(Me.components)
		CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrTabControl.SuspendLayout()
		Me.ctrTabControlPanelCódigo.SuspendLayout()
		CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrTabControlVariables, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrTabControlVariables.SuspendLayout()
		Me.ctrTabControlPanelFórmulas.SuspendLayout()
		CType(Me.ctrListadoFórmulas, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrTabControlPanelVariables.SuspendLayout()
		CType(Me.ctrListadoVariables, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrTabControlPanelVistaPreliminar.SuspendLayout()
		Me.SuspendLayout()
		'
		'ctrTabControl
		'
		Me.ctrTabControl.BackColor = System.Drawing.Color.Transparent
		Me.ctrTabControl.CanReorderTabs = False
		Me.ctrTabControl.ColorScheme.TabBackground = System.Drawing.Color.White
		Me.ctrTabControl.ColorScheme.TabBackground2 = System.Drawing.Color.White
		Me.ctrTabControl.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
		Me.ctrTabControl.ColorScheme.TabItemHotText = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(147, Byte), Integer))
		Me.ctrTabControl.ColorScheme.TabItemSelectedText = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(147, Byte), Integer))
		Me.ctrTabControl.ColorScheme.TabItemText = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(147, Byte), Integer))
		Me.ctrTabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
		Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelCódigo)
		Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelVistaPreliminar)
		Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrTabControl.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControl.Name = "ctrTabControl"
		Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
		Me.ctrTabControl.SelectedTabIndex = 0
		Me.ctrTabControl.Size = New System.Drawing.Size(630, 419)
		Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.OneNote
		Me.ctrTabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
		Me.ctrTabControl.TabIndex = 1
		Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
		Me.ctrTabControl.Tabs.Add(Me.ctrTabItemCódigo)
		Me.ctrTabControl.Tabs.Add(Me.ctrTabItemVistaPreliminar)
		'
		'ctrTabControlPanelCódigo
		'
		Me.ctrTabControlPanelCódigo.Controls.Add(Me.ctrCódigo)
		Me.ctrTabControlPanelCódigo.Controls.Add(Me.ctrPanelSeparadorHorizontal)
		Me.ctrTabControlPanelCódigo.Controls.Add(Me.ctrToolBar)
		Me.ctrTabControlPanelCódigo.Controls.Add(Me.ctrPanelSeparadorVertical)
		Me.ctrTabControlPanelCódigo.Controls.Add(Me.ctrTabControlVariables)
		Me.ctrTabControlPanelCódigo.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelCódigo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrTabControlPanelCódigo.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelCódigo.Name = "ctrTabControlPanelCódigo"
		Me.ctrTabControlPanelCódigo.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrTabControlPanelCódigo.Size = New System.Drawing.Size(630, 390)
		Me.ctrTabControlPanelCódigo.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelCódigo.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelCódigo.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelCódigo.Style.BorderColor.Color = System.Drawing.Color.Transparent
		Me.ctrTabControlPanelCódigo.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
					Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelCódigo.Style.GradientAngle = -90
		Me.ctrTabControlPanelCódigo.TabIndex = 0
		Me.ctrTabControlPanelCódigo.TabItem = Me.ctrTabItemCódigo
		'
		'ctrCódigo
		'
		Me.ctrCódigo.BackgroundStyle.Class = "RichTextBoxBorder"
		Me.ctrCódigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrCódigo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrCódigo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrCódigo.Location = New System.Drawing.Point(5, 46)
		Me.ctrCódigo.Name = "ctrCódigo"
		Me.ctrCódigo.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang2058{\fonttbl{\f0\fnil Segoe UI;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.19041}\viewkind4\uc1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs20\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		Me.ctrCódigo.Size = New System.Drawing.Size(332, 339)
		Me.ctrCódigo.TabIndex = 58
		'
		'ctrPanelSeparadorHorizontal
		'
		Me.ctrPanelSeparadorHorizontal.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrPanelSeparadorHorizontal.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
		Me.ctrPanelSeparadorHorizontal.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrPanelSeparadorHorizontal.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrPanelSeparadorHorizontal.Location = New System.Drawing.Point(5, 38)
		Me.ctrPanelSeparadorHorizontal.Margin = New System.Windows.Forms.Padding(2)
		Me.ctrPanelSeparadorHorizontal.Name = "ctrPanelSeparadorHorizontal"
		Me.ctrPanelSeparadorHorizontal.Size = New System.Drawing.Size(332, 8)
		Me.ctrPanelSeparadorHorizontal.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelSeparadorHorizontal.Style.BackColor1.Alpha = CType(0, Byte)
		Me.ctrPanelSeparadorHorizontal.Style.BackColor1.Color = System.Drawing.Color.Transparent
		Me.ctrPanelSeparadorHorizontal.Style.BackColor2.Alpha = CType(0, Byte)
		Me.ctrPanelSeparadorHorizontal.Style.BackColor2.Color = System.Drawing.Color.Transparent
		Me.ctrPanelSeparadorHorizontal.Style.BorderColor.Color = System.Drawing.Color.White
		Me.ctrPanelSeparadorHorizontal.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
		Me.ctrPanelSeparadorHorizontal.Style.GradientAngle = 90
		Me.ctrPanelSeparadorHorizontal.TabIndex = 57
		'
		'ctrToolBar
		'
		Me.ctrToolBar.AntiAlias = True
		Me.ctrToolBar.BackColor = System.Drawing.Color.Transparent
		Me.ctrToolBar.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrToolBar.DockSide = DevComponents.DotNetBar.eDockSide.Top
		Me.ctrToolBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.ctrToolBar.IsMaximized = False
		Me.ctrToolBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrEstiloNegritas, Me.ctrEstiloItálica, Me.ctrEstiloSubrayado, Me.ctrTabla, Me.ctrColor})
		Me.ctrToolBar.Location = New System.Drawing.Point(5, 5)
		Me.ctrToolBar.Name = "ctrToolBar"
		Me.ctrToolBar.PaddingBottom = 6
		Me.ctrToolBar.PaddingLeft = 10
		Me.ctrToolBar.PaddingTop = 3
		Me.ctrToolBar.RoundCorners = False
		Me.ctrToolBar.Size = New System.Drawing.Size(332, 33)
		Me.ctrToolBar.Stretch = True
		Me.ctrToolBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
		Me.ctrToolBar.TabIndex = 56
		Me.ctrToolBar.TabStop = False
		'
		'ctrEstiloNegritas
		'
		Me.ctrEstiloNegritas.Name = "ctrEstiloNegritas"
		Me.ctrEstiloNegritas.Text = " <b>B</b> "
		Me.ctrEstiloNegritas.Tooltip = "Activa/Desactiva el formato de negritas."
		'
		'ctrEstiloItálica
		'
		Me.ctrEstiloItálica.Name = "ctrEstiloItálica"
		Me.ctrEstiloItálica.Text = " <b><i>K</i></b> "
		Me.ctrEstiloItálica.Tooltip = "Activa/Desactiva el formato de cursivas."
		'
		'ctrEstiloSubrayado
		'
		Me.ctrEstiloSubrayado.Name = "ctrEstiloSubrayado"
		Me.ctrEstiloSubrayado.Text = " <b><u>S</u></b> "
		Me.ctrEstiloSubrayado.Tooltip = "Activa/Desactiva el formato de subrayado."
		'
		'ctrTabla
		'
		Me.ctrTabla.BeginGroup = True
		Me.ctrTabla.Name = "ctrTabla"
		Me.ctrTabla.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF00A)
		Me.ctrTabla.SymbolSize = 13.0!
		Me.ctrTabla.Tooltip = "Agrega una tabla."
		'
		'ctrColor
		'
		Me.ctrColor.BeginGroup = True
		Me.ctrColor.ForeColor = System.Drawing.Color.Black
		Me.ctrColor.Name = "ctrColor"
		Me.ctrColor.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF043)
		Me.ctrColor.SymbolSize = 13.0!
		Me.ctrColor.Tooltip = "Cambia el color del texto."
		'
		'ctrPanelSeparadorVertical
		'
		Me.ctrPanelSeparadorVertical.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrPanelSeparadorVertical.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
		Me.ctrPanelSeparadorVertical.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrPanelSeparadorVertical.Dock = System.Windows.Forms.DockStyle.Right
		Me.ctrPanelSeparadorVertical.Location = New System.Drawing.Point(337, 5)
		Me.ctrPanelSeparadorVertical.Margin = New System.Windows.Forms.Padding(2)
		Me.ctrPanelSeparadorVertical.Name = "ctrPanelSeparadorVertical"
		Me.ctrPanelSeparadorVertical.Size = New System.Drawing.Size(8, 380)
		Me.ctrPanelSeparadorVertical.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelSeparadorVertical.Style.BackColor1.Alpha = CType(0, Byte)
		Me.ctrPanelSeparadorVertical.Style.BackColor1.Color = System.Drawing.Color.Transparent
		Me.ctrPanelSeparadorVertical.Style.BackColor2.Alpha = CType(0, Byte)
		Me.ctrPanelSeparadorVertical.Style.BackColor2.Color = System.Drawing.Color.Transparent
		Me.ctrPanelSeparadorVertical.Style.BorderColor.Color = System.Drawing.Color.White
		Me.ctrPanelSeparadorVertical.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
		Me.ctrPanelSeparadorVertical.Style.GradientAngle = 90
		Me.ctrPanelSeparadorVertical.TabIndex = 50
		'
		'ctrTabControlVariables
		'
		Me.ctrTabControlVariables.BackColor = System.Drawing.Color.Transparent
		Me.ctrTabControlVariables.CanReorderTabs = True
		Me.ctrTabControlVariables.ColorScheme.TabBackground = System.Drawing.Color.White
		Me.ctrTabControlVariables.ColorScheme.TabBackground2 = System.Drawing.Color.White
		Me.ctrTabControlVariables.ColorScheme.TabBorder = System.Drawing.Color.Gainsboro
		Me.ctrTabControlVariables.ColorScheme.TabPanelBorder = System.Drawing.Color.Gainsboro
		Me.ctrTabControlVariables.Controls.Add(Me.ctrTabControlPanelFórmulas)
		Me.ctrTabControlVariables.Controls.Add(Me.ctrTabControlPanelVariables)
		Me.ctrTabControlVariables.Dock = System.Windows.Forms.DockStyle.Right
		Me.ctrTabControlVariables.Location = New System.Drawing.Point(345, 5)
		Me.ctrTabControlVariables.Name = "ctrTabControlVariables"
		Me.ctrTabControlVariables.SelectedTabFont = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
		Me.ctrTabControlVariables.SelectedTabIndex = 0
		Me.ctrTabControlVariables.Size = New System.Drawing.Size(280, 380)
		Me.ctrTabControlVariables.Style = DevComponents.DotNetBar.eTabStripStyle.OneNote
		Me.ctrTabControlVariables.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
		Me.ctrTabControlVariables.TabIndex = 1
		Me.ctrTabControlVariables.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
		Me.ctrTabControlVariables.Tabs.Add(Me.ctrTabItemVariables)
		Me.ctrTabControlVariables.Tabs.Add(Me.ctrTabItemFórmulas)
		'
		'ctrTabControlPanelFórmulas
		'
		Me.ctrTabControlPanelFórmulas.Controls.Add(Me.ctrListadoFórmulas)
		Me.ctrTabControlPanelFórmulas.Controls.Add(Me.ctrTítuloFórmulas)
		Me.ctrTabControlPanelFórmulas.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelFórmulas.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrTabControlPanelFórmulas.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelFórmulas.Name = "ctrTabControlPanelFórmulas"
		Me.ctrTabControlPanelFórmulas.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrTabControlPanelFórmulas.Size = New System.Drawing.Size(280, 351)
		Me.ctrTabControlPanelFórmulas.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelFórmulas.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelFórmulas.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelFórmulas.Style.BorderColor.Color = System.Drawing.Color.Gainsboro
		Me.ctrTabControlPanelFórmulas.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
					Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelFórmulas.Style.GradientAngle = -90
		Me.ctrTabControlPanelFórmulas.TabIndex = 4
		Me.ctrTabControlPanelFórmulas.TabItem = Me.ctrTabItemFórmulas
		'
		'ctrListadoFórmulas
		'
		Me.ctrListadoFórmulas.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
		Me.ctrListadoFórmulas.AllowDrop = False
		Me.ctrListadoFórmulas.AllowExternalDrop = False
		Me.ctrListadoFórmulas.BackColor = System.Drawing.Color.White
		Me.ctrListadoFórmulas.BackgroundStyle.BackColor = System.Drawing.Color.White
		Me.ctrListadoFórmulas.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.TopLeft
		Me.ctrListadoFórmulas.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
		Me.ctrListadoFórmulas.BackgroundStyle.Class = "TreeBorderKey"
		Me.ctrListadoFórmulas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrListadoFórmulas.Columns.Add(Me.ctrColumnaFórmulas)
		Me.ctrListadoFórmulas.ColumnsVisible = False
		Me.ctrListadoFórmulas.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrListadoFórmulas.DoubleClickTogglesNode = False
		Me.ctrListadoFórmulas.DragDropEnabled = False
		Me.ctrListadoFórmulas.DragDropNodeCopyEnabled = False
		Me.ctrListadoFórmulas.ExpandButtonSize = New System.Drawing.Size(16, 16)
		Me.ctrListadoFórmulas.ExpandWidth = 0
		Me.ctrListadoFórmulas.ForeColor = System.Drawing.Color.Black
		Me.ctrListadoFórmulas.GridColumnLineResizeEnabled = True
		Me.ctrListadoFórmulas.GridColumnLines = False
		Me.ctrListadoFórmulas.HideSelection = True
		Me.ctrListadoFórmulas.Indent = 0
		Me.ctrListadoFórmulas.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
		Me.ctrListadoFórmulas.Location = New System.Drawing.Point(5, 33)
		Me.ctrListadoFórmulas.Name = "ctrListadoFórmulas"
		Me.ctrListadoFórmulas.NodesConnector = Me.NodeConnector2
		Me.ctrListadoFórmulas.NodeStyle = Me.ElementStyle2
		Me.ctrListadoFórmulas.PathSeparator = ";"
		Me.ctrListadoFórmulas.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
		Me.ctrListadoFórmulas.Size = New System.Drawing.Size(270, 313)
		Me.ctrListadoFórmulas.Styles.Add(Me.ElementStyle2)
		Me.ctrListadoFórmulas.TabIndex = 54
		'
		'ctrColumnaFórmulas
		'
		Me.ctrColumnaFórmulas.Name = "ctrColumnaFórmulas"
		Me.ctrColumnaFórmulas.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
		Me.ctrColumnaFórmulas.SortingEnabled = False
		Me.ctrColumnaFórmulas.StretchToFill = True
		Me.ctrColumnaFórmulas.Text = "Column"
		Me.ctrColumnaFórmulas.Width.Absolute = 150
		'
		'NodeConnector2
		'
		Me.NodeConnector2.LineColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
		'
		'ElementStyle2
		'
		Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ElementStyle2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ElementStyle2.Name = "ElementStyle2"
		Me.ElementStyle2.TextColor = System.Drawing.Color.Black
		'
		'ctrTítuloFórmulas
		'
		Me.ctrTítuloFórmulas.BackColor = System.Drawing.Color.Transparent
		Me.ctrTítuloFórmulas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrTítuloFórmulas.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrTítuloFórmulas.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!)
		Me.ctrTítuloFórmulas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrTítuloFórmulas.Location = New System.Drawing.Point(5, 5)
		Me.ctrTítuloFórmulas.Name = "ctrTítuloFórmulas"
		Me.ctrTítuloFórmulas.PaddingBottom = 3
		Me.ctrTítuloFórmulas.Size = New System.Drawing.Size(270, 28)
		Me.ctrTítuloFórmulas.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF074)
		Me.ctrTítuloFórmulas.SymbolSize = 15.0!
		Me.ctrTítuloFórmulas.TabIndex = 55
		Me.ctrTítuloFórmulas.Tag = ""
		Me.ctrTítuloFórmulas.Text = " Fórmulas disponibles:"
		'
		'ctrTabItemFórmulas
		'
		Me.ctrTabItemFórmulas.AttachedControl = Me.ctrTabControlPanelFórmulas
		Me.ctrTabItemFórmulas.Name = "ctrTabItemFórmulas"
		Me.ctrTabItemFórmulas.Text = "F5 Fórmulas"
		'
		'ctrTabControlPanelVariables
		'
		Me.ctrTabControlPanelVariables.Controls.Add(Me.ctrListadoVariables)
		Me.ctrTabControlPanelVariables.Controls.Add(Me.ctrTítuloVariables)
		Me.ctrTabControlPanelVariables.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelVariables.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrTabControlPanelVariables.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelVariables.Name = "ctrTabControlPanelVariables"
		Me.ctrTabControlPanelVariables.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrTabControlPanelVariables.Size = New System.Drawing.Size(280, 351)
		Me.ctrTabControlPanelVariables.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelVariables.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelVariables.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelVariables.Style.BorderColor.Color = System.Drawing.Color.Gainsboro
		Me.ctrTabControlPanelVariables.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
					Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelVariables.Style.GradientAngle = -90
		Me.ctrTabControlPanelVariables.TabIndex = 0
		Me.ctrTabControlPanelVariables.TabItem = Me.ctrTabItemVariables
		'
		'ctrListadoVariables
		'
		Me.ctrListadoVariables.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
		Me.ctrListadoVariables.AllowDrop = False
		Me.ctrListadoVariables.AllowExternalDrop = False
		Me.ctrListadoVariables.BackColor = System.Drawing.Color.White
		Me.ctrListadoVariables.BackgroundStyle.BackColor = System.Drawing.Color.White
		Me.ctrListadoVariables.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.TopLeft
		Me.ctrListadoVariables.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
		Me.ctrListadoVariables.BackgroundStyle.Class = "TreeBorderKey"
		Me.ctrListadoVariables.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrListadoVariables.Columns.Add(Me.ctrColumnaVariables)
		Me.ctrListadoVariables.ColumnsVisible = False
		Me.ctrListadoVariables.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrListadoVariables.DoubleClickTogglesNode = False
		Me.ctrListadoVariables.DragDropEnabled = False
		Me.ctrListadoVariables.DragDropNodeCopyEnabled = False
		Me.ctrListadoVariables.ExpandButtonSize = New System.Drawing.Size(16, 16)
		Me.ctrListadoVariables.ExpandWidth = 0
		Me.ctrListadoVariables.ForeColor = System.Drawing.Color.Black
		Me.ctrListadoVariables.GridColumnLineResizeEnabled = True
		Me.ctrListadoVariables.GridColumnLines = False
		Me.ctrListadoVariables.HideSelection = True
		Me.ctrListadoVariables.Indent = 0
		Me.ctrListadoVariables.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
		Me.ctrListadoVariables.Location = New System.Drawing.Point(5, 33)
		Me.ctrListadoVariables.Name = "ctrListadoVariables"
		Me.ctrListadoVariables.NodesConnector = Me.NodeConnector1
		Me.ctrListadoVariables.NodeStyle = Me.ElementStyle1
		Me.ctrListadoVariables.PathSeparator = ";"
		Me.ctrListadoVariables.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
		Me.ctrListadoVariables.Size = New System.Drawing.Size(270, 313)
		Me.ctrListadoVariables.Styles.Add(Me.ElementStyle1)
		Me.ctrListadoVariables.TabIndex = 53
		'
		'ctrColumnaVariables
		'
		Me.ctrColumnaVariables.Name = "ctrColumnaVariables"
		Me.ctrColumnaVariables.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
		Me.ctrColumnaVariables.StretchToFill = True
		Me.ctrColumnaVariables.Text = "Column"
		Me.ctrColumnaVariables.Width.Absolute = 150
		'
		'NodeConnector1
		'
		Me.NodeConnector1.LineColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
		'
		'ElementStyle1
		'
		Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ElementStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ElementStyle1.Name = "ElementStyle1"
		Me.ElementStyle1.TextColor = System.Drawing.Color.Black
		'
		'ctrTítuloVariables
		'
		Me.ctrTítuloVariables.BackColor = System.Drawing.Color.Transparent
		Me.ctrTítuloVariables.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrTítuloVariables.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrTítuloVariables.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!)
		Me.ctrTítuloVariables.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrTítuloVariables.Location = New System.Drawing.Point(5, 5)
		Me.ctrTítuloVariables.Name = "ctrTítuloVariables"
		Me.ctrTítuloVariables.PaddingBottom = 3
		Me.ctrTítuloVariables.Size = New System.Drawing.Size(270, 28)
		Me.ctrTítuloVariables.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF02B)
		Me.ctrTítuloVariables.SymbolSize = 15.0!
		Me.ctrTítuloVariables.TabIndex = 54
		Me.ctrTítuloVariables.Tag = ""
		Me.ctrTítuloVariables.Text = " Variables disponibles:"
		'
		'ctrTabItemVariables
		'
		Me.ctrTabItemVariables.AttachedControl = Me.ctrTabControlPanelVariables
		Me.ctrTabItemVariables.Name = "ctrTabItemVariables"
		Me.ctrTabItemVariables.Text = "F4 Variables"
		'
		'ctrTabItemCódigo
		'
		Me.ctrTabItemCódigo.AttachedControl = Me.ctrTabControlPanelCódigo
		Me.ctrTabItemCódigo.Name = "ctrTabItemCódigo"
		Me.ctrTabItemCódigo.Text = "F2 Código"
		'
		'ctrTabControlPanelVistaPreliminar
		'
		Me.ctrTabControlPanelVistaPreliminar.Controls.Add(Me.ctrVistaPreliminar)
		Me.ctrTabControlPanelVistaPreliminar.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelVistaPreliminar.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrTabControlPanelVistaPreliminar.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelVistaPreliminar.Name = "ctrTabControlPanelVistaPreliminar"
		Me.ctrTabControlPanelVistaPreliminar.Padding = New System.Windows.Forms.Padding(10)
		Me.ctrTabControlPanelVistaPreliminar.Size = New System.Drawing.Size(630, 390)
		Me.ctrTabControlPanelVistaPreliminar.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelVistaPreliminar.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelVistaPreliminar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelVistaPreliminar.Style.BorderColor.Color = System.Drawing.Color.Transparent
		Me.ctrTabControlPanelVistaPreliminar.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
					Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelVistaPreliminar.Style.GradientAngle = -90
		Me.ctrTabControlPanelVistaPreliminar.TabIndex = 4
		Me.ctrTabControlPanelVistaPreliminar.TabItem = Me.ctrTabItemVistaPreliminar
		'
		'ctrVistaPreliminar
		'
		Me.ctrVistaPreliminar.AllowWebBrowserDrop = False
		Me.ctrVistaPreliminar.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrVistaPreliminar.IsWebBrowserContextMenuEnabled = False
		Me.ctrVistaPreliminar.Location = New System.Drawing.Point(10, 10)
		Me.ctrVistaPreliminar.MinimumSize = New System.Drawing.Size(20, 20)
		Me.ctrVistaPreliminar.Name = "ctrVistaPreliminar"
		Me.ctrVistaPreliminar.Size = New System.Drawing.Size(610, 370)
		Me.ctrVistaPreliminar.TabIndex = 3
		'
		'ctrTabItemVistaPreliminar
		'
		Me.ctrTabItemVistaPreliminar.AttachedControl = Me.ctrTabControlPanelVistaPreliminar
		Me.ctrTabItemVistaPreliminar.Name = "ctrTabItemVistaPreliminar"
		Me.ctrTabItemVistaPreliminar.Text = "F3 Vista preliminar"
		'
		'HtmlTemplateEditor
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.ctrTabControl)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Name = "HtmlTemplateEditor"
		Me.Size = New System.Drawing.Size(630, 419)
		CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrTabControl.ResumeLayout(False)
		Me.ctrTabControlPanelCódigo.ResumeLayout(False)
		CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctrTabControlVariables, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrTabControlVariables.ResumeLayout(False)
		Me.ctrTabControlPanelFórmulas.ResumeLayout(False)
		CType(Me.ctrListadoFórmulas, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrTabControlPanelVariables.ResumeLayout(False)
		CType(Me.ctrListadoVariables, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrTabControlPanelVistaPreliminar.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
	Friend WithEvents ctrTabControlPanelCódigo As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemCódigo As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrTabControlPanelVistaPreliminar As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemVistaPreliminar As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrVistaPreliminar As System.Windows.Forms.WebBrowser
	Friend WithEvents ctrTabControlVariables As DevComponents.DotNetBar.TabControl
	Friend WithEvents ctrTabControlPanelVariables As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemVariables As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrTabControlPanelFórmulas As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemFórmulas As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrPanelSeparadorVertical As DevComponents.DotNetBar.PanelEx
	Friend WithEvents ctrCódigo As DevComponents.DotNetBar.Controls.RichTextBoxEx
	Friend WithEvents ctrPanelSeparadorHorizontal As DevComponents.DotNetBar.PanelEx
	Friend WithEvents ctrToolBar As DevComponents.DotNetBar.Bar
	Friend WithEvents ctrEstiloNegritas As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents ctrEstiloItálica As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents ctrEstiloSubrayado As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents ctrTabla As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents ctrColor As DevComponents.DotNetBar.ColorPickerDropDown
	Friend WithEvents ctrTítuloVariables As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrListadoVariables As DevComponents.AdvTree.AdvTree
	Friend WithEvents ctrColumnaVariables As DevComponents.AdvTree.ColumnHeader
	Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
	Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
	Friend WithEvents ctrTítuloFórmulas As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrListadoFórmulas As DevComponents.AdvTree.AdvTree
	Friend WithEvents ctrColumnaFórmulas As DevComponents.AdvTree.ColumnHeader
	Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
	Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle

End Class
End Namespace
