Namespace Formularios.Cooperativas.Configuración
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parámetros
    Inherits Core.Forms.Templates.CatalogForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Parámetros))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelGenerales = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrClasificaciónRecepciones = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrClasificaciónEnvíos = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemGenerales = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelImpresiones = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrImprimirMuestra = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTabControlImpresiones = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelCorte = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrConfiguraciónCorte = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTabItemCorte = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelSaldo = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrConfiguraciónSaldo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTabItemSaldo = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelRecepciones = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrConfiguraciónRecepciones = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTabItemRecepciones = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelEnvíos = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrConfiguraciónEnvíos = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTabItemEnvíos = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabItemImpresiones = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControl.SuspendLayout()
        Me.ctrTabControlPanelGenerales.SuspendLayout()
        Me.ctrTabControlPanelImpresiones.SuspendLayout()
        CType(Me.ctrTabControlImpresiones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControlImpresiones.SuspendLayout()
        Me.ctrTabControlPanelCorte.SuspendLayout()
        Me.ctrTabControlPanelSaldo.SuspendLayout()
        Me.ctrTabControlPanelRecepciones.SuspendLayout()
        Me.ctrTabControlPanelEnvíos.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(561, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = "Configuraciones generales para las impresiones"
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
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 561)
        Me.ctrStatusBar.Size = New System.Drawing.Size(561, 25)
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
        Me.ctrInformationBar.Size = New System.Drawing.Size(561, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(561, 422)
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
        Me.ctrAviso.Location = New System.Drawing.Point(221, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(324, 55)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Parámetros"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Imágenes.Tabla_16x16
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 518)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(561, 43)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(464, 11)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(363, 11)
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
        Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Iluminación
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(551, 412)
        Me.ctrShadowPanel.TabIndex = 1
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
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelImpresiones)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelGenerales)
        Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, resources.GetString("ctrTabControl.Estilo"))
        Me.ctrTabControl.Location = New System.Drawing.Point(15, 15)
        Me.ctrTabControl.Name = "ctrTabControl"
        Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Century Gothic", 9.75!)
        Me.ctrTabControl.SelectedTabIndex = 0
        Me.ctrTabControl.Size = New System.Drawing.Size(521, 382)
        Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.Office2010BackstageNavigationPane
        Me.ctrTabControl.TabIndex = 1
        Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemGenerales)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemImpresiones)
        Me.ctrTabControl.TabStop = False
        '
        'ctrTabControlPanelGenerales
        '
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrClasificaciónRecepciones)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrClasificaciónEnvíos)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX3)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX1)
        Me.ctrTabControlPanelGenerales.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelGenerales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelGenerales, Nothing)
        Me.ctrTabControlPanelGenerales.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelGenerales.Name = "ctrTabControlPanelGenerales"
        Me.ctrTabControlPanelGenerales.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelGenerales.Size = New System.Drawing.Size(521, 353)
        Me.ctrTabControlPanelGenerales.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelGenerales.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelGenerales.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelGenerales.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelGenerales.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelGenerales.Style.GradientAngle = 90
        Me.ctrTabControlPanelGenerales.TabIndex = 0
        Me.ctrTabControlPanelGenerales.TabItem = Me.ctrTabItemGenerales
        '
        'ctrClasificaciónRecepciones
        '
        Me.ctrClasificaciónRecepciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrClasificaciónRecepciones.Border.Class = "TextBoxBorder"
        Me.ctrClasificaciónRecepciones.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrClasificaciónRecepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrClasificaciónRecepciones.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrClasificaciónRecepciones, resources.GetString("ctrClasificaciónRecepciones.Estilo"))
        Me.ctrClasificaciónRecepciones.FocusHighlightEnabled = True
        Me.ctrClasificaciónRecepciones.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClasificaciónRecepciones.Location = New System.Drawing.Point(394, 36)
        Me.ctrClasificaciónRecepciones.MaxLength = 10
        Me.ctrClasificaciónRecepciones.Name = "ctrClasificaciónRecepciones"
        Me.ctrClasificaciónRecepciones.PreventEnterBeep = True
        Me.ctrClasificaciónRecepciones.Size = New System.Drawing.Size(108, 22)
        Me.ctrClasificaciónRecepciones.TabIndex = 3
        Me.ctrClasificaciónRecepciones.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClasificaciónRecepciones.WatermarkText = "Clasificación de recepciones"
        '
        'ctrClasificaciónEnvíos
        '
        Me.ctrClasificaciónEnvíos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrClasificaciónEnvíos.Border.Class = "TextBoxBorder"
        Me.ctrClasificaciónEnvíos.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrClasificaciónEnvíos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrClasificaciónEnvíos.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrClasificaciónEnvíos, resources.GetString("ctrClasificaciónEnvíos.Estilo"))
        Me.ctrClasificaciónEnvíos.FocusHighlightEnabled = True
        Me.ctrClasificaciónEnvíos.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClasificaciónEnvíos.Location = New System.Drawing.Point(394, 10)
        Me.ctrClasificaciónEnvíos.MaxLength = 10
        Me.ctrClasificaciónEnvíos.Name = "ctrClasificaciónEnvíos"
        Me.ctrClasificaciónEnvíos.PreventEnterBeep = True
        Me.ctrClasificaciónEnvíos.Size = New System.Drawing.Size(108, 22)
        Me.ctrClasificaciónEnvíos.TabIndex = 1
        Me.ctrClasificaciónEnvíos.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClasificaciónEnvíos.WatermarkText = "Clasificación actual"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Location = New System.Drawing.Point(14, 38)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(246, 20)
        Me.LabelX3.TabIndex = 2
        Me.LabelX3.Text = "Clasificación para las pescas recepcionadas"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Location = New System.Drawing.Point(14, 10)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(215, 20)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Configuración para las muestras de envíos"
        '
        'ctrTabItemGenerales
        '
        Me.ctrTabItemGenerales.AttachedControl = Me.ctrTabControlPanelGenerales
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemGenerales, Nothing)
        Me.ctrTabItemGenerales.Name = "ctrTabItemGenerales"
        Me.ctrTabItemGenerales.Text = "Generales"
        '
        'ctrTabControlPanelImpresiones
        '
        Me.ctrTabControlPanelImpresiones.Controls.Add(Me.ctrImprimirMuestra)
        Me.ctrTabControlPanelImpresiones.Controls.Add(Me.ctrTabControlImpresiones)
        Me.ctrTabControlPanelImpresiones.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelImpresiones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelImpresiones, Nothing)
        Me.ctrTabControlPanelImpresiones.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelImpresiones.Name = "ctrTabControlPanelImpresiones"
        Me.ctrTabControlPanelImpresiones.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelImpresiones.Size = New System.Drawing.Size(521, 353)
        Me.ctrTabControlPanelImpresiones.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelImpresiones.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelImpresiones.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelImpresiones.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelImpresiones.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelImpresiones.Style.GradientAngle = 90
        Me.ctrTabControlPanelImpresiones.TabIndex = 8
        Me.ctrTabControlPanelImpresiones.TabItem = Me.ctrTabItemImpresiones
        '
        'ctrImprimirMuestra
        '
        Me.ctrImprimirMuestra.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrImprimirMuestra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrImprimirMuestra.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrImprimirMuestra.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImprimirMuestra, resources.GetString("ctrImprimirMuestra.Estilo"))
        Me.ctrImprimirMuestra.Location = New System.Drawing.Point(355, 326)
        Me.ctrImprimirMuestra.Name = "ctrImprimirMuestra"
        Me.ctrImprimirMuestra.Size = New System.Drawing.Size(134, 23)
        Me.ctrImprimirMuestra.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrImprimirMuestra.Symbol = ""
        Me.ctrImprimirMuestra.SymbolSize = 10.0!
        Me.ctrImprimirMuestra.TabIndex = 9
        Me.ctrImprimirMuestra.Text = "Imprimir &muestra"
        '
        'ctrTabControlImpresiones
        '
        Me.ctrTabControlImpresiones.BackColor = System.Drawing.Color.Transparent
        Me.ctrTabControlImpresiones.CanReorderTabs = False
        Me.ctrTabControlImpresiones.ColorScheme.TabBackground = System.Drawing.Color.White
        Me.ctrTabControlImpresiones.ColorScheme.TabBackground2 = System.Drawing.Color.White
        Me.ctrTabControlImpresiones.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
        Me.ctrTabControlImpresiones.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
        Me.ctrTabControlImpresiones.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
        Me.ctrTabControlImpresiones.Controls.Add(Me.ctrTabControlPanelEnvíos)
        Me.ctrTabControlImpresiones.Controls.Add(Me.ctrTabControlPanelCorte)
        Me.ctrTabControlImpresiones.Controls.Add(Me.ctrTabControlPanelSaldo)
        Me.ctrTabControlImpresiones.Controls.Add(Me.ctrTabControlPanelRecepciones)
        Me.ctrTabControlImpresiones.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlImpresiones, resources.GetString("ctrTabControlImpresiones.Estilo"))
        Me.ctrTabControlImpresiones.Location = New System.Drawing.Point(1, 1)
        Me.ctrTabControlImpresiones.Name = "ctrTabControlImpresiones"
        Me.ctrTabControlImpresiones.SelectedTabFont = New System.Drawing.Font("Century Gothic", 9.75!)
        Me.ctrTabControlImpresiones.SelectedTabIndex = 0
        Me.ctrTabControlImpresiones.Size = New System.Drawing.Size(519, 319)
        Me.ctrTabControlImpresiones.Style = DevComponents.DotNetBar.eTabStripStyle.Office2010BackstageNavigationPane
        Me.ctrTabControlImpresiones.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Right
        Me.ctrTabControlImpresiones.TabIndex = 2
        Me.ctrTabControlImpresiones.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControlImpresiones.Tabs.Add(Me.ctrTabItemEnvíos)
        Me.ctrTabControlImpresiones.Tabs.Add(Me.ctrTabItemRecepciones)
        Me.ctrTabControlImpresiones.Tabs.Add(Me.ctrTabItemSaldo)
        Me.ctrTabControlImpresiones.Tabs.Add(Me.ctrTabItemCorte)
        Me.ctrTabControlImpresiones.TabStop = False
        '
        'ctrTabControlPanelCorte
        '
        Me.ctrTabControlPanelCorte.Controls.Add(Me.ctrConfiguraciónCorte)
        Me.ctrTabControlPanelCorte.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelCorte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelCorte, Nothing)
        Me.ctrTabControlPanelCorte.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelCorte.Name = "ctrTabControlPanelCorte"
        Me.ctrTabControlPanelCorte.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
        Me.ctrTabControlPanelCorte.Size = New System.Drawing.Size(488, 319)
        Me.ctrTabControlPanelCorte.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelCorte.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelCorte.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelCorte.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelCorte.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelCorte.Style.GradientAngle = 180
        Me.ctrTabControlPanelCorte.TabIndex = 15
        Me.ctrTabControlPanelCorte.TabItem = Me.ctrTabItemCorte
        '
        'ctrConfiguraciónCorte
        '
        Me.ctrConfiguraciónCorte.AcceptsReturn = True
        Me.ctrConfiguraciónCorte.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConfiguraciónCorte.Border.Class = "TextBoxBorder"
        Me.ctrConfiguraciónCorte.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConfiguraciónCorte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConfiguraciónCorte, resources.GetString("ctrConfiguraciónCorte.Estilo"))
        Me.ctrConfiguraciónCorte.FocusHighlightEnabled = True
        Me.ctrConfiguraciónCorte.Font = New System.Drawing.Font("Lucida Console", 8.0!)
        Me.ctrConfiguraciónCorte.ForeColor = System.Drawing.Color.Black
        Me.ctrConfiguraciónCorte.Location = New System.Drawing.Point(10, 10)
        Me.ctrConfiguraciónCorte.MaxLength = 10000
        Me.ctrConfiguraciónCorte.Multiline = True
        Me.ctrConfiguraciónCorte.Name = "ctrConfiguraciónCorte"
        Me.ctrConfiguraciónCorte.PreventEnterBeep = True
        Me.ctrConfiguraciónCorte.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ctrConfiguraciónCorte.Size = New System.Drawing.Size(477, 308)
        Me.ctrConfiguraciónCorte.TabIndex = 3
        Me.ctrConfiguraciónCorte.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrConfiguraciónCorte.WatermarkText = "Configuración actual"
        Me.ctrConfiguraciónCorte.WordWrap = False
        '
        'ctrTabItemCorte
        '
        Me.ctrTabItemCorte.AttachedControl = Me.ctrTabControlPanelCorte
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemCorte, Nothing)
        Me.ctrTabItemCorte.Name = "ctrTabItemCorte"
        Me.ctrTabItemCorte.Text = "Corte de Caja"
        '
        'ctrTabControlPanelSaldo
        '
        Me.ctrTabControlPanelSaldo.Controls.Add(Me.ctrConfiguraciónSaldo)
        Me.ctrTabControlPanelSaldo.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelSaldo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelSaldo, Nothing)
        Me.ctrTabControlPanelSaldo.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelSaldo.Name = "ctrTabControlPanelSaldo"
        Me.ctrTabControlPanelSaldo.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
        Me.ctrTabControlPanelSaldo.Size = New System.Drawing.Size(488, 319)
        Me.ctrTabControlPanelSaldo.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelSaldo.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelSaldo.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelSaldo.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelSaldo.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelSaldo.Style.GradientAngle = 180
        Me.ctrTabControlPanelSaldo.TabIndex = 8
        Me.ctrTabControlPanelSaldo.TabItem = Me.ctrTabItemSaldo
        '
        'ctrConfiguraciónSaldo
        '
        Me.ctrConfiguraciónSaldo.AcceptsReturn = True
        Me.ctrConfiguraciónSaldo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConfiguraciónSaldo.Border.Class = "TextBoxBorder"
        Me.ctrConfiguraciónSaldo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConfiguraciónSaldo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConfiguraciónSaldo, resources.GetString("ctrConfiguraciónSaldo.Estilo"))
        Me.ctrConfiguraciónSaldo.FocusHighlightEnabled = True
        Me.ctrConfiguraciónSaldo.Font = New System.Drawing.Font("Lucida Console", 8.0!)
        Me.ctrConfiguraciónSaldo.ForeColor = System.Drawing.Color.Black
        Me.ctrConfiguraciónSaldo.Location = New System.Drawing.Point(10, 10)
        Me.ctrConfiguraciónSaldo.MaxLength = 10000
        Me.ctrConfiguraciónSaldo.Multiline = True
        Me.ctrConfiguraciónSaldo.Name = "ctrConfiguraciónSaldo"
        Me.ctrConfiguraciónSaldo.PreventEnterBeep = True
        Me.ctrConfiguraciónSaldo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ctrConfiguraciónSaldo.Size = New System.Drawing.Size(477, 308)
        Me.ctrConfiguraciónSaldo.TabIndex = 2
        Me.ctrConfiguraciónSaldo.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrConfiguraciónSaldo.WatermarkText = "Configuración actual"
        Me.ctrConfiguraciónSaldo.WordWrap = False
        '
        'ctrTabItemSaldo
        '
        Me.ctrTabItemSaldo.AttachedControl = Me.ctrTabControlPanelSaldo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemSaldo, Nothing)
        Me.ctrTabItemSaldo.Name = "ctrTabItemSaldo"
        Me.ctrTabItemSaldo.Text = "Saldo Pescadores"
        '
        'ctrTabControlPanelRecepciones
        '
        Me.ctrTabControlPanelRecepciones.Controls.Add(Me.ctrConfiguraciónRecepciones)
        Me.ctrTabControlPanelRecepciones.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelRecepciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelRecepciones, Nothing)
        Me.ctrTabControlPanelRecepciones.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelRecepciones.Name = "ctrTabControlPanelRecepciones"
        Me.ctrTabControlPanelRecepciones.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
        Me.ctrTabControlPanelRecepciones.Size = New System.Drawing.Size(488, 319)
        Me.ctrTabControlPanelRecepciones.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelRecepciones.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelRecepciones.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelRecepciones.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelRecepciones.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelRecepciones.Style.GradientAngle = 180
        Me.ctrTabControlPanelRecepciones.TabIndex = 4
        Me.ctrTabControlPanelRecepciones.TabItem = Me.ctrTabItemRecepciones
        '
        'ctrConfiguraciónRecepciones
        '
        Me.ctrConfiguraciónRecepciones.AcceptsReturn = True
        Me.ctrConfiguraciónRecepciones.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConfiguraciónRecepciones.Border.Class = "TextBoxBorder"
        Me.ctrConfiguraciónRecepciones.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConfiguraciónRecepciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConfiguraciónRecepciones, resources.GetString("ctrConfiguraciónRecepciones.Estilo"))
        Me.ctrConfiguraciónRecepciones.FocusHighlightEnabled = True
        Me.ctrConfiguraciónRecepciones.Font = New System.Drawing.Font("Lucida Console", 8.0!)
        Me.ctrConfiguraciónRecepciones.ForeColor = System.Drawing.Color.Black
        Me.ctrConfiguraciónRecepciones.Location = New System.Drawing.Point(10, 10)
        Me.ctrConfiguraciónRecepciones.MaxLength = 10000
        Me.ctrConfiguraciónRecepciones.Multiline = True
        Me.ctrConfiguraciónRecepciones.Name = "ctrConfiguraciónRecepciones"
        Me.ctrConfiguraciónRecepciones.PreventEnterBeep = True
        Me.ctrConfiguraciónRecepciones.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ctrConfiguraciónRecepciones.Size = New System.Drawing.Size(477, 308)
        Me.ctrConfiguraciónRecepciones.TabIndex = 2
        Me.ctrConfiguraciónRecepciones.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrConfiguraciónRecepciones.WatermarkText = "Configuración de recepciones"
        Me.ctrConfiguraciónRecepciones.WordWrap = False
        '
        'ctrTabItemRecepciones
        '
        Me.ctrTabItemRecepciones.AttachedControl = Me.ctrTabControlPanelRecepciones
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemRecepciones, Nothing)
        Me.ctrTabItemRecepciones.Name = "ctrTabItemRecepciones"
        Me.ctrTabItemRecepciones.Text = "Pagos"
        '
        'ctrTabControlPanelEnvíos
        '
        Me.ctrTabControlPanelEnvíos.Controls.Add(Me.ctrConfiguraciónEnvíos)
        Me.ctrTabControlPanelEnvíos.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelEnvíos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelEnvíos, Nothing)
        Me.ctrTabControlPanelEnvíos.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelEnvíos.Name = "ctrTabControlPanelEnvíos"
        Me.ctrTabControlPanelEnvíos.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
        Me.ctrTabControlPanelEnvíos.Size = New System.Drawing.Size(488, 319)
        Me.ctrTabControlPanelEnvíos.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelEnvíos.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelEnvíos.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelEnvíos.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelEnvíos.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelEnvíos.Style.GradientAngle = 180
        Me.ctrTabControlPanelEnvíos.TabIndex = 0
        Me.ctrTabControlPanelEnvíos.TabItem = Me.ctrTabItemEnvíos
        '
        'ctrConfiguraciónEnvíos
        '
        Me.ctrConfiguraciónEnvíos.AcceptsReturn = True
        Me.ctrConfiguraciónEnvíos.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConfiguraciónEnvíos.Border.Class = "TextBoxBorder"
        Me.ctrConfiguraciónEnvíos.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConfiguraciónEnvíos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConfiguraciónEnvíos, resources.GetString("ctrConfiguraciónEnvíos.Estilo"))
        Me.ctrConfiguraciónEnvíos.FocusHighlightEnabled = True
        Me.ctrConfiguraciónEnvíos.Font = New System.Drawing.Font("Lucida Console", 8.0!)
        Me.ctrConfiguraciónEnvíos.ForeColor = System.Drawing.Color.Black
        Me.ctrConfiguraciónEnvíos.Location = New System.Drawing.Point(10, 10)
        Me.ctrConfiguraciónEnvíos.MaxLength = 10000
        Me.ctrConfiguraciónEnvíos.Multiline = True
        Me.ctrConfiguraciónEnvíos.Name = "ctrConfiguraciónEnvíos"
        Me.ctrConfiguraciónEnvíos.PreventEnterBeep = True
        Me.ctrConfiguraciónEnvíos.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ctrConfiguraciónEnvíos.Size = New System.Drawing.Size(477, 308)
        Me.ctrConfiguraciónEnvíos.TabIndex = 1
        Me.ctrConfiguraciónEnvíos.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrConfiguraciónEnvíos.WatermarkText = "Configuración de envíos"
        Me.ctrConfiguraciónEnvíos.WordWrap = False
        '
        'ctrTabItemEnvíos
        '
        Me.ctrTabItemEnvíos.AttachedControl = Me.ctrTabControlPanelEnvíos
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemEnvíos, Nothing)
        Me.ctrTabItemEnvíos.Name = "ctrTabItemEnvíos"
        Me.ctrTabItemEnvíos.Text = "Recepciones"
        '
        'ctrTabItemImpresiones
        '
        Me.ctrTabItemImpresiones.AttachedControl = Me.ctrTabControlPanelImpresiones
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemImpresiones, Nothing)
        Me.ctrTabItemImpresiones.Name = "ctrTabItemImpresiones"
        Me.ctrTabItemImpresiones.Text = "Impresiones"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Parámetros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(561, 586)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        MyBase.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = "1234"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Parámetros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControl.ResumeLayout(False)
        Me.ctrTabControlPanelGenerales.ResumeLayout(False)
        Me.ctrTabControlPanelGenerales.PerformLayout()
        Me.ctrTabControlPanelImpresiones.ResumeLayout(False)
        CType(Me.ctrTabControlImpresiones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControlImpresiones.ResumeLayout(False)
        Me.ctrTabControlPanelCorte.ResumeLayout(False)
        Me.ctrTabControlPanelSaldo.ResumeLayout(False)
        Me.ctrTabControlPanelRecepciones.ResumeLayout(False)
        Me.ctrTabControlPanelEnvíos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelGenerales As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabItemGenerales As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabControlPanelImpresiones As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemImpresiones As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlImpresiones As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelEnvíos As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemEnvíos As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelRecepciones As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemRecepciones As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrConfiguraciónRecepciones As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrConfiguraciónEnvíos As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrClasificaciónEnvíos As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTabControlPanelSaldo As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrConfiguraciónSaldo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTabItemSaldo As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrClasificaciónRecepciones As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrImprimirMuestra As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTabControlPanelCorte As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrConfiguraciónCorte As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTabItemCorte As DevComponents.DotNetBar.TabItem

End Class
End Namespace
