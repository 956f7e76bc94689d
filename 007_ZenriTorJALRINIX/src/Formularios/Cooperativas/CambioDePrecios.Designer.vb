Namespace Formularios.Cooperativas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CambioDePrecios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CambioDePrecios))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
        Me.ctrAtrás = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSiguiente = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelProgreso4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrImportarMensaje = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemProgreso4 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrIntroducción = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemProgreso1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrListadoPrecios = New DevComponents.AdvTree.AdvTree()
        Me.ctrColumnaPrecioCódigo = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaPrecioNombre = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaPrecioActual = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaPrecioNuevo = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrResultado = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemProgreso3 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrListadoCostos = New DevComponents.AdvTree.AdvTree()
        Me.ctrColumnaCostoCódigo = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaCostoNombre = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaCostoCosto = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaCostoNuevo = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrGenerarCSV = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemProgreso2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrProgreso = New DevComponents.DotNetBar.ProgressSteps()
        Me.ctrProgreso1 = New DevComponents.DotNetBar.StepItem()
        Me.ctrProgreso2 = New DevComponents.DotNetBar.StepItem()
        Me.ctrProgreso3 = New DevComponents.DotNetBar.StepItem()
        Me.ctrProgreso4 = New DevComponents.DotNetBar.StepItem()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControl.SuspendLayout()
        Me.ctrTabControlPanelProgreso4.SuspendLayout()
        Me.ctrTabControlPanelProgreso1.SuspendLayout()
        Me.ctrTabControlPanelProgreso3.SuspendLayout()
        CType(Me.ctrListadoPrecios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControlPanelProgreso2.SuspendLayout()
        CType(Me.ctrListadoCostos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = resources.GetString("ctrToolItemDescription.Text")
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.Estilo"))
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.Estilo"))
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.Estilo"))
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.Estilo"))
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.Estilo"))
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.Estilo"))
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.Estilo"))
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 562)
        Me.ctrStatusBar.Size = New System.Drawing.Size(727, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.Estilo"))
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.Estilo"))
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.Estilo"))
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.Estilo"))
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.Estilo"))
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.Estilo"))
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.Estilo"))
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.Estilo"))
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.Estilo"))
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.Estilo"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(727, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(727, 479)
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
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = "57522"
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Cambio de precios"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Negocio
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrAyuda)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAtrás)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrSiguiente)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 519)
        Me.ctrButtonsBar.Name = "PanelEx1"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(727, 43)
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
        'ctrAyuda
        '
        Me.ctrAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, resources.GetString("ctrAyuda.Estilo"))
        Me.ctrAyuda.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAyuda.Location = New System.Drawing.Point(5, 4)
        Me.ctrAyuda.Name = "ctrAyuda"
        Me.ctrAyuda.Size = New System.Drawing.Size(258, 36)
        Me.ctrAyuda.Symbol = "57348"
        Me.ctrAyuda.SymbolSize = 13.0!
        Me.ctrAyuda.TabIndex = 6
        Me.ctrAyuda.Text = "Instrucciones"
        Me.ctrAyuda.Visible = False
        '
        'ctrAtrás
        '
        Me.ctrAtrás.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAtrás.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAtrás.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrAtrás.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAtrás, resources.GetString("ctrAtrás.Estilo"))
        Me.ctrAtrás.Location = New System.Drawing.Point(408, 11)
        Me.ctrAtrás.Name = "ctrAtrás"
        Me.ctrAtrás.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.ctrAtrás.Size = New System.Drawing.Size(95, 23)
        Me.ctrAtrás.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAtrás.Symbol = "57348"
        Me.ctrAtrás.SymbolSize = 10.0!
        Me.ctrAtrás.TabIndex = 0
        Me.ctrAtrás.Text = "Detener"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(630, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = "57422"
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Cancelar"
        '
        'ctrSiguiente
        '
        Me.ctrSiguiente.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSiguiente.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSiguiente, resources.GetString("ctrSiguiente.Estilo"))
        Me.ctrSiguiente.Location = New System.Drawing.Point(509, 11)
        Me.ctrSiguiente.Name = "ctrSiguiente"
        Me.ctrSiguiente.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrSiguiente.Size = New System.Drawing.Size(115, 23)
        Me.ctrSiguiente.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSiguiente.Symbol = "57436"
        Me.ctrSiguiente.SymbolSize = 10.0!
        Me.ctrSiguiente.TabIndex = 1
        Me.ctrSiguiente.Text = "Continuar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
        Me.ctrShadowPanel.Controls.Add(Me.ctrProgreso)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(717, 469)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrTabControl
        '
        Me.ctrTabControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrTabControl.CanReorderTabs = False
        Me.ctrTabControl.ColorScheme.TabBackground = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBackground2 = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
        Me.ctrTabControl.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
        Me.ctrTabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso1)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso4)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso3)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso2)
        Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, resources.GetString("ctrTabControl.Estilo"))
        Me.ctrTabControl.Location = New System.Drawing.Point(15, 55)
        Me.ctrTabControl.Name = "ctrTabControl"
        Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Century Gothic", 9.75!)
        Me.ctrTabControl.SelectedTabIndex = 0
        Me.ctrTabControl.Size = New System.Drawing.Size(687, 399)
        Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Dock
        Me.ctrTabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
        Me.ctrTabControl.TabIndex = 2
        Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso1)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso2)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso3)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso4)
        Me.ctrTabControl.TabStop = False
        Me.ctrTabControl.TabsVisible = False
        '
        'ctrTabControlPanelProgreso4
        '
        Me.ctrTabControlPanelProgreso4.Controls.Add(Me.LabelX1)
        Me.ctrTabControlPanelProgreso4.Controls.Add(Me.ctrImportarMensaje)
        Me.ctrTabControlPanelProgreso4.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso4, Nothing)
        Me.ctrTabControlPanelProgreso4.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso4.Name = "ctrTabControlPanelProgreso4"
        Me.ctrTabControlPanelProgreso4.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso4.Size = New System.Drawing.Size(687, 370)
        Me.ctrTabControlPanelProgreso4.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso4.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso4.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso4.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso4.TabIndex = 18
        Me.ctrTabControlPanelProgreso4.TabItem = Me.ctrTabItemProgreso4
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Font = New System.Drawing.Font("Century Gothic", 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(10, 10)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(667, 30)
        Me.LabelX1.TabIndex = 6
        Me.LabelX1.Text = "Se generará un archivo CSV en el cuál podrá cambiar los precios de la lista de pr" &
    "ecios"
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrImportarMensaje
        '
        Me.ctrImportarMensaje.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrImportarMensaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrImportarMensaje.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImportarMensaje, resources.GetString("ctrImportarMensaje.Estilo"))
        Me.ctrImportarMensaje.Font = New System.Drawing.Font("Century Gothic", 9.75!)
        Me.ctrImportarMensaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrImportarMensaje.Location = New System.Drawing.Point(10, 330)
        Me.ctrImportarMensaje.Name = "ctrImportarMensaje"
        Me.ctrImportarMensaje.Size = New System.Drawing.Size(667, 30)
        Me.ctrImportarMensaje.TabIndex = 5
        Me.ctrImportarMensaje.Text = "Se ha generado un archivo en el directorio de trabajo. Espere a que termine el pr" &
    "oceso de encolamiento..."
        '
        'ctrTabItemProgreso4
        '
        Me.ctrTabItemProgreso4.AttachedControl = Me.ctrTabControlPanelProgreso4
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso4, Nothing)
        Me.ctrTabItemProgreso4.Name = "ctrTabItemProgreso4"
        Me.ctrTabItemProgreso4.Text = "Progreso 4"
        '
        'ctrTabControlPanelProgreso1
        '
        Me.ctrTabControlPanelProgreso1.Controls.Add(Me.ctrIntroducción)
        Me.ctrTabControlPanelProgreso1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso1, Nothing)
        Me.ctrTabControlPanelProgreso1.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso1.Name = "ctrTabControlPanelProgreso1"
        Me.ctrTabControlPanelProgreso1.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso1.Size = New System.Drawing.Size(687, 370)
        Me.ctrTabControlPanelProgreso1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso1.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso1.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso1.TabIndex = 0
        Me.ctrTabControlPanelProgreso1.TabItem = Me.ctrTabItemProgreso1
        '
        'ctrIntroducción
        '
        Me.ctrIntroducción.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrIntroducción.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrIntroducción.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIntroducción, resources.GetString("ctrIntroducción.Estilo"))
        Me.ctrIntroducción.Font = New System.Drawing.Font("Century Gothic", 9.75!)
        Me.ctrIntroducción.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrIntroducción.Location = New System.Drawing.Point(10, 10)
        Me.ctrIntroducción.Name = "ctrIntroducción"
        Me.ctrIntroducción.Size = New System.Drawing.Size(667, 350)
        Me.ctrIntroducción.TabIndex = 1
        Me.ctrIntroducción.Text = resources.GetString("ctrIntroducción.Text")
        Me.ctrIntroducción.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrTabItemProgreso1
        '
        Me.ctrTabItemProgreso1.AttachedControl = Me.ctrTabControlPanelProgreso1
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso1, Nothing)
        Me.ctrTabItemProgreso1.Name = "ctrTabItemProgreso1"
        Me.ctrTabItemProgreso1.Text = "Progreso 1"
        '
        'ctrTabControlPanelProgreso3
        '
        Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrListadoPrecios)
        Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrResultado)
        Me.ctrTabControlPanelProgreso3.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso3, Nothing)
        Me.ctrTabControlPanelProgreso3.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso3.Name = "ctrTabControlPanelProgreso3"
        Me.ctrTabControlPanelProgreso3.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso3.Size = New System.Drawing.Size(687, 370)
        Me.ctrTabControlPanelProgreso3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso3.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso3.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso3.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso3.TabIndex = 8
        Me.ctrTabControlPanelProgreso3.TabItem = Me.ctrTabItemProgreso3
        '
        'ctrListadoPrecios
        '
        Me.ctrListadoPrecios.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListadoPrecios.AllowDrop = False
        Me.ctrListadoPrecios.AllowExternalDrop = False
        Me.ctrListadoPrecios.AllowUserToResizeColumns = False
        Me.ctrListadoPrecios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListadoPrecios.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrListadoPrecios.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ctrListadoPrecios.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.ctrListadoPrecios.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrListadoPrecios.BackgroundStyle.BorderBottomWidth = 1
        Me.ctrListadoPrecios.BackgroundStyle.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.ctrListadoPrecios.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrListadoPrecios.BackgroundStyle.BorderLeftWidth = 1
        Me.ctrListadoPrecios.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrListadoPrecios.BackgroundStyle.BorderRightWidth = 1
        Me.ctrListadoPrecios.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrListadoPrecios.BackgroundStyle.BorderTopWidth = 1
        Me.ctrListadoPrecios.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrListadoPrecios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListadoPrecios.CellEdit = True
        Me.ctrListadoPrecios.Columns.Add(Me.ctrColumnaPrecioCódigo)
        Me.ctrListadoPrecios.Columns.Add(Me.ctrColumnaPrecioNombre)
        Me.ctrListadoPrecios.Columns.Add(Me.ctrColumnaPrecioActual)
        Me.ctrListadoPrecios.Columns.Add(Me.ctrColumnaPrecioNuevo)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListadoPrecios, resources.GetString("ctrListadoPrecios.Estilo"))
        Me.ctrListadoPrecios.ExpandWidth = 0
        Me.ctrListadoPrecios.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrListadoPrecios.Location = New System.Drawing.Point(10, 72)
        Me.ctrListadoPrecios.Name = "ctrListadoPrecios"
        Me.ctrListadoPrecios.NodesConnector = Me.NodeConnector2
        Me.ctrListadoPrecios.NodeStyle = Me.ElementStyle2
        Me.ctrListadoPrecios.PathSeparator = ";"
        Me.ctrListadoPrecios.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.ctrListadoPrecios.Size = New System.Drawing.Size(664, 285)
        Me.ctrListadoPrecios.Styles.Add(Me.ElementStyle2)
        Me.ctrListadoPrecios.TabIndex = 4
        '
        'ctrColumnaPrecioCódigo
        '
        Me.ctrColumnaPrecioCódigo.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaPrecioCódigo, Nothing)
        Me.ctrColumnaPrecioCódigo.MaxInputLength = 20
        Me.ctrColumnaPrecioCódigo.Name = "ctrColumnaPrecioCódigo"
        Me.ctrColumnaPrecioCódigo.SortingEnabled = False
        Me.ctrColumnaPrecioCódigo.Text = "Código"
        Me.ctrColumnaPrecioCódigo.Width.Absolute = 150
        '
        'ctrColumnaPrecioNombre
        '
        Me.ctrColumnaPrecioNombre.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaPrecioNombre, Nothing)
        Me.ctrColumnaPrecioNombre.MaxInputLength = 100
        Me.ctrColumnaPrecioNombre.Name = "ctrColumnaPrecioNombre"
        Me.ctrColumnaPrecioNombre.SortingEnabled = False
        Me.ctrColumnaPrecioNombre.StretchToFill = True
        Me.ctrColumnaPrecioNombre.Text = "Nombre"
        Me.ctrColumnaPrecioNombre.Width.Absolute = 150
        '
        'ctrColumnaPrecioActual
        '
        Me.ctrColumnaPrecioActual.Editable = False
        Me.ctrColumnaPrecioActual.EditorType = DevComponents.AdvTree.eCellEditorType.NumericDouble
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaPrecioActual, Nothing)
        Me.ctrColumnaPrecioActual.MaxInputLength = 12
        Me.ctrColumnaPrecioActual.Name = "ctrColumnaPrecioActual"
        Me.ctrColumnaPrecioActual.SortingEnabled = False
        Me.ctrColumnaPrecioActual.Text = "Actual"
        Me.ctrColumnaPrecioActual.Width.Absolute = 100
        '
        'ctrColumnaPrecioNuevo
        '
        Me.ctrColumnaPrecioNuevo.EditorType = DevComponents.AdvTree.eCellEditorType.NumericDouble
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaPrecioNuevo, Nothing)
        Me.ctrColumnaPrecioNuevo.MaxInputLength = 12
        Me.ctrColumnaPrecioNuevo.Name = "ctrColumnaPrecioNuevo"
        Me.ctrColumnaPrecioNuevo.SortingEnabled = False
        Me.ctrColumnaPrecioNuevo.Text = "Nuevo"
        Me.ctrColumnaPrecioNuevo.Width.Absolute = 100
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
        'ctrResultado
        '
        Me.ctrResultado.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrResultado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrResultado.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrResultado, resources.GetString("ctrResultado.Estilo"))
        Me.ctrResultado.Font = New System.Drawing.Font("Century Gothic", 9.75!)
        Me.ctrResultado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrResultado.Location = New System.Drawing.Point(10, 10)
        Me.ctrResultado.Name = "ctrResultado"
        Me.ctrResultado.Size = New System.Drawing.Size(667, 65)
        Me.ctrResultado.TabIndex = 3
        Me.ctrResultado.Text = "Se ha generado el archivo en el directorio de trabajo. A continuación se abrirá e" &
    "l archivo para que realice los cambios de precios y costos."
        Me.ctrResultado.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrTabItemProgreso3
        '
        Me.ctrTabItemProgreso3.AttachedControl = Me.ctrTabControlPanelProgreso3
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso3, Nothing)
        Me.ctrTabItemProgreso3.Name = "ctrTabItemProgreso3"
        Me.ctrTabItemProgreso3.Text = "Progreso 3"
        '
        'ctrTabControlPanelProgreso2
        '
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrListadoCostos)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrGenerarCSV)
        Me.ctrTabControlPanelProgreso2.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso2, Nothing)
        Me.ctrTabControlPanelProgreso2.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso2.Name = "ctrTabControlPanelProgreso2"
        Me.ctrTabControlPanelProgreso2.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso2.Size = New System.Drawing.Size(687, 370)
        Me.ctrTabControlPanelProgreso2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso2.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso2.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso2.TabIndex = 4
        Me.ctrTabControlPanelProgreso2.TabItem = Me.ctrTabItemProgreso2
        '
        'ctrListadoCostos
        '
        Me.ctrListadoCostos.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListadoCostos.AllowDrop = False
        Me.ctrListadoCostos.AllowExternalDrop = False
        Me.ctrListadoCostos.AllowUserToResizeColumns = False
        Me.ctrListadoCostos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListadoCostos.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrListadoCostos.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ctrListadoCostos.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.ctrListadoCostos.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrListadoCostos.BackgroundStyle.BorderBottomWidth = 1
        Me.ctrListadoCostos.BackgroundStyle.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.ctrListadoCostos.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrListadoCostos.BackgroundStyle.BorderLeftWidth = 1
        Me.ctrListadoCostos.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrListadoCostos.BackgroundStyle.BorderRightWidth = 1
        Me.ctrListadoCostos.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrListadoCostos.BackgroundStyle.BorderTopWidth = 1
        Me.ctrListadoCostos.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrListadoCostos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListadoCostos.CellEdit = True
        Me.ctrListadoCostos.Columns.Add(Me.ctrColumnaCostoCódigo)
        Me.ctrListadoCostos.Columns.Add(Me.ctrColumnaCostoNombre)
        Me.ctrListadoCostos.Columns.Add(Me.ctrColumnaCostoCosto)
        Me.ctrListadoCostos.Columns.Add(Me.ctrColumnaCostoNuevo)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListadoCostos, resources.GetString("ctrListadoCostos.Estilo"))
        Me.ctrListadoCostos.ExpandWidth = 0
        Me.ctrListadoCostos.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrListadoCostos.Location = New System.Drawing.Point(10, 72)
        Me.ctrListadoCostos.Name = "ctrListadoCostos"
        Me.ctrListadoCostos.NodesConnector = Me.NodeConnector1
        Me.ctrListadoCostos.NodeStyle = Me.ElementStyle1
        Me.ctrListadoCostos.PathSeparator = ";"
        Me.ctrListadoCostos.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.ctrListadoCostos.Size = New System.Drawing.Size(664, 285)
        Me.ctrListadoCostos.Styles.Add(Me.ElementStyle1)
        Me.ctrListadoCostos.TabIndex = 2
        '
        'ctrColumnaCostoCódigo
        '
        Me.ctrColumnaCostoCódigo.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaCostoCódigo, Nothing)
        Me.ctrColumnaCostoCódigo.MaxInputLength = 20
        Me.ctrColumnaCostoCódigo.Name = "ctrColumnaCostoCódigo"
        Me.ctrColumnaCostoCódigo.SortingEnabled = False
        Me.ctrColumnaCostoCódigo.Text = "Código"
        Me.ctrColumnaCostoCódigo.Width.Absolute = 150
        '
        'ctrColumnaCostoNombre
        '
        Me.ctrColumnaCostoNombre.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaCostoNombre, Nothing)
        Me.ctrColumnaCostoNombre.MaxInputLength = 100
        Me.ctrColumnaCostoNombre.Name = "ctrColumnaCostoNombre"
        Me.ctrColumnaCostoNombre.SortingEnabled = False
        Me.ctrColumnaCostoNombre.StretchToFill = True
        Me.ctrColumnaCostoNombre.Text = "Nombre"
        Me.ctrColumnaCostoNombre.Width.Absolute = 150
        '
        'ctrColumnaCostoCosto
        '
        Me.ctrColumnaCostoCosto.Editable = False
        Me.ctrColumnaCostoCosto.EditorType = DevComponents.AdvTree.eCellEditorType.NumericDouble
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaCostoCosto, Nothing)
        Me.ctrColumnaCostoCosto.MaxInputLength = 12
        Me.ctrColumnaCostoCosto.Name = "ctrColumnaCostoCosto"
        Me.ctrColumnaCostoCosto.SortingEnabled = False
        Me.ctrColumnaCostoCosto.Text = "Actual"
        Me.ctrColumnaCostoCosto.Width.Absolute = 100
        '
        'ctrColumnaCostoNuevo
        '
        Me.ctrColumnaCostoNuevo.EditorType = DevComponents.AdvTree.eCellEditorType.NumericDouble
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaCostoNuevo, Nothing)
        Me.ctrColumnaCostoNuevo.MaxInputLength = 12
        Me.ctrColumnaCostoNuevo.Name = "ctrColumnaCostoNuevo"
        Me.ctrColumnaCostoNuevo.SortingEnabled = False
        Me.ctrColumnaCostoNuevo.Text = "Nuevo"
        Me.ctrColumnaCostoNuevo.Width.Absolute = 100
        '
        'NodeConnector1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector1, Nothing)
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrGenerarCSV
        '
        Me.ctrGenerarCSV.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrGenerarCSV.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrGenerarCSV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGenerarCSV, resources.GetString("ctrGenerarCSV.Estilo"))
        Me.ctrGenerarCSV.Font = New System.Drawing.Font("Century Gothic", 9.75!)
        Me.ctrGenerarCSV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrGenerarCSV.Location = New System.Drawing.Point(10, 10)
        Me.ctrGenerarCSV.Name = "ctrGenerarCSV"
        Me.ctrGenerarCSV.Size = New System.Drawing.Size(667, 350)
        Me.ctrGenerarCSV.TabIndex = 0
        Me.ctrGenerarCSV.Text = ""
        Me.ctrGenerarCSV.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrTabItemProgreso2
        '
        Me.ctrTabItemProgreso2.AttachedControl = Me.ctrTabControlPanelProgreso2
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso2, Nothing)
        Me.ctrTabItemProgreso2.Name = "ctrTabItemProgreso2"
        Me.ctrTabItemProgreso2.Text = "Progreso 2"
        '
        'ctrProgreso
        '
        Me.ctrProgreso.AutoSize = True
        '
        '
        '
        Me.ctrProgreso.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ctrProgreso.BackgroundStyle.Class = ""
        Me.ctrProgreso.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrProgreso.ContainerControlProcessDialogKey = True
        Me.ctrProgreso.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso, resources.GetString("ctrProgreso.Estilo"))
        Me.ctrProgreso.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrProgreso1, Me.ctrProgreso2, Me.ctrProgreso3, Me.ctrProgreso4})
        Me.ctrProgreso.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrProgreso.Location = New System.Drawing.Point(15, 15)
        Me.ctrProgreso.Margin = New System.Windows.Forms.Padding(2)
        Me.ctrProgreso.Name = "ctrProgreso"
        Me.ctrProgreso.Size = New System.Drawing.Size(687, 40)
        Me.ctrProgreso.TabIndex = 0
        Me.ctrProgreso.TabStop = False
        '
        'ctrProgreso1
        '
        Me.ctrProgreso1.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso1, resources.GetString("ctrProgreso1.Estilo"))
        Me.ctrProgreso1.Maximum = 1
        Me.ctrProgreso1.MinimumSize = New System.Drawing.Size(0, 40)
        Me.ctrProgreso1.Name = "ctrProgreso1"
        Me.ctrProgreso1.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.ctrProgreso1.SymbolSize = 13.0!
        Me.ctrProgreso1.Tag = "1"
        Me.ctrProgreso1.Text = "Generación de archivo"
        Me.ctrProgreso1.TextColor = System.Drawing.Color.White
        Me.ctrProgreso1.Value = 1
        '
        'ctrProgreso2
        '
        Me.ctrProgreso2.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso2, resources.GetString("ctrProgreso2.Estilo"))
        Me.ctrProgreso2.Maximum = 1
        Me.ctrProgreso2.MinimumSize = New System.Drawing.Size(0, 40)
        Me.ctrProgreso2.Name = "ctrProgreso2"
        Me.ctrProgreso2.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.ctrProgreso2.SymbolSize = 13.0!
        Me.ctrProgreso2.Tag = "2"
        Me.ctrProgreso2.Text = "Realizar cambios"
        '
        'ctrProgreso3
        '
        Me.ctrProgreso3.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso3, resources.GetString("ctrProgreso3.Estilo"))
        Me.ctrProgreso3.Maximum = 1
        Me.ctrProgreso3.MinimumSize = New System.Drawing.Size(0, 40)
        Me.ctrProgreso3.Name = "ctrProgreso3"
        Me.ctrProgreso3.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.ctrProgreso3.SymbolSize = 13.0!
        Me.ctrProgreso3.Tag = "3"
        Me.ctrProgreso3.Text = "Importar cambios"
        '
        'ctrProgreso4
        '
        Me.ctrProgreso4.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso4, resources.GetString("ctrProgreso4.Estilo"))
        Me.ctrProgreso4.Maximum = 1
        Me.ctrProgreso4.MinimumSize = New System.Drawing.Size(0, 40)
        Me.ctrProgreso4.Name = "ctrProgreso4"
        Me.ctrProgreso4.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.ctrProgreso4.SymbolSize = 13.0!
        Me.ctrProgreso4.Tag = "4"
        Me.ctrProgreso4.Text = "Desplegar cambios"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'CambioDePrecios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(727, 587)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrSiguiente
        Me.HelpButton = False
        Me.HelpId = "1"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CambioDePrecios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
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
        Me.ctrShadowPanel.PerformLayout()
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControl.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso4.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso1.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso3.ResumeLayout(False)
        CType(Me.ctrListadoPrecios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControlPanelProgreso2.ResumeLayout(False)
        CType(Me.ctrListadoCostos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSiguiente As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrProgreso As DevComponents.DotNetBar.ProgressSteps
    Friend WithEvents ctrProgreso1 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrProgreso2 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrProgreso4 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrAtrás As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelProgreso1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelProgreso3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso3 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelProgreso2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrIntroducción As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrGenerarCSV As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrResultado As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrProgreso3 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrTabControlPanelProgreso4 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrImportarMensaje As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabItemProgreso4 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrListadoCostos As DevComponents.AdvTree.AdvTree
    Friend WithEvents ctrColumnaCostoCódigo As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaCostoNombre As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaCostoCosto As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaCostoNuevo As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrListadoPrecios As DevComponents.AdvTree.AdvTree
    Friend WithEvents ctrColumnaPrecioCódigo As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaPrecioNombre As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaPrecioActual As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaPrecioNuevo As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX

End Class
End Namespace
