Namespace Formularios.Generales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GruposUsuarios
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GruposUsuarios))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrPanelInformación = New DevComponents.DotNetBar.PanelEx()
        Me.ctrInformación = New DevComponents.DotNetBar.LabelX()
        Me.ctrAccionesEspeciales = New DevComponents.AdvTree.AdvTree()
        Me.ctrColumnaAcciónEspecial = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector3 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle3 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrParámetros = New DevComponents.AdvTree.AdvTree()
        Me.ctrColumnaAcción = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaAddNew = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaEdit = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaDelete = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBarraMenúContextual = New DevComponents.DotNetBar.Bar()
        Me.ctrMenúContextualParámetros = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrMenúContextualParámetrosTodasLista = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrMenúContextualParámetrosNingunaLista = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrMenúContextualParámetrosTodasNodo = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrMenúContextualParámetrosNingunaNodo = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrMenúContextualAcciones = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrMenúContextualAccionesTodasLista = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrMenúContextualAccionesNingunaLista = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrCódigo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.ctrPanelInformación.SuspendLayout()
        CType(Me.ctrAccionesEspeciales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrParámetros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrBarraMenúContextual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.EstiloName"))
        Me.ctrToolBar.Size = New System.Drawing.Size(844, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.EstiloName"))
        Me.ctrToolItemDescription.Text = My.Resources.Títulos.FormatoCatálogoFormularioTítulo
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.EstiloName"))
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.EstiloName"))
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.EstiloName"))
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.EstiloName"))
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.EstiloName"))
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.EstiloName"))
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.EstiloName"))
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrToolItemEspeciales
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, resources.GetString("ctrToolItemEspeciales.EstiloName"))
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.EstiloName"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 638)
        Me.ctrStatusBar.Size = New System.Drawing.Size(844, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.EstiloName"))
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.EstiloName"))
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.EstiloName"))
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.EstiloName"))
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.EstiloName"))
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.EstiloName"))
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.EstiloName"))
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.EstiloName"))
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.EstiloName"))
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.EstiloName"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(844, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.EstiloName"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(844, 499)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(404, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.EstiloName"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.EstiloName"))
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.Títulos.FormatoCatálogoFormularioBúsquedaTítulo
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.EstiloName"))
        Me.ctrInformationItemDescripción.Image = My.Resources.Buscar_20_20
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.EstiloName"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 595)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(844, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.EstiloName"))
        Me.ctrCancelar.Location = New System.Drawing.Point(747, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.EstiloName"))
        Me.ctrGuardar.Location = New System.Drawing.Point(646, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Guardar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelInformación)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAccionesEspeciales)
        Me.ctrShadowPanel.Controls.Add(Me.ctrParámetros)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrBarraMenúContextual)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX8)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX14)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Gradientes
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.EstiloName"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(834, 489)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrPanelInformación
        '
        Me.ctrPanelInformación.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPanelInformación.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelInformación.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelInformación.Controls.Add(Me.ctrInformación)
        Me.ctrPanelInformación.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelInformación, resources.GetString("ctrPanelInformación.EstiloName"))
        Me.ctrPanelInformación.Location = New System.Drawing.Point(462, 379)
        Me.ctrPanelInformación.Name = "ctrPanelInformación"
        Me.ctrPanelInformación.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelInformación.Size = New System.Drawing.Size(337, 81)
        Me.ctrPanelInformación.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelInformación.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelInformación.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelInformación.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelInformación.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelInformación.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelInformación.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelInformación.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelInformación.Style.GradientAngle = 90
        Me.ctrPanelInformación.TabIndex = 51
        '
        'ctrInformación
        '
        Me.ctrInformación.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrInformación.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInformación.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformación, resources.GetString("ctrInformación.EstiloName"))
        Me.ctrInformación.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrInformación.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInformación.Location = New System.Drawing.Point(5, 5)
        Me.ctrInformación.Name = "ctrInformación"
        Me.ctrInformación.Size = New System.Drawing.Size(327, 71)
        Me.ctrInformación.TabIndex = 2
        Me.ctrInformación.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrInformación.WordWrap = True
        '
        'ctrAccionesEspeciales
        '
        Me.ctrAccionesEspeciales.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrAccionesEspeciales.AllowExternalDrop = False
        Me.ctrAccionesEspeciales.AllowUserToResizeColumns = False
        Me.ctrAccionesEspeciales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAccionesEspeciales.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrAccionesEspeciales.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.Tile
        Me.ctrAccionesEspeciales.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrAccionesEspeciales.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAccionesEspeciales.CellEdit = True
        Me.ctrAccionesEspeciales.Columns.Add(Me.ctrColumnaAcciónEspecial)
        Me.ctrAccionesEspeciales.DragDropEnabled = False
        Me.ctrAccionesEspeciales.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAccionesEspeciales, resources.GetString("ctrAccionesEspeciales.EstiloName"))
        Me.ctrAccionesEspeciales.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrAccionesEspeciales.ExpandWidth = 0
        Me.ctrAccionesEspeciales.ForeColor = System.Drawing.Color.Black
        Me.ctrAccionesEspeciales.GridRowLines = True
        Me.ctrAccionesEspeciales.HScrollBarVisible = False
        Me.ctrAccionesEspeciales.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrAccionesEspeciales.Location = New System.Drawing.Point(462, 175)
        Me.ctrAccionesEspeciales.Name = "ctrAccionesEspeciales"
        Me.ctrAccionesEspeciales.NodesConnector = Me.NodeConnector3
        Me.ctrAccionesEspeciales.NodeStyle = Me.ElementStyle3
        Me.ctrAccionesEspeciales.PathSeparator = ";"
        Me.ctrAccionesEspeciales.Size = New System.Drawing.Size(337, 198)
        Me.ctrAccionesEspeciales.Styles.Add(Me.ElementStyle3)
        Me.ctrAccionesEspeciales.TabIndex = 15
        '
        'ctrColumnaAcciónEspecial
        '
        Me.ctrColumnaAcciónEspecial.DoubleClickAutoSize = False
        Me.ctrColumnaAcciónEspecial.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaAcciónEspecial, Nothing)
        Me.ctrColumnaAcciónEspecial.Name = "ctrColumnaAcciónEspecial"
        Me.ctrColumnaAcciónEspecial.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
        Me.ctrColumnaAcciónEspecial.StretchToFill = True
        Me.ctrColumnaAcciónEspecial.Text = "Opción"
        Me.ctrColumnaAcciónEspecial.Width.Absolute = 300
        '
        'NodeConnector3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector3, Nothing)
        Me.NodeConnector3.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle3
        '
        Me.ElementStyle3.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle3.Name = "ElementStyle3"
        Me.ElementStyle3.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrParámetros
        '
        Me.ctrParámetros.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrParámetros.AllowExternalDrop = False
        Me.ctrParámetros.AllowUserToResizeColumns = False
        Me.ctrParámetros.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrParámetros.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrParámetros.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.Tile
        Me.ctrParámetros.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrParámetros.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrParámetros.CellEdit = True
        Me.ctrParámetros.Columns.Add(Me.ctrColumnaAcción)
        Me.ctrParámetros.Columns.Add(Me.ctrColumnaAddNew)
        Me.ctrParámetros.Columns.Add(Me.ctrColumnaEdit)
        Me.ctrParámetros.Columns.Add(Me.ctrColumnaDelete)
        Me.ctrParámetros.DragDropEnabled = False
        Me.ctrParámetros.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrParámetros, resources.GetString("ctrParámetros.EstiloName"))
        Me.ctrParámetros.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrParámetros.ExpandWidth = 0
        Me.ctrParámetros.ForeColor = System.Drawing.Color.Black
        Me.ctrParámetros.GridRowLines = True
        Me.ctrParámetros.HScrollBarVisible = False
        Me.ctrParámetros.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrParámetros.Location = New System.Drawing.Point(40, 175)
        Me.ctrParámetros.Name = "ctrParámetros"
        Me.ctrParámetros.NodesConnector = Me.NodeConnector2
        Me.ctrParámetros.NodeStyle = Me.ElementStyle2
        Me.ctrParámetros.PathSeparator = ";"
        Me.ctrParámetros.Size = New System.Drawing.Size(416, 285)
        Me.ctrParámetros.Styles.Add(Me.ElementStyle2)
        Me.ctrParámetros.TabIndex = 14
        '
        'ctrColumnaAcción
        '
        Me.ctrColumnaAcción.DoubleClickAutoSize = False
        Me.ctrColumnaAcción.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaAcción, Nothing)
        Me.ctrColumnaAcción.Name = "ctrColumnaAcción"
        Me.ctrColumnaAcción.SortingEnabled = False
        Me.ctrColumnaAcción.StretchToFill = True
        Me.ctrColumnaAcción.Text = "Opción"
        Me.ctrColumnaAcción.Width.Absolute = 40
        '
        'ctrColumnaAddNew
        '
        Me.ctrColumnaAddNew.DoubleClickAutoSize = False
        Me.ctrColumnaAddNew.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaAddNew, Nothing)
        Me.ctrColumnaAddNew.Image = My.Resources.Agregar_16_16
        Me.ctrColumnaAddNew.Name = "ctrColumnaAddNew"
        Me.ctrColumnaAddNew.SortingEnabled = False
        Me.ctrColumnaAddNew.Tooltip = "Permitir agregar nuevos registros"
        Me.ctrColumnaAddNew.Width.Absolute = 16
        '
        'ctrColumnaEdit
        '
        Me.ctrColumnaEdit.DoubleClickAutoSize = False
        Me.ctrColumnaEdit.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaEdit, Nothing)
        Me.ctrColumnaEdit.Image = My.Resources.Editar_16_16
        Me.ctrColumnaEdit.Name = "ctrColumnaEdit"
        Me.ctrColumnaEdit.SortingEnabled = False
        Me.ctrColumnaEdit.Tooltip = "Permitir modificar los registros existentes"
        Me.ctrColumnaEdit.Width.Absolute = 16
        '
        'ctrColumnaDelete
        '
        Me.ctrColumnaDelete.DoubleClickAutoSize = False
        Me.ctrColumnaDelete.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaDelete, Nothing)
        Me.ctrColumnaDelete.Image = My.Resources.Borrar_16_16
        Me.ctrColumnaDelete.Name = "ctrColumnaDelete"
        Me.ctrColumnaDelete.SortingEnabled = False
        Me.ctrColumnaDelete.Tooltip = "Permitir eliminar registros de forma permanente"
        Me.ctrColumnaDelete.Width.Absolute = 16
        '
        'NodeConnector2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector2, Nothing)
        Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.EstiloName"))
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(40, 131)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(546, 42)
        Me.LabelX1.Symbol = ""
        Me.LabelX1.SymbolSize = 21.0!
        Me.LabelX1.TabIndex = 13
        Me.LabelX1.Text = "Permisos:"
        Me.LabelX1.WordWrap = True
        '
        'ctrBarraMenúContextual
        '
        Me.ctrBarraMenúContextual.AntiAlias = True
        Me.ctrBarraMenúContextual.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBarraMenúContextual, Nothing)
        Me.ctrBarraMenúContextual.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBarraMenúContextual.IsMaximized = False
        Me.ctrBarraMenúContextual.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrMenúContextualParámetros, Me.ctrMenúContextualAcciones})
        Me.ctrBarraMenúContextual.Location = New System.Drawing.Point(151, 21)
        Me.ctrBarraMenúContextual.Name = "ctrBarraMenúContextual"
        Me.ctrBarraMenúContextual.Size = New System.Drawing.Size(242, 27)
        Me.ctrBarraMenúContextual.Stretch = True
        Me.ctrBarraMenúContextual.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBarraMenúContextual.TabIndex = 46
        Me.ctrBarraMenúContextual.TabStop = False
        Me.ctrBarraMenúContextual.Visible = False
        '
        'ctrMenúContextualParámetros
        '
        Me.ctrMenúContextualParámetros.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextualParámetros, My.Resources.Estilos.Menú)
        Me.ctrMenúContextualParámetros.Name = "ctrMenúContextualParámetros"
        Me.ctrMenúContextualParámetros.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrMenúContextualParámetrosTodasLista, Me.ctrMenúContextualParámetrosNingunaLista, Me.ctrMenúContextualParámetrosTodasNodo, Me.ctrMenúContextualParámetrosNingunaNodo})
        Me.ctrMenúContextualParámetros.Text = "Colección:"
        '
        'ctrMenúContextualParámetrosTodasLista
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextualParámetrosTodasLista, My.Resources.Estilos.Menú)
        Me.ctrMenúContextualParámetrosTodasLista.Name = "ctrMenúContextualParámetrosTodasLista"
        Me.ctrMenúContextualParámetrosTodasLista.Symbol = ""
        Me.ctrMenúContextualParámetrosTodasLista.SymbolSize = 12.0!
        Me.ctrMenúContextualParámetrosTodasLista.Text = "Todas las opciones"
        '
        'ctrMenúContextualParámetrosNingunaLista
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextualParámetrosNingunaLista, My.Resources.Estilos.Menú)
        Me.ctrMenúContextualParámetrosNingunaLista.Name = "ctrMenúContextualParámetrosNingunaLista"
        Me.ctrMenúContextualParámetrosNingunaLista.Symbol = ""
        Me.ctrMenúContextualParámetrosNingunaLista.SymbolSize = 12.0!
        Me.ctrMenúContextualParámetrosNingunaLista.Text = "Ninguna opción"
        '
        'ctrMenúContextualParámetrosTodasNodo
        '
        Me.ctrMenúContextualParámetrosTodasNodo.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextualParámetrosTodasNodo, My.Resources.Estilos.Menú)
        Me.ctrMenúContextualParámetrosTodasNodo.Name = "ctrMenúContextualParámetrosTodasNodo"
        Me.ctrMenúContextualParámetrosTodasNodo.Symbol = ""
        Me.ctrMenúContextualParámetrosTodasNodo.SymbolSize = 12.0!
        Me.ctrMenúContextualParámetrosTodasNodo.Text = "Todas las opciones de este menú"
        '
        'ctrMenúContextualParámetrosNingunaNodo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextualParámetrosNingunaNodo, My.Resources.Estilos.Menú)
        Me.ctrMenúContextualParámetrosNingunaNodo.Name = "ctrMenúContextualParámetrosNingunaNodo"
        Me.ctrMenúContextualParámetrosNingunaNodo.Symbol = ""
        Me.ctrMenúContextualParámetrosNingunaNodo.SymbolSize = 12.0!
        Me.ctrMenúContextualParámetrosNingunaNodo.Text = "Ninguna opción de este menú"
        '
        'ctrMenúContextualAcciones
        '
        Me.ctrMenúContextualAcciones.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextualAcciones, My.Resources.Estilos.Menú)
        Me.ctrMenúContextualAcciones.Name = "ctrMenúContextualAcciones"
        Me.ctrMenúContextualAcciones.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrMenúContextualAccionesTodasLista, Me.ctrMenúContextualAccionesNingunaLista})
        Me.ctrMenúContextualAcciones.Text = "Colección:"
        '
        'ctrMenúContextualAccionesTodasLista
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextualAccionesTodasLista, My.Resources.Estilos.Menú)
        Me.ctrMenúContextualAccionesTodasLista.Name = "ctrMenúContextualAccionesTodasLista"
        Me.ctrMenúContextualAccionesTodasLista.Symbol = ""
        Me.ctrMenúContextualAccionesTodasLista.SymbolSize = 12.0!
        Me.ctrMenúContextualAccionesTodasLista.Text = "Todas las opciones"
        '
        'ctrMenúContextualAccionesNingunaLista
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextualAccionesNingunaLista, My.Resources.Estilos.Menú)
        Me.ctrMenúContextualAccionesNingunaLista.Name = "ctrMenúContextualAccionesNingunaLista"
        Me.ctrMenúContextualAccionesNingunaLista.Symbol = ""
        Me.ctrMenúContextualAccionesNingunaLista.SymbolSize = 12.0!
        Me.ctrMenúContextualAccionesNingunaLista.Text = "Ninguna opción"
        '
        'ctrCódigo
        '
        Me.ctrCódigo.Activo = True
        Me.ctrCódigo.AutoSelectAll = True
        Me.ctrCódigo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrCódigo.Border.Class = "TextBoxBorder"
        Me.ctrCódigo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrCódigo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrCódigo.ButtonCustom.Visible = True
        Me.ctrCódigo.CanBeEmpty = False
        Me.ctrCódigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCódigo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigo, resources.GetString("ctrCódigo.EstiloName"))
        Me.ctrCódigo.FocusHighlightEnabled = True
        Me.ctrCódigo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCódigo.ForeColor = System.Drawing.Color.Black
        Me.ctrCódigo.HelpId = "GENGPOUSU"
        Me.ctrCódigo.Location = New System.Drawing.Point(182, 45)
        Me.ctrCódigo.MaxLength = 10
        Me.ctrCódigo.Name = "ctrCódigo"
        Me.ctrCódigo.PreventEnterBeep = True
        Me.ctrCódigo.RegistroSeleccionado = Nothing
        Me.ctrCódigo.Size = New System.Drawing.Size(120, 25)
        Me.ctrCódigo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrCódigo.SuperToolTipControl = Nothing
        Me.ctrCódigo.SuperToolTipField = ""
        Me.ctrCódigo.SuperToolTipHeader = "Grupo de usuarios"
        Me.ctrCódigo.TabIndex = 2
        Me.ctrCódigo.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCódigo.WatermarkText = "Ej. Administradores"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.EstiloName"))
        Me.LabelX3.Font = New System.Drawing.Font("Segui", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(22, 21)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(163, 18)
        Me.LabelX3.Symbol = ""
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Tag = ""
        Me.LabelX3.Text = "&Código de grupo de usuarios*:"
        '
        'ctrNombre
        '
        Me.ctrNombre.AutoSelectAll = True
        Me.ctrNombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNombre.Border.Class = "TextBoxBorder"
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, resources.GetString("ctrNombre.EstiloName"))
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombre.Location = New System.Drawing.Point(182, 76)
        Me.ctrNombre.MaxLength = 100
        Me.ctrNombre.Name = "ctrNombre"
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.Size = New System.Drawing.Size(280, 25)
        Me.ctrNombre.TabIndex = 4
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = "Nombre del grupo de usuarios"
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.EstiloName"))
        Me.LabelX7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(40, 76)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(130, 18)
        Me.LabelX7.TabIndex = 3
        Me.LabelX7.Text = "&Nombre*:"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, resources.GetString("LabelX8.EstiloName"))
        Me.LabelX8.Font = New System.Drawing.Font("Segui", 9.75!)
        Me.LabelX8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX8.Location = New System.Drawing.Point(22, 107)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(163, 18)
        Me.LabelX8.Symbol = ""
        Me.LabelX8.SymbolSize = 15.0!
        Me.LabelX8.TabIndex = 12
        Me.LabelX8.Tag = ""
        Me.LabelX8.Text = "Menú de Parámetros*:"
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX14, resources.GetString("LabelX14.EstiloName"))
        Me.LabelX14.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX14.Location = New System.Drawing.Point(40, 45)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(130, 18)
        Me.LabelX14.TabIndex = 1
        Me.LabelX14.Text = "Código*:"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'GruposUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(844, 663)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GruposUsuarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ctrPanelInformación.ResumeLayout(False)
        CType(Me.ctrAccionesEspeciales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrParámetros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrBarraMenúContextual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCódigo As Core.Forms.Controles.SearchTextBoxX
    Private WithEvents ctrBarraMenúContextual As DevComponents.DotNetBar.Bar
    Private WithEvents ctrMenúContextualParámetros As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualParámetrosTodasLista As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualParámetrosNingunaLista As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualParámetrosTodasNodo As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualParámetrosNingunaNodo As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrParámetros As DevComponents.AdvTree.AdvTree
    Private WithEvents ctrColumnaAcción As DevComponents.AdvTree.ColumnHeader
    Private WithEvents ctrColumnaAddNew As DevComponents.AdvTree.ColumnHeader
    Private WithEvents ctrColumnaEdit As DevComponents.AdvTree.ColumnHeader
    Private WithEvents ctrColumnaDelete As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrAccionesEspeciales As DevComponents.AdvTree.AdvTree
    Private WithEvents ctrColumnaAcciónEspecial As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector3 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle3 As DevComponents.DotNetBar.ElementStyle
    Private WithEvents ctrMenúContextualAcciones As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualAccionesTodasLista As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualAccionesNingunaLista As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrPanelInformación As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrInformación As DevComponents.DotNetBar.LabelX
End Class
End Namespace
