Namespace Formularios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ParaCopiar

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ParaCopiar))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrControl2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrContraseña = New ZenriTor.Core.Forms.Controles.PasswordTextBoxX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrControl1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelGenerales = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrTabItemGenerales = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelOtros = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrTabItemOtros = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(569, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_ctrToolItemDescription_Text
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
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 495)
        Me.ctrStatusBar.Size = New System.Drawing.Size(569, 25)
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
        Me.ctrInformationBar.Size = New System.Drawing.Size(569, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(569, 356)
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
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_ctrInformationItemTítulo_Symbol
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_ctrInformationItemTítulo_Text
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_ctrInformationItemDescripción_Image
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonsBar.Controls.Add(Me.LabelX1)
        Me.ctrButtonsBar.Controls.Add(Me.ctrControl2)
        Me.ctrButtonsBar.Controls.Add(Me.ctrContraseña)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.LabelX10)
        Me.ctrButtonsBar.Controls.Add(Me.LabelX11)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrControl1)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 452)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(569, 43)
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
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Location = New System.Drawing.Point(241, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(49, 20)
        Me.LabelX1.TabIndex = 37
        Me.LabelX1.Text = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_LabelX1_Text
        '
        'ctrControl2
        '
        Me.ctrControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrControl2.AutoSelectAll = True
        Me.ctrControl2.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrControl2.Border.Class = "TextBoxBorder"
        Me.ctrControl2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrControl2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstiloProvider.SetEstilo(Me.ctrControl2, resources.GetString("ctrControl2.Estilo"))
        Me.ctrControl2.FocusHighlightEnabled = True
        Me.ctrControl2.ForeColor = System.Drawing.Color.Black
        Me.ctrControl2.Location = New System.Drawing.Point(296, 6)
        Me.ctrControl2.MaxLength = 50
        Me.ctrControl2.Name = "ctrControl2"
        Me.ctrControl2.PreventEnterBeep = True
        Me.ctrControl2.Size = New System.Drawing.Size(25, 25)
        Me.ctrControl2.TabIndex = 38
        Me.ctrControl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrControl2.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_Style, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrControl2.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_ctrControl2_WatermarkText
        '
        'ctrContraseña
        '
        Me.ctrContraseña.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrContraseña.AutoSelectAll = True
        Me.ctrContraseña.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrContraseña.Border.Class = "TextBoxBorder"
        Me.ctrContraseña.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrContraseña.ButtonCustom.Image = CType(resources.GetObject("ctrContraseña.ButtonCustom.Image"), System.Drawing.Image)
        Me.ctrContraseña.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.CtrlM
        Me.ctrContraseña.ButtonCustom.Visible = True
        Me.ctrContraseña.CanShowPassword = True
        Me.ctrContraseña.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstiloProvider.SetEstilo(Me.ctrContraseña, resources.GetString("ctrContraseña.Estilo"))
        Me.ctrContraseña.FocusHighlightEnabled = True
        Me.ctrContraseña.ForeColor = System.Drawing.Color.Black
        Me.ctrContraseña.Location = New System.Drawing.Point(175, 6)
        Me.ctrContraseña.MaxLength = 10
        Me.ctrContraseña.Name = "ctrContraseña"
        Me.ctrContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.ctrContraseña.PreventEnterBeep = True
        Me.ctrContraseña.Size = New System.Drawing.Size(60, 25)
        Me.ctrContraseña.TabIndex = 38
        Me.ctrContraseña.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrContraseña.TiempoEspera = 1000
        Me.ctrContraseña.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_Style, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrContraseña.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_ctrContraseña_WatermarkText
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(472, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Can&celar"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, resources.GetString("LabelX10.Estilo"))
        Me.LabelX10.Location = New System.Drawing.Point(5, 6)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(49, 20)
        Me.LabelX10.TabIndex = 35
        Me.LabelX10.Text = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_LabelX10_Text
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, resources.GetString("LabelX11.Estilo"))
        Me.LabelX11.Location = New System.Drawing.Point(99, 6)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(70, 20)
        Me.LabelX11.TabIndex = 37
        Me.LabelX11.Text = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_LabelX11_Text
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(371, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Guardar"
        '
        'ctrControl1
        '
        Me.ctrControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrControl1.AutoSelectAll = True
        Me.ctrControl1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrControl1.Border.Class = "TextBoxBorder"
        Me.ctrControl1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrControl1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstiloProvider.SetEstilo(Me.ctrControl1, resources.GetString("ctrControl1.Estilo"))
        Me.ctrControl1.FocusHighlightEnabled = True
        Me.ctrControl1.ForeColor = System.Drawing.Color.Black
        Me.ctrControl1.Location = New System.Drawing.Point(60, 6)
        Me.ctrControl1.MaxLength = 50
        Me.ctrControl1.Name = "ctrControl1"
        Me.ctrControl1.PreventEnterBeep = True
        Me.ctrControl1.Size = New System.Drawing.Size(33, 25)
        Me.ctrControl1.TabIndex = 36
        Me.ctrControl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrControl1.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_Style, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrControl1.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Formularios.ParaCopiar_ctrControl1_WatermarkText
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Curveado
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(559, 346)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrTabControl
        '
        Me.ctrTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTabControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrTabControl.CanReorderTabs = False
        Me.ctrTabControl.ColorScheme.TabBackground = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBackground2 = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
        Me.ctrTabControl.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
        Me.ctrTabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelGenerales)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelOtros)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, resources.GetString("ctrTabControl.Estilo"))
        Me.ctrTabControl.Location = New System.Drawing.Point(11, 12)
        Me.ctrTabControl.Name = "ctrTabControl"
        Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Arial", 9.75!)
        Me.ctrTabControl.SelectedTabIndex = 0
        Me.ctrTabControl.Size = New System.Drawing.Size(537, 324)
        Me.ctrTabControl.Style = CType(11, DevComponents.DotNetBar.eTabStripStyle)
        Me.ctrTabControl.TabIndex = 1
        Me.ctrTabControl.TabLayoutType = CType(1, DevComponents.DotNetBar.eTabLayoutType)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemGenerales)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemOtros)
        Me.ctrTabControl.TabStop = False
        '
        'ctrTabControlPanelGenerales
        '
        Me.ctrTabControlPanelGenerales.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelGenerales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelGenerales, Nothing)
        Me.ctrTabControlPanelGenerales.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelGenerales.Name = "ctrTabControlPanelGenerales"
        Me.ctrTabControlPanelGenerales.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelGenerales.Size = New System.Drawing.Size(537, 295)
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
        'ctrTabItemGenerales
        '
        Me.ctrTabItemGenerales.AttachedControl = Me.ctrTabControlPanelGenerales
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemGenerales, Nothing)
        Me.ctrTabItemGenerales.Name = "ctrTabItemGenerales"
        Me.ctrTabItemGenerales.Text = "Generales"
        '
        'ctrTabControlPanelOtros
        '
        Me.ctrTabControlPanelOtros.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelOtros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelOtros, Nothing)
        Me.ctrTabControlPanelOtros.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelOtros.Name = "ctrTabControlPanelOtros"
        Me.ctrTabControlPanelOtros.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelOtros.Size = New System.Drawing.Size(537, 295)
        Me.ctrTabControlPanelOtros.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelOtros.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelOtros.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelOtros.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelOtros.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelOtros.Style.GradientAngle = 90
        Me.ctrTabControlPanelOtros.TabIndex = 4
        Me.ctrTabControlPanelOtros.TabItem = Me.ctrTabItemOtros
        '
        'ctrTabItemOtros
        '
        Me.ctrTabItemOtros.AttachedControl = Me.ctrTabControlPanelOtros
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemOtros, Nothing)
        Me.ctrTabItemOtros.Name = "ctrTabItemOtros"
        Me.ctrTabItemOtros.Text = "Otros"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ParaCopiar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(569, 520)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = "4.1.1"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ParaCopiar"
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
        Me.ctrButtonsBar.PerformLayout()
        Me.ctrShadowPanel.ResumeLayout(False)
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelOtros As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemOtros As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelGenerales As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemGenerales As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrControl2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrContraseña As Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrControl1 As DevComponents.DotNetBar.Controls.TextBoxX
End Class
End Namespace
