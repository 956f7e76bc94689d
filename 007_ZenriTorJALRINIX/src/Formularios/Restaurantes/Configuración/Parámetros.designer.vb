Namespace Formularios.Restaurantes.Configuración
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parámetros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Parámetros))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelServidor = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrTipo = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPuertoServidor = New DevComponents.Editors.IntegerInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemServidor = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelGenerales = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
        Me.ctrListado = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ctrColClasificación = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctrColImpresora = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctrAgregar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrClasificación = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrImpresoraPreparación = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemGenerales = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelImpresiones = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrImprimirMuestra = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTabControlImpresiones = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelPreparación = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrConfiguraciónPreparación = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTabItemPreparación = New DevComponents.DotNetBar.TabItem(Me.components)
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
        Me.ctrTabControlPanelServidor.SuspendLayout()
        CType(Me.ctrPuertoServidor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControlPanelGenerales.SuspendLayout()
        Me.ctrTabControlPanelImpresiones.SuspendLayout()
        CType(Me.ctrTabControlImpresiones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControlImpresiones.SuspendLayout()
        Me.ctrTabControlPanelPreparación.SuspendLayout()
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
        Me.ctrToolItemDescription.Text = "Administrador de información"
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
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarItemText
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
        Me.ctrInformationItemTítulo.Text = "Parámetros del sistema"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.settings_48x48
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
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
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarItemText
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
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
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
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Guardar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Ninguno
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
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelServidor)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelGenerales)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelImpresiones)
        Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, resources.GetString("ctrTabControl.Estilo"))
        Me.ctrTabControl.Location = New System.Drawing.Point(15, 15)
        Me.ctrTabControl.Name = "ctrTabControl"
        Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrTabControl.SelectedTabIndex = 0
        Me.ctrTabControl.Size = New System.Drawing.Size(521, 382)
        Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.ctrTabControl.TabIndex = 1
        Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemGenerales)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemImpresiones)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemServidor)
        Me.ctrTabControl.TabStop = False
        '
        'ctrTabControlPanelServidor
        '
        Me.ctrTabControlPanelServidor.Controls.Add(Me.ctrTipo)
        Me.ctrTabControlPanelServidor.Controls.Add(Me.LabelX4)
        Me.ctrTabControlPanelServidor.Controls.Add(Me.ctrPuertoServidor)
        Me.ctrTabControlPanelServidor.Controls.Add(Me.LabelX2)
        Me.ctrTabControlPanelServidor.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelServidor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelServidor, Nothing)
        Me.ctrTabControlPanelServidor.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelServidor.Name = "tabControlPanelServidor"
        Me.ctrTabControlPanelServidor.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelServidor.Size = New System.Drawing.Size(521, 353)
        Me.ctrTabControlPanelServidor.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelServidor.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelServidor.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelServidor.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelServidor.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelServidor.Style.GradientAngle = 90
        Me.ctrTabControlPanelServidor.TabIndex = 12
        Me.ctrTabControlPanelServidor.TabItem = Me.ctrTabItemServidor
        '
        'ctrTipo
        '
        Me.ctrTipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTipo.AutoExpandOnFocus = False
        Me.ctrTipo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipo.DisplayMember = "Text"
        Me.ctrTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipo, resources.GetString("ctrTipo.Estilo"))
        Me.ctrTipo.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ctrTipo.ForeColor = System.Drawing.Color.Black
        Me.ctrTipo.FormattingEnabled = True
        Me.ctrTipo.ItemHeight = 20
        Me.ctrTipo.Location = New System.Drawing.Point(210, 41)
        Me.ctrTipo.Name = "ctrTipo"
        Me.ctrTipo.Size = New System.Drawing.Size(295, 26)
        Me.ctrTipo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrTipo.TabIndex = 11
        Me.ctrTipo.WatermarkFont = New System.Drawing.Font("Arial", 10.75!, System.Drawing.FontStyle.Italic)
        Me.ctrTipo.WatermarkText = "Elija la clasificación"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.Estilo"))
        Me.LabelX4.Location = New System.Drawing.Point(14, 41)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(84, 20)
        Me.LabelX4.TabIndex = 9
        Me.LabelX4.Text = ":: IMPRESORA:"
        '
        'ctrPuertoServidor
        '
        Me.ctrPuertoServidor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPuertoServidor.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrPuertoServidor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPuertoServidor.ButtonCustom.Enabled = False
        Me.ctrPuertoServidor.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrPuertoServidor.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPuertoServidor, resources.GetString("ctrPuertoServidor.Estilo"))
        Me.ctrPuertoServidor.FocusHighlightEnabled = True
        Me.ctrPuertoServidor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPuertoServidor.Location = New System.Drawing.Point(404, 10)
        Me.ctrPuertoServidor.MaxValue = 65535
        Me.ctrPuertoServidor.MinValue = 0
        Me.ctrPuertoServidor.Name = "ctrPuertoServidor"
        Me.ctrPuertoServidor.Size = New System.Drawing.Size(101, 25)
        Me.ctrPuertoServidor.TabIndex = 8
        Me.ctrPuertoServidor.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPuertoServidor.WatermarkText = "Escriba un número"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
        Me.LabelX2.Location = New System.Drawing.Point(14, 10)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(111, 20)
        Me.LabelX2.TabIndex = 7
        Me.LabelX2.Text = ":: PUERTO REST:"
        '
        'ctrTabItemServidor
        '
        Me.ctrTabItemServidor.AttachedControl = Me.ctrTabControlPanelServidor
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemServidor, Nothing)
        Me.ctrTabItemServidor.Name = "ctrTabItemServidor"
        Me.ctrTabItemServidor.Text = "Servidor"
        '
        'ctrTabControlPanelGenerales
        '
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrAyuda)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrListado)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrAgregar)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrClasificación)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX1)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrImpresoraPreparación)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX3)
        Me.ctrTabControlPanelGenerales.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelGenerales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelGenerales, Nothing)
        Me.ctrTabControlPanelGenerales.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelGenerales.Name = "tabControlPanelGenerales"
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
        'ctrAyuda
        '
        Me.ctrAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrAyuda.BackColor = System.Drawing.Color.Transparent
        Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, resources.GetString("ctrAyuda.Estilo"))
        Me.ctrAyuda.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ctrAyuda.Location = New System.Drawing.Point(14, 325)
        Me.ctrAyuda.Name = "ctrAyuda"
        Me.ctrAyuda.Size = New System.Drawing.Size(469, 24)
        Me.ctrAyuda.Symbol = ""
        Me.ctrAyuda.SymbolSize = 13.0!
        Me.ctrAyuda.TabIndex = 11
        Me.ctrAyuda.Text = ":: RELACIÓN DE LA CLASIFICACIÓN Y LA IMPRESORA DONDE SE GENERA EL TICKET DE LA PREP" &
    "ARACIÓN :::"
        '
        'ctrListado
        '
        Me.ctrListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListado.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrListado.Border.Class = "ListViewBorder"
        Me.ctrListado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ctrColClasificación, Me.ctrColImpresora})
        Me.ctrListado.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, resources.GetString("ctrListado.Estilo"))
        Me.ctrListado.FullRowSelect = True
        Me.ctrListado.GridLines = True
        Me.ctrListado.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ctrListado.HideSelection = False
        Me.ctrListado.Location = New System.Drawing.Point(14, 95)
        Me.ctrListado.MultiSelect = False
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.Size = New System.Drawing.Size(489, 224)
        Me.ctrListado.TabIndex = 10
        Me.ctrListado.UseCompatibleStateImageBehavior = False
        Me.ctrListado.View = System.Windows.Forms.View.Details
        '
        'ctrColClasificación
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColClasificación, Nothing)
        Me.ctrColClasificación.Text = "Clasificación"
        Me.ctrColClasificación.Width = 265
        '
        'ctrColImpresora
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColImpresora, Nothing)
        Me.ctrColImpresora.Text = "Impresora"
        Me.ctrColImpresora.Width = 200
        '
        'ctrAgregar
        '
        Me.ctrAgregar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAgregar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrAgregar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAgregar, resources.GetString("ctrAgregar.Estilo"))
        Me.ctrAgregar.Location = New System.Drawing.Point(477, 63)
        Me.ctrAgregar.Name = "ctrAgregar"
        Me.ctrAgregar.Size = New System.Drawing.Size(26, 26)
        Me.ctrAgregar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrAgregar.Symbol = ""
        Me.ctrAgregar.SymbolSize = 10.0!
        Me.ctrAgregar.TabIndex = 9
        '
        'ctrClasificación
        '
        Me.ctrClasificación.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrClasificación.AutoExpandOnFocus = False
        Me.ctrClasificación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrClasificación.DisplayMember = "Nombre"
        Me.ctrClasificación.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrClasificación.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrClasificación, resources.GetString("ctrClasificación.Estilo"))
        Me.ctrClasificación.FormattingEnabled = True
        Me.ctrClasificación.ItemHeight = 20
        Me.ctrClasificación.Location = New System.Drawing.Point(14, 31)
        Me.ctrClasificación.Name = "ctrClasificación"
        Me.ctrClasificación.Size = New System.Drawing.Size(489, 26)
        Me.ctrClasificación.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrClasificación.TabIndex = 2
        Me.ctrClasificación.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrClasificación.WatermarkText = "Clasificación"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Location = New System.Drawing.Point(14, 63)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(287, 20)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = ":: TIPO DE ARCHIVO DEL TICKET:"
        '
        'ctrImpresoraPreparación
        '
        Me.ctrImpresoraPreparación.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrImpresoraPreparación.AutoExpandOnFocus = False
        Me.ctrImpresoraPreparación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrImpresoraPreparación.DisplayMember = "Text"
        Me.ctrImpresoraPreparación.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrImpresoraPreparación.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImpresoraPreparación, resources.GetString("ctrImpresoraPreparación.Estilo"))
        Me.ctrImpresoraPreparación.FormattingEnabled = True
        Me.ctrImpresoraPreparación.ItemHeight = 20
        Me.ctrImpresoraPreparación.Location = New System.Drawing.Point(307, 63)
        Me.ctrImpresoraPreparación.Name = "ctrImpresoraPreparación"
        Me.ctrImpresoraPreparación.Size = New System.Drawing.Size(164, 26)
        Me.ctrImpresoraPreparación.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrImpresoraPreparación.TabIndex = 3
        Me.ctrImpresoraPreparación.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrImpresoraPreparación.WatermarkText = "Impresora"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Location = New System.Drawing.Point(14, 10)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(344, 20)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = ":: CASO PARTICULAR, SELECCIONAR IMPRESIÓN DEL PARA LLEVAR O CLIENTE ESPECIAL :::"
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
        Me.ctrTabControlPanelImpresiones.Name = "tabControlPanelImpresiones"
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
        Me.ctrImprimirMuestra.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrImprimirMuestra.Symbol = ""
        Me.ctrImprimirMuestra.SymbolSize = 10.0!
        Me.ctrImprimirMuestra.TabIndex = 8
        Me.ctrImprimirMuestra.Text = "&Imprimir muestra"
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
        Me.ctrTabControlImpresiones.Controls.Add(Me.ctrTabControlPanelPreparación)
        Me.ctrTabControlImpresiones.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlImpresiones, resources.GetString("ctrTabControlImpresiones.Estilo"))
        Me.ctrTabControlImpresiones.Location = New System.Drawing.Point(1, 1)
        Me.ctrTabControlImpresiones.Name = "ctrTabControlImpresiones"
        Me.ctrTabControlImpresiones.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrTabControlImpresiones.SelectedTabIndex = 0
        Me.ctrTabControlImpresiones.Size = New System.Drawing.Size(519, 319)
        Me.ctrTabControlImpresiones.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.ctrTabControlImpresiones.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Right
        Me.ctrTabControlImpresiones.TabIndex = 2
        Me.ctrTabControlImpresiones.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControlImpresiones.Tabs.Add(Me.ctrTabItemPreparación)
        Me.ctrTabControlImpresiones.TabStop = False
        '
        'ctrTabControlPanelPreparación
        '
        Me.ctrTabControlPanelPreparación.Controls.Add(Me.ctrConfiguraciónPreparación)
        Me.ctrTabControlPanelPreparación.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelPreparación.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelPreparación, Nothing)
        Me.ctrTabControlPanelPreparación.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelPreparación.Name = "ctrTabControlPanelPreparación"
        Me.ctrTabControlPanelPreparación.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
        Me.ctrTabControlPanelPreparación.Size = New System.Drawing.Size(488, 319)
        Me.ctrTabControlPanelPreparación.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelPreparación.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelPreparación.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelPreparación.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelPreparación.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelPreparación.Style.GradientAngle = 180
        Me.ctrTabControlPanelPreparación.TabIndex = 0
        Me.ctrTabControlPanelPreparación.TabItem = Me.ctrTabItemPreparación
        '
        'ctrConfiguraciónPreparación
        '
        Me.ctrConfiguraciónPreparación.AcceptsReturn = True
        Me.ctrConfiguraciónPreparación.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConfiguraciónPreparación.Border.Class = "TextBoxBorder"
        Me.ctrConfiguraciónPreparación.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConfiguraciónPreparación.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConfiguraciónPreparación, resources.GetString("ctrConfiguraciónPreparación.Estilo"))
        Me.ctrConfiguraciónPreparación.FocusHighlightEnabled = True
        Me.ctrConfiguraciónPreparación.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ctrConfiguraciónPreparación.ForeColor = System.Drawing.Color.Black
        Me.ctrConfiguraciónPreparación.Location = New System.Drawing.Point(10, 10)
        Me.ctrConfiguraciónPreparación.MaxLength = 10000
        Me.ctrConfiguraciónPreparación.Multiline = True
        Me.ctrConfiguraciónPreparación.Name = "ctrConfiguraciónPreparación"
        Me.ctrConfiguraciónPreparación.PreventEnterBeep = True
        Me.ctrConfiguraciónPreparación.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ctrConfiguraciónPreparación.Size = New System.Drawing.Size(477, 308)
        Me.ctrConfiguraciónPreparación.TabIndex = 1
        Me.ctrConfiguraciónPreparación.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrConfiguraciónPreparación.WatermarkText = "Configuración del ticket de preparación"
        Me.ctrConfiguraciónPreparación.WordWrap = False
        '
        'ctrTabItemPreparación
        '
        Me.ctrTabItemPreparación.AttachedControl = Me.ctrTabControlPanelPreparación
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemPreparación, Nothing)
        Me.ctrTabItemPreparación.Name = "ctrTabItemPreparación"
        Me.ctrTabItemPreparación.Text = "Lista de preparaciones"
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
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ZenriTor.JALRINIX.Módulos.Constantes.MensajeSinIdentificación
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
        Me.ctrTabControlPanelServidor.ResumeLayout(False)
        Me.ctrTabControlPanelServidor.PerformLayout()
        CType(Me.ctrPuertoServidor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControlPanelGenerales.ResumeLayout(False)
        Me.ctrTabControlPanelGenerales.PerformLayout()
        Me.ctrTabControlPanelImpresiones.ResumeLayout(False)
        CType(Me.ctrTabControlImpresiones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControlImpresiones.ResumeLayout(False)
        Me.ctrTabControlPanelPreparación.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelGenerales As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemGenerales As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrImpresoraPreparación As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabControlPanelImpresiones As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemImpresiones As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlImpresiones As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelPreparación As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemPreparación As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrImprimirMuestra As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrConfiguraciónPreparación As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrClasificación As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrAgregar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrListado As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ctrColClasificación As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColImpresora As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabControlPanelServidor As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemServidor As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrPuertoServidor As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTipo As Core.Forms.Controles.SpecialComboBoxX

End Class
End Namespace
