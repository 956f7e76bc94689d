Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ConsultasGridEditor
	Inherits System.Windows.Forms.UserControl

	'UserControl reemplaza a Dispose para limpiar la lista de componentes.
	<System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ctrListadoDisponibles = New DevComponents.AdvTree.AdvTree()
		Me.ctrColumnaDisponibles = New DevComponents.AdvTree.ColumnHeader()
		Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
		Me.ctrElementStyleDisponibles = New DevComponents.DotNetBar.ElementStyle()
		Me.ctrTítuloDisponibles = New DevComponents.DotNetBar.LabelX()
		Me.ctrPanelSuperior = New DevComponents.DotNetBar.PanelEx()
		Me.ctrPanelSeleccionadas = New DevComponents.DotNetBar.PanelEx()
		Me.ctrListadoSeleccionadas = New DevComponents.AdvTree.AdvTree()
		Me.ctrColumnaSeleccionadas = New DevComponents.AdvTree.ColumnHeader()
		Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
		Me.ctrElementStyleSeleccionadas = New DevComponents.DotNetBar.ElementStyle()
		Me.ctrTítuloSeleccionadas = New DevComponents.DotNetBar.LabelX()
		Me.ctrPanelBotonesSeleccionadas = New DevComponents.DotNetBar.PanelEx()
		Me.ctrAbajoSeleccionada = New DevComponents.DotNetBar.ButtonX()
		Me.ctrArribaSeleccionada = New DevComponents.DotNetBar.ButtonX()
		Me.ctrEliminarSeleccionada = New DevComponents.DotNetBar.ButtonX()
		Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
		Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
		Me.ctrPanelDisponibles = New DevComponents.DotNetBar.PanelEx()
		Me.ctrAyudaDisponibles = New DevComponents.DotNetBar.LabelX()
		Me.ctrPanelPropiedades = New DevComponents.DotNetBar.PanelEx()
		Me.ctrTabControlPropiedades = New DevComponents.DotNetBar.TabControl()
		Me.ctrTabControlPanelGenerales = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrPropiedadesGenerales = New DevComponents.DotNetBar.AdvPropertyGrid()
		Me.ctrTítuloPropiedadesGenerales = New DevComponents.DotNetBar.LabelX()
		Me.ctrTabItemGenerales = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrTabControlPanelColumna = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrPropiedadesColumna = New DevComponents.DotNetBar.AdvPropertyGrid()
		Me.ctrTítuloPropiedadesColumna = New DevComponents.DotNetBar.LabelX()
		Me.ctrTabItemColumna = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrPanelInferior = New DevComponents.DotNetBar.PanelEx()
		Me.ctrConsultaGrid = New ZenriTor.Core.Forms.Controles.ConsultasGrid()
		Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
		CType(Me.ctrListadoDisponibles, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrPanelSuperior.SuspendLayout()
		Me.ctrPanelSeleccionadas.SuspendLayout()
		CType(Me.ctrListadoSeleccionadas, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrPanelBotonesSeleccionadas.SuspendLayout()
		Me.ctrPanelDisponibles.SuspendLayout()
		Me.ctrPanelPropiedades.SuspendLayout()
		CType(Me.ctrTabControlPropiedades, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrTabControlPropiedades.SuspendLayout()
		Me.ctrTabControlPanelGenerales.SuspendLayout()
		CType(Me.ctrPropiedadesGenerales, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrTabControlPanelColumna.SuspendLayout()
		CType(Me.ctrPropiedadesColumna, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrPanelInferior.SuspendLayout()
		Me.SuspendLayout()
		'
		'ctrListadoDisponibles
		'
		Me.ctrListadoDisponibles.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
		Me.ctrListadoDisponibles.AllowDrop = False
		Me.ctrListadoDisponibles.AllowExternalDrop = False
		Me.ctrListadoDisponibles.BackColor = System.Drawing.Color.White
		'
		'
		'
		Me.ctrListadoDisponibles.BackgroundStyle.BackColor = System.Drawing.Color.White
		Me.ctrListadoDisponibles.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
		Me.ctrListadoDisponibles.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
		Me.ctrListadoDisponibles.BackgroundStyle.Class = "TreeBorderKey"
		Me.ctrListadoDisponibles.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrListadoDisponibles.Columns.Add(Me.ctrColumnaDisponibles)
		Me.ctrListadoDisponibles.ColumnsVisible = False
		Me.ctrListadoDisponibles.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrListadoDisponibles.DoubleClickTogglesNode = False
		Me.ctrListadoDisponibles.DragDropEnabled = False
		Me.ctrListadoDisponibles.DragDropNodeCopyEnabled = False
		Me.ctrListadoDisponibles.ExpandButtonSize = New System.Drawing.Size(16, 16)
		Me.ctrListadoDisponibles.ExpandWidth = 0
		Me.ctrListadoDisponibles.ForeColor = System.Drawing.Color.Black
		Me.ctrListadoDisponibles.GridColumnLineResizeEnabled = True
		Me.ctrListadoDisponibles.GridColumnLines = False
		Me.ctrListadoDisponibles.HideSelection = True
		Me.ctrListadoDisponibles.Indent = 0
		Me.ctrListadoDisponibles.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
		Me.ctrListadoDisponibles.Location = New System.Drawing.Point(5, 33)
		Me.ctrListadoDisponibles.Name = "ctrListadoDisponibles"
		Me.ctrListadoDisponibles.NodesConnector = Me.NodeConnector1
		Me.ctrListadoDisponibles.NodeStyle = Me.ctrElementStyleDisponibles
		Me.ctrListadoDisponibles.PathSeparator = ";"
		Me.ctrListadoDisponibles.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
		Me.ctrListadoDisponibles.Size = New System.Drawing.Size(240, 215)
		Me.ctrListadoDisponibles.Styles.Add(Me.ctrElementStyleDisponibles)
		Me.ctrListadoDisponibles.TabIndex = 1
		'
		'ctrColumnaDisponibles
		'
		Me.ctrColumnaDisponibles.Name = "ctrColumnaDisponibles"
		Me.ctrColumnaDisponibles.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
		Me.ctrColumnaDisponibles.StretchToFill = True
		Me.ctrColumnaDisponibles.Text = "Column"
		Me.ctrColumnaDisponibles.Width.Absolute = 150
		'
		'NodeConnector1
		'
		Me.NodeConnector1.LineColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
		'
		'ctrElementStyleDisponibles
		'
		Me.ctrElementStyleDisponibles.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrElementStyleDisponibles.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrElementStyleDisponibles.Name = "ctrElementStyleDisponibles"
		Me.ctrElementStyleDisponibles.TextColor = System.Drawing.Color.Black
		'
		'ctrTítuloDisponibles
		'
		Me.ctrTítuloDisponibles.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrTítuloDisponibles.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrTítuloDisponibles.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrTítuloDisponibles.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!)
		Me.ctrTítuloDisponibles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrTítuloDisponibles.Location = New System.Drawing.Point(5, 5)
		Me.ctrTítuloDisponibles.Name = "ctrTítuloDisponibles"
		Me.ctrTítuloDisponibles.PaddingBottom = 3
		Me.ctrTítuloDisponibles.Size = New System.Drawing.Size(240, 28)
		Me.ctrTítuloDisponibles.Symbol = Global.Microsoft.VisualBasic.ChrW(61484)
		Me.ctrTítuloDisponibles.SymbolSize = 15.0!
		Me.ctrTítuloDisponibles.TabIndex = 0
		Me.ctrTítuloDisponibles.Tag = ""
		Me.ctrTítuloDisponibles.Text = " Columnas disponibles"
		'
		'ctrPanelSuperior
		'
		Me.ctrPanelSuperior.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrPanelSuperior.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrPanelSuperior.Controls.Add(Me.ctrPanelSeleccionadas)
		Me.ctrPanelSuperior.Controls.Add(Me.PanelEx2)
		Me.ctrPanelSuperior.Controls.Add(Me.PanelEx1)
		Me.ctrPanelSuperior.Controls.Add(Me.ctrPanelDisponibles)
		Me.ctrPanelSuperior.Controls.Add(Me.ctrPanelPropiedades)
		Me.ctrPanelSuperior.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrPanelSuperior.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrPanelSuperior.Location = New System.Drawing.Point(0, 0)
		Me.ctrPanelSuperior.Name = "ctrPanelSuperior"
		Me.ctrPanelSuperior.Size = New System.Drawing.Size(909, 292)
		Me.ctrPanelSuperior.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelSuperior.Style.BackColor1.Alpha = CType(0, Byte)
		Me.ctrPanelSuperior.Style.BackColor1.Color = System.Drawing.Color.Transparent
		Me.ctrPanelSuperior.Style.BackColor2.Alpha = CType(0, Byte)
		Me.ctrPanelSuperior.Style.BackColor2.Color = System.Drawing.Color.Transparent
		Me.ctrPanelSuperior.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrPanelSuperior.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
		Me.ctrPanelSuperior.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.ctrPanelSuperior.Style.GradientAngle = 90
		Me.ctrPanelSuperior.TabIndex = 0
		'
		'ctrPanelSeleccionadas
		'
		Me.ctrPanelSeleccionadas.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrPanelSeleccionadas.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrPanelSeleccionadas.Controls.Add(Me.ctrListadoSeleccionadas)
		Me.ctrPanelSeleccionadas.Controls.Add(Me.ctrTítuloSeleccionadas)
		Me.ctrPanelSeleccionadas.Controls.Add(Me.ctrPanelBotonesSeleccionadas)
		Me.ctrPanelSeleccionadas.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrPanelSeleccionadas.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrPanelSeleccionadas.Location = New System.Drawing.Point(255, 0)
		Me.ctrPanelSeleccionadas.Name = "ctrPanelSeleccionadas"
		Me.ctrPanelSeleccionadas.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrPanelSeleccionadas.Size = New System.Drawing.Size(269, 292)
		Me.ctrPanelSeleccionadas.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelSeleccionadas.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrPanelSeleccionadas.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrPanelSeleccionadas.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrPanelSeleccionadas.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrPanelSeleccionadas.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.ctrPanelSeleccionadas.Style.GradientAngle = 90
		Me.ctrPanelSeleccionadas.TabIndex = 1
		'
		'ctrListadoSeleccionadas
		'
		Me.ctrListadoSeleccionadas.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
		Me.ctrListadoSeleccionadas.AllowDrop = False
		Me.ctrListadoSeleccionadas.AllowExternalDrop = False
		Me.ctrListadoSeleccionadas.BackColor = System.Drawing.Color.White
		'
		'
		'
		Me.ctrListadoSeleccionadas.BackgroundStyle.BackColor = System.Drawing.Color.White
		Me.ctrListadoSeleccionadas.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
		Me.ctrListadoSeleccionadas.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
		Me.ctrListadoSeleccionadas.BackgroundStyle.Class = "TreeBorderKey"
		Me.ctrListadoSeleccionadas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrListadoSeleccionadas.Columns.Add(Me.ctrColumnaSeleccionadas)
		Me.ctrListadoSeleccionadas.ColumnsVisible = False
		Me.ctrListadoSeleccionadas.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrListadoSeleccionadas.DoubleClickTogglesNode = False
		Me.ctrListadoSeleccionadas.DragDropEnabled = False
		Me.ctrListadoSeleccionadas.DragDropNodeCopyEnabled = False
		Me.ctrListadoSeleccionadas.ExpandButtonSize = New System.Drawing.Size(16, 16)
		Me.ctrListadoSeleccionadas.ExpandWidth = 0
		Me.ctrListadoSeleccionadas.ForeColor = System.Drawing.Color.Black
		Me.ctrListadoSeleccionadas.GridColumnLineResizeEnabled = True
		Me.ctrListadoSeleccionadas.GridColumnLines = False
		Me.ctrListadoSeleccionadas.Indent = 0
		Me.ctrListadoSeleccionadas.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
		Me.ctrListadoSeleccionadas.Location = New System.Drawing.Point(5, 33)
		Me.ctrListadoSeleccionadas.Name = "ctrListadoSeleccionadas"
		Me.ctrListadoSeleccionadas.NodesConnector = Me.NodeConnector2
		Me.ctrListadoSeleccionadas.NodeStyle = Me.ctrElementStyleSeleccionadas
		Me.ctrListadoSeleccionadas.PathSeparator = ";"
		Me.ctrListadoSeleccionadas.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
		Me.ctrListadoSeleccionadas.Size = New System.Drawing.Size(259, 226)
		Me.ctrListadoSeleccionadas.Styles.Add(Me.ctrElementStyleSeleccionadas)
		Me.ctrListadoSeleccionadas.TabIndex = 1
		'
		'ctrColumnaSeleccionadas
		'
		Me.ctrColumnaSeleccionadas.Name = "ctrColumnaSeleccionadas"
		Me.ctrColumnaSeleccionadas.StretchToFill = True
		Me.ctrColumnaSeleccionadas.Text = "Column"
		Me.ctrColumnaSeleccionadas.Width.Absolute = 150
		'
		'NodeConnector2
		'
		Me.NodeConnector2.LineColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(135, Byte), Integer))
		'
		'ctrElementStyleSeleccionadas
		'
		Me.ctrElementStyleSeleccionadas.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrElementStyleSeleccionadas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrElementStyleSeleccionadas.Name = "ctrElementStyleSeleccionadas"
		Me.ctrElementStyleSeleccionadas.TextColor = System.Drawing.Color.Black
		'
		'ctrTítuloSeleccionadas
		'
		Me.ctrTítuloSeleccionadas.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrTítuloSeleccionadas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrTítuloSeleccionadas.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrTítuloSeleccionadas.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!)
		Me.ctrTítuloSeleccionadas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrTítuloSeleccionadas.Location = New System.Drawing.Point(5, 5)
		Me.ctrTítuloSeleccionadas.Name = "ctrTítuloSeleccionadas"
		Me.ctrTítuloSeleccionadas.PaddingBottom = 3
		Me.ctrTítuloSeleccionadas.Size = New System.Drawing.Size(259, 28)
		Me.ctrTítuloSeleccionadas.Symbol = Global.Microsoft.VisualBasic.ChrW(61483)
		Me.ctrTítuloSeleccionadas.SymbolSize = 15.0!
		Me.ctrTítuloSeleccionadas.TabIndex = 0
		Me.ctrTítuloSeleccionadas.Tag = ""
		Me.ctrTítuloSeleccionadas.Text = " Columnas seleccionadas"
		'
		'ctrPanelBotonesSeleccionadas
		'
		Me.ctrPanelBotonesSeleccionadas.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrPanelBotonesSeleccionadas.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrPanelBotonesSeleccionadas.Controls.Add(Me.ctrAbajoSeleccionada)
		Me.ctrPanelBotonesSeleccionadas.Controls.Add(Me.ctrArribaSeleccionada)
		Me.ctrPanelBotonesSeleccionadas.Controls.Add(Me.ctrEliminarSeleccionada)
		Me.ctrPanelBotonesSeleccionadas.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrPanelBotonesSeleccionadas.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ctrPanelBotonesSeleccionadas.Location = New System.Drawing.Point(5, 259)
		Me.ctrPanelBotonesSeleccionadas.Name = "ctrPanelBotonesSeleccionadas"
		Me.ctrPanelBotonesSeleccionadas.Size = New System.Drawing.Size(259, 28)
		Me.ctrPanelBotonesSeleccionadas.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelBotonesSeleccionadas.Style.BackColor1.Alpha = CType(0, Byte)
		Me.ctrPanelBotonesSeleccionadas.Style.BackColor1.Color = System.Drawing.Color.Transparent
		Me.ctrPanelBotonesSeleccionadas.Style.BackColor2.Alpha = CType(0, Byte)
		Me.ctrPanelBotonesSeleccionadas.Style.BackColor2.Color = System.Drawing.Color.Transparent
		Me.ctrPanelBotonesSeleccionadas.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrPanelBotonesSeleccionadas.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrPanelBotonesSeleccionadas.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
		Me.ctrPanelBotonesSeleccionadas.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.ctrPanelBotonesSeleccionadas.Style.GradientAngle = 90
		Me.ctrPanelBotonesSeleccionadas.TabIndex = 69
		'
		'ctrAbajoSeleccionada
		'
		Me.ctrAbajoSeleccionada.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrAbajoSeleccionada.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrAbajoSeleccionada.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.ctrAbajoSeleccionada.Enabled = False
		Me.ctrAbajoSeleccionada.Location = New System.Drawing.Point(203, 4)
		Me.ctrAbajoSeleccionada.Name = "ctrAbajoSeleccionada"
		Me.ctrAbajoSeleccionada.Size = New System.Drawing.Size(25, 25)
		Me.ctrAbajoSeleccionada.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrAbajoSeleccionada.Symbol = Global.Microsoft.VisualBasic.ChrW(61539)
		Me.ctrAbajoSeleccionada.SymbolSize = 13.0!
		Me.ctrAbajoSeleccionada.TabIndex = 2
		Me.ctrAbajoSeleccionada.Tooltip = "Mueve la columna seleccionada hacia abajo"
		'
		'ctrArribaSeleccionada
		'
		Me.ctrArribaSeleccionada.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrArribaSeleccionada.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrArribaSeleccionada.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.ctrArribaSeleccionada.Enabled = False
		Me.ctrArribaSeleccionada.Location = New System.Drawing.Point(234, 4)
		Me.ctrArribaSeleccionada.Name = "ctrArribaSeleccionada"
		Me.ctrArribaSeleccionada.Size = New System.Drawing.Size(25, 25)
		Me.ctrArribaSeleccionada.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrArribaSeleccionada.Symbol = Global.Microsoft.VisualBasic.ChrW(61538)
		Me.ctrArribaSeleccionada.SymbolSize = 13.0!
		Me.ctrArribaSeleccionada.TabIndex = 1
		Me.ctrArribaSeleccionada.Tooltip = "Mueve la columna seleccionada hacia arriba"
		'
		'ctrEliminarSeleccionada
		'
		Me.ctrEliminarSeleccionada.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrEliminarSeleccionada.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.ctrEliminarSeleccionada.Enabled = False
		Me.ctrEliminarSeleccionada.Location = New System.Drawing.Point(3, 4)
		Me.ctrEliminarSeleccionada.Name = "ctrEliminarSeleccionada"
		Me.ctrEliminarSeleccionada.Size = New System.Drawing.Size(25, 25)
		Me.ctrEliminarSeleccionada.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrEliminarSeleccionada.Symbol = Global.Microsoft.VisualBasic.ChrW(61460)
		Me.ctrEliminarSeleccionada.SymbolSize = 13.0!
		Me.ctrEliminarSeleccionada.TabIndex = 0
		Me.ctrEliminarSeleccionada.Tooltip = "Elimina la columna seleccionada."
		'
		'PanelEx2
		'
		Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
		Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
		Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Right
		Me.PanelEx2.Location = New System.Drawing.Point(524, 0)
		Me.PanelEx2.Name = "PanelEx2"
		Me.PanelEx2.Size = New System.Drawing.Size(5, 292)
		Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.White
		Me.PanelEx2.Style.BackColor2.Color = System.Drawing.Color.White
		Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
		Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.PanelEx2.Style.GradientAngle = 90
		Me.PanelEx2.TabIndex = 19
		'
		'PanelEx1
		'
		Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
		Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
		Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Left
		Me.PanelEx1.Location = New System.Drawing.Point(250, 0)
		Me.PanelEx1.Name = "PanelEx1"
		Me.PanelEx1.Size = New System.Drawing.Size(5, 292)
		Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
		Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.White
		Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
		Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.PanelEx1.Style.GradientAngle = 90
		Me.PanelEx1.TabIndex = 12
		'
		'ctrPanelDisponibles
		'
		Me.ctrPanelDisponibles.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrPanelDisponibles.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrPanelDisponibles.Controls.Add(Me.ctrListadoDisponibles)
		Me.ctrPanelDisponibles.Controls.Add(Me.ctrTítuloDisponibles)
		Me.ctrPanelDisponibles.Controls.Add(Me.ctrAyudaDisponibles)
		Me.ctrPanelDisponibles.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrPanelDisponibles.Dock = System.Windows.Forms.DockStyle.Left
		Me.ctrPanelDisponibles.Location = New System.Drawing.Point(0, 0)
		Me.ctrPanelDisponibles.Name = "ctrPanelDisponibles"
		Me.ctrPanelDisponibles.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrPanelDisponibles.Size = New System.Drawing.Size(250, 292)
		Me.ctrPanelDisponibles.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelDisponibles.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrPanelDisponibles.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrPanelDisponibles.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrPanelDisponibles.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrPanelDisponibles.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.ctrPanelDisponibles.Style.GradientAngle = 90
		Me.ctrPanelDisponibles.TabIndex = 0
		'
		'ctrAyudaDisponibles
		'
		'
		'
		'
		Me.ctrAyudaDisponibles.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ctrAyudaDisponibles.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrAyudaDisponibles.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ctrAyudaDisponibles.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ctrAyudaDisponibles.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ctrAyudaDisponibles.BackgroundStyle.BorderTopWidth = 1
		Me.ctrAyudaDisponibles.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrAyudaDisponibles.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ctrAyudaDisponibles.Font = New System.Drawing.Font("Segoe UI", 8.75!)
		Me.ctrAyudaDisponibles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrAyudaDisponibles.Location = New System.Drawing.Point(5, 248)
		Me.ctrAyudaDisponibles.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ctrAyudaDisponibles.Name = "ctrAyudaDisponibles"
		Me.ctrAyudaDisponibles.Size = New System.Drawing.Size(240, 39)
		Me.ctrAyudaDisponibles.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrAyudaDisponibles.TabIndex = 2
		Me.ctrAyudaDisponibles.Text = "Pulsa <b>doble click</b> sobre la columna que deseas agregar a la consulta."
		Me.ctrAyudaDisponibles.WordWrap = True
		'
		'ctrPanelPropiedades
		'
		Me.ctrPanelPropiedades.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrPanelPropiedades.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrPanelPropiedades.Controls.Add(Me.ctrTabControlPropiedades)
		Me.ctrPanelPropiedades.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrPanelPropiedades.Dock = System.Windows.Forms.DockStyle.Right
		Me.ctrPanelPropiedades.Location = New System.Drawing.Point(529, 0)
		Me.ctrPanelPropiedades.Name = "ctrPanelPropiedades"
		Me.ctrPanelPropiedades.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrPanelPropiedades.Size = New System.Drawing.Size(380, 292)
		Me.ctrPanelPropiedades.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelPropiedades.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrPanelPropiedades.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrPanelPropiedades.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrPanelPropiedades.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrPanelPropiedades.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.ctrPanelPropiedades.Style.GradientAngle = 90
		Me.ctrPanelPropiedades.TabIndex = 2
		'
		'ctrTabControlPropiedades
		'
		Me.ctrTabControlPropiedades.BackColor = System.Drawing.Color.Transparent
		Me.ctrTabControlPropiedades.CanReorderTabs = True
		Me.ctrTabControlPropiedades.ColorScheme.TabBackground = System.Drawing.Color.White
		Me.ctrTabControlPropiedades.ColorScheme.TabBackground2 = System.Drawing.Color.White
		Me.ctrTabControlPropiedades.ColorScheme.TabBorder = System.Drawing.Color.Gainsboro
		Me.ctrTabControlPropiedades.ColorScheme.TabItemSelectedBorder = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
		Me.ctrTabControlPropiedades.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
		Me.ctrTabControlPropiedades.Controls.Add(Me.ctrTabControlPanelGenerales)
		Me.ctrTabControlPropiedades.Controls.Add(Me.ctrTabControlPanelColumna)
		Me.ctrTabControlPropiedades.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrTabControlPropiedades.Location = New System.Drawing.Point(5, 5)
		Me.ctrTabControlPropiedades.Name = "ctrTabControlPropiedades"
		Me.ctrTabControlPropiedades.SelectedTabFont = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
		Me.ctrTabControlPropiedades.SelectedTabIndex = 0
		Me.ctrTabControlPropiedades.Size = New System.Drawing.Size(370, 282)
		Me.ctrTabControlPropiedades.Style = DevComponents.DotNetBar.eTabStripStyle.Metro
		Me.ctrTabControlPropiedades.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
		Me.ctrTabControlPropiedades.TabIndex = 67
		Me.ctrTabControlPropiedades.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
		Me.ctrTabControlPropiedades.Tabs.Add(Me.ctrTabItemGenerales)
		Me.ctrTabControlPropiedades.Tabs.Add(Me.ctrTabItemColumna)
		'
		'ctrTabControlPanelGenerales
		'
		Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrPropiedadesGenerales)
		Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrTítuloPropiedadesGenerales)
		Me.ctrTabControlPanelGenerales.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelGenerales.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrTabControlPanelGenerales.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelGenerales.Name = "ctrTabControlPanelGenerales"
		Me.ctrTabControlPanelGenerales.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrTabControlPanelGenerales.Size = New System.Drawing.Size(370, 253)
		Me.ctrTabControlPanelGenerales.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelGenerales.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelGenerales.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelGenerales.Style.BorderColor.Color = System.Drawing.Color.Transparent
		Me.ctrTabControlPanelGenerales.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelGenerales.Style.GradientAngle = -90
		Me.ctrTabControlPanelGenerales.TabIndex = 0
		Me.ctrTabControlPanelGenerales.TabItem = Me.ctrTabItemGenerales
		'
		'ctrPropiedadesGenerales
		'
		'
		'
		'
		Me.ctrPropiedadesGenerales.Appearance.SuccessHighlightColor = System.Drawing.Color.Gainsboro
		Me.ctrPropiedadesGenerales.BackColor = System.Drawing.SystemColors.Control
		Me.ctrPropiedadesGenerales.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrPropiedadesGenerales.GridLinesColor = System.Drawing.Color.WhiteSmoke
		Me.ctrPropiedadesGenerales.HelpType = DevComponents.DotNetBar.ePropertyGridHelpType.Panel
		Me.ctrPropiedadesGenerales.Location = New System.Drawing.Point(5, 33)
		Me.ctrPropiedadesGenerales.Name = "ctrPropiedadesGenerales"
		Me.ctrPropiedadesGenerales.PropertySort = DevComponents.DotNetBar.ePropertySort.Alphabetical
		Me.ctrPropiedadesGenerales.Size = New System.Drawing.Size(360, 215)
		'
		'
		'
		Me.ctrPropiedadesGenerales.SystemText.AlphabeticalToolbarTooltip = "Alfabético"
		Me.ctrPropiedadesGenerales.SystemText.CategorizeToolbarTooltip = "Por categorías"
		Me.ctrPropiedadesGenerales.SystemText.ErrorSettingPropertyValueTooltip = "Error en valor."
		Me.ctrPropiedadesGenerales.SystemText.SearchBoxWatermarkText = "Búsqueda rápida"
		Me.ctrPropiedadesGenerales.TabIndex = 69
		Me.ctrPropiedadesGenerales.ToolbarVisible = False
		'
		'ctrTítuloPropiedadesGenerales
		'
		Me.ctrTítuloPropiedadesGenerales.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrTítuloPropiedadesGenerales.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrTítuloPropiedadesGenerales.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrTítuloPropiedadesGenerales.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!)
		Me.ctrTítuloPropiedadesGenerales.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrTítuloPropiedadesGenerales.Location = New System.Drawing.Point(5, 5)
		Me.ctrTítuloPropiedadesGenerales.Name = "ctrTítuloPropiedadesGenerales"
		Me.ctrTítuloPropiedadesGenerales.PaddingBottom = 3
		Me.ctrTítuloPropiedadesGenerales.Size = New System.Drawing.Size(360, 28)
		Me.ctrTítuloPropiedadesGenerales.Symbol = Global.Microsoft.VisualBasic.ChrW(61450)
		Me.ctrTítuloPropiedadesGenerales.SymbolSize = 15.0!
		Me.ctrTítuloPropiedadesGenerales.TabIndex = 0
		Me.ctrTítuloPropiedadesGenerales.Tag = ""
		Me.ctrTítuloPropiedadesGenerales.Text = " Propiedades generales"
		'
		'ctrTabItemGenerales
		'
		Me.ctrTabItemGenerales.AttachedControl = Me.ctrTabControlPanelGenerales
		Me.ctrTabItemGenerales.Name = "ctrTabItemGenerales"
		Me.ctrTabItemGenerales.Text = "F2 Generales"
		'
		'ctrTabControlPanelColumna
		'
		Me.ctrTabControlPanelColumna.Controls.Add(Me.ctrPropiedadesColumna)
		Me.ctrTabControlPanelColumna.Controls.Add(Me.ctrTítuloPropiedadesColumna)
		Me.ctrTabControlPanelColumna.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelColumna.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrTabControlPanelColumna.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelColumna.Name = "ctrTabControlPanelColumna"
		Me.ctrTabControlPanelColumna.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrTabControlPanelColumna.Size = New System.Drawing.Size(370, 253)
		Me.ctrTabControlPanelColumna.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelColumna.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelColumna.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelColumna.Style.BorderColor.Color = System.Drawing.Color.Transparent
		Me.ctrTabControlPanelColumna.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelColumna.Style.GradientAngle = -90
		Me.ctrTabControlPanelColumna.TabIndex = 4
		Me.ctrTabControlPanelColumna.TabItem = Me.ctrTabItemColumna
		'
		'ctrPropiedadesColumna
		'
		'
		'
		'
		Me.ctrPropiedadesColumna.Appearance.SuccessHighlightColor = System.Drawing.Color.Gainsboro
		Me.ctrPropiedadesColumna.BackColor = System.Drawing.SystemColors.Control
		Me.ctrPropiedadesColumna.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrPropiedadesColumna.GridLinesColor = System.Drawing.Color.WhiteSmoke
		Me.ctrPropiedadesColumna.HelpType = DevComponents.DotNetBar.ePropertyGridHelpType.Panel
		Me.ctrPropiedadesColumna.Location = New System.Drawing.Point(5, 33)
		Me.ctrPropiedadesColumna.Name = "ctrPropiedadesColumna"
		Me.ctrPropiedadesColumna.PropertySort = DevComponents.DotNetBar.ePropertySort.Alphabetical
		Me.ctrPropiedadesColumna.Size = New System.Drawing.Size(360, 215)
		'
		'
		'
		Me.ctrPropiedadesColumna.SystemText.AlphabeticalToolbarTooltip = "Alfabético"
		Me.ctrPropiedadesColumna.SystemText.CategorizeToolbarTooltip = "Por categorías"
		Me.ctrPropiedadesColumna.SystemText.ErrorSettingPropertyValueTooltip = "Error en valor."
		Me.ctrPropiedadesColumna.SystemText.SearchBoxWatermarkText = "Búsqueda rápida"
		Me.ctrPropiedadesColumna.TabIndex = 68
		Me.ctrPropiedadesColumna.ToolbarVisible = False
		'
		'ctrTítuloPropiedadesColumna
		'
		Me.ctrTítuloPropiedadesColumna.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrTítuloPropiedadesColumna.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrTítuloPropiedadesColumna.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrTítuloPropiedadesColumna.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!)
		Me.ctrTítuloPropiedadesColumna.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrTítuloPropiedadesColumna.Location = New System.Drawing.Point(5, 5)
		Me.ctrTítuloPropiedadesColumna.Name = "ctrTítuloPropiedadesColumna"
		Me.ctrTítuloPropiedadesColumna.PaddingBottom = 3
		Me.ctrTítuloPropiedadesColumna.Size = New System.Drawing.Size(360, 28)
		Me.ctrTítuloPropiedadesColumna.Symbol = Global.Microsoft.VisualBasic.ChrW(61450)
		Me.ctrTítuloPropiedadesColumna.SymbolSize = 15.0!
		Me.ctrTítuloPropiedadesColumna.TabIndex = 67
		Me.ctrTítuloPropiedadesColumna.Tag = ""
		Me.ctrTítuloPropiedadesColumna.Text = " Propiedades de la columna"
		'
		'ctrTabItemColumna
		'
		Me.ctrTabItemColumna.AttachedControl = Me.ctrTabControlPanelColumna
		Me.ctrTabItemColumna.Name = "ctrTabItemColumna"
		Me.ctrTabItemColumna.Text = "F3 Columna"
		'
		'ctrPanelInferior
		'
		Me.ctrPanelInferior.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrPanelInferior.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.ctrPanelInferior.Controls.Add(Me.ctrConsultaGrid)
		Me.ctrPanelInferior.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrPanelInferior.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrPanelInferior.Location = New System.Drawing.Point(0, 297)
		Me.ctrPanelInferior.Name = "ctrPanelInferior"
		Me.ctrPanelInferior.Padding = New System.Windows.Forms.Padding(1)
		Me.ctrPanelInferior.Size = New System.Drawing.Size(909, 103)
		Me.ctrPanelInferior.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelInferior.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrPanelInferior.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrPanelInferior.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrPanelInferior.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrPanelInferior.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.ctrPanelInferior.Style.GradientAngle = 90
		Me.ctrPanelInferior.TabIndex = 16
		'
		'ctrConsultaGrid
		'
		Me.ctrConsultaGrid.BackColor = System.Drawing.Color.Transparent
		Me.ctrConsultaGrid.DataSource = Nothing
		Me.ctrConsultaGrid.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrConsultaGrid.Filtro = ""
		Me.ctrConsultaGrid.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrConsultaGrid.FrozenColumns = 0
		Me.ctrConsultaGrid.FrozenRows = 0
		Me.ctrConsultaGrid.Location = New System.Drawing.Point(1, 1)
		Me.ctrConsultaGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ctrConsultaGrid.Name = "ctrConsultaGrid"
		Me.ctrConsultaGrid.ShowTotales = True
		Me.ctrConsultaGrid.Size = New System.Drawing.Size(907, 101)
		Me.ctrConsultaGrid.SortColumn = ""
		Me.ctrConsultaGrid.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
		Me.ctrConsultaGrid.TabIndex = 1
		'
		'PanelEx3
		'
		Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
		Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
		Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
		Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanelEx3.Location = New System.Drawing.Point(0, 292)
		Me.PanelEx3.Name = "PanelEx3"
		Me.PanelEx3.Size = New System.Drawing.Size(909, 5)
		Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.PanelEx3.Style.BackColor1.Color = System.Drawing.Color.White
		Me.PanelEx3.Style.BackColor2.Color = System.Drawing.Color.White
		Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
		Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.PanelEx3.Style.GradientAngle = 90
		Me.PanelEx3.TabIndex = 26
		'
		'ConsultasGridEditor
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.ctrPanelInferior)
		Me.Controls.Add(Me.PanelEx3)
		Me.Controls.Add(Me.ctrPanelSuperior)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Name = "ConsultasGridEditor"
		Me.Size = New System.Drawing.Size(909, 400)
		CType(Me.ctrListadoDisponibles, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrPanelSuperior.ResumeLayout(False)
		Me.ctrPanelSeleccionadas.ResumeLayout(False)
		CType(Me.ctrListadoSeleccionadas, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrPanelBotonesSeleccionadas.ResumeLayout(False)
		Me.ctrPanelDisponibles.ResumeLayout(False)
		Me.ctrPanelPropiedades.ResumeLayout(False)
		CType(Me.ctrTabControlPropiedades, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrTabControlPropiedades.ResumeLayout(False)
		Me.ctrTabControlPanelGenerales.ResumeLayout(False)
		CType(Me.ctrPropiedadesGenerales, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrTabControlPanelColumna.ResumeLayout(False)
		CType(Me.ctrPropiedadesColumna, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrPanelInferior.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ctrTítuloDisponibles As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrListadoDisponibles As DevComponents.AdvTree.AdvTree
	Friend WithEvents ctrColumnaDisponibles As DevComponents.AdvTree.ColumnHeader
	Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
	Friend WithEvents ctrElementStyleDisponibles As DevComponents.DotNetBar.ElementStyle
	Friend WithEvents ctrPanelSuperior As DevComponents.DotNetBar.PanelEx
	Friend WithEvents ctrTítuloPropiedadesGenerales As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrConsultaGrid As ZenriTor.Core.Forms.Controles.ConsultasGrid
	Friend WithEvents ctrPanelDisponibles As DevComponents.DotNetBar.PanelEx
	Friend WithEvents ctrPanelSeleccionadas As DevComponents.DotNetBar.PanelEx
	Friend WithEvents ctrListadoSeleccionadas As DevComponents.AdvTree.AdvTree
	Friend WithEvents ctrColumnaSeleccionadas As DevComponents.AdvTree.ColumnHeader
	Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
	Friend WithEvents ctrElementStyleSeleccionadas As DevComponents.DotNetBar.ElementStyle
	Friend WithEvents ctrTítuloSeleccionadas As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrPanelPropiedades As DevComponents.DotNetBar.PanelEx
	Friend WithEvents ctrPanelBotonesSeleccionadas As DevComponents.DotNetBar.PanelEx
	Friend WithEvents ctrEliminarSeleccionada As DevComponents.DotNetBar.ButtonX
	Friend WithEvents ctrAbajoSeleccionada As DevComponents.DotNetBar.ButtonX
	Friend WithEvents ctrArribaSeleccionada As DevComponents.DotNetBar.ButtonX
	Friend WithEvents ctrTabControlPropiedades As DevComponents.DotNetBar.TabControl
	Friend WithEvents ctrTabControlPanelGenerales As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemGenerales As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrTabControlPanelColumna As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemColumna As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTítuloPropiedadesColumna As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPropiedadesColumna As DevComponents.DotNetBar.AdvPropertyGrid
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrPanelInferior As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrPropiedadesGenerales As DevComponents.DotNetBar.AdvPropertyGrid
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrAyudaDisponibles As DevComponents.DotNetBar.LabelX
End Class
End Namespace
