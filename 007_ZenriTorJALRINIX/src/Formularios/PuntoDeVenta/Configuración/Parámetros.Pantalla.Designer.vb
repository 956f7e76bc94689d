Namespace Formularios.PuntoDeVenta.Configuración
    Partial Class Parámetros
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Parámetros))
            Me.ctrPanelBotones = New DevComponents.DotNetBar.PanelEx()
            Me.ctrBotónCancelar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrBotónGuardar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrPanelSombra = New ZenriTor.Core.Forms.Controles.ShadowPanel()
            Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
            Me.ctrPanelTab1 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrTab1Lista9 = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.ctrTab1Etiqueta9 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Lista3 = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.ctrTab1Etiqueta3 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Etiqueta8 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Texto8 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrTab1Etiqueta7 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Texto7 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrTab1Lista6 = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.ctrTab1Etiqueta6 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Etiqueta5 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Texto5 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrTab1Etiqueta4 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Texto4 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrTab1Lista2 = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.ctrTab1Etiqueta2 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Etiqueta1 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab1Interruptor1 = New DevComponents.DotNetBar.Controls.SwitchButton()
            Me.ctrTab1 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrPanelTab5 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrTab5Número2 = New DevComponents.Editors.DoubleInput()
            Me.ctrTab5Etiqueta2 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Etiqueta9 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Etiqueta8 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Texto8 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrTab5Botón = New DevComponents.DotNetBar.ButtonX()
            Me.ctrTab5Número7 = New DevComponents.Editors.DoubleInput()
            Me.ctrTab5Etiqueta7 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Número6 = New DevComponents.Editors.DoubleInput()
            Me.ctrTab5Etiqueta6 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Número5 = New DevComponents.Editors.DoubleInput()
            Me.ctrTab5Etiqueta5 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Lista4 = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.ctrTab5Etiqueta4 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Lista3 = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.ctrTab5Etiqueta3 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Etiqueta1 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab5Texto1 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrTab5 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrPanelTab4 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrTab4Texto = New ZenriTor.Core.Forms.Controles.PasswordTextBoxX()
            Me.ctrTab4 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrPanelTab3 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrTab3Botón = New DevComponents.DotNetBar.ButtonX()
            Me.ctrTab3TabControl = New DevComponents.DotNetBar.TabControl()
            Me.ctrPanelSubTab1 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrSubTab1Etiqueta = New DevComponents.DotNetBar.LabelX()
            Me.ctrSubTab1Interruptor = New DevComponents.DotNetBar.Controls.SwitchButton()
            Me.ctrSubTab1Texto = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrSubTab1 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrPanelSubTab4 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrSubTab4Texto = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrSubTab4 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrPanelSubTab3 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrSubTab3Etiqueta = New DevComponents.DotNetBar.LabelX()
            Me.ctrSubTab3Interruptor = New DevComponents.DotNetBar.Controls.SwitchButton()
            Me.ctrSubTab3Texto = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrSubTab3 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrPanelSubTab2 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrSubTab2Texto = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrSubTab2 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrTab3 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrPanelTab2 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrTab2Etiqueta2 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab2Interruptor2 = New DevComponents.DotNetBar.Controls.SwitchButton()
            Me.ctrTab2Etiqueta1 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab2Interruptor1 = New DevComponents.DotNetBar.Controls.SwitchButton()
            Me.ctrTab2 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrPanelTab6 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrTab6Descripción = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab6Etiqueta = New DevComponents.DotNetBar.LabelX()
            Me.ctrTab6Interruptor = New DevComponents.DotNetBar.Controls.SwitchButton()
            Me.ctrTab6 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrProcesoSegundoPlano = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrPanelWorkArea.SuspendLayout()
            Me.ctrPanelBotones.SuspendLayout()
            Me.ctrPanelSombra.SuspendLayout()
            CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrTabControl.SuspendLayout()
            Me.ctrPanelTab1.SuspendLayout()
            Me.ctrPanelTab5.SuspendLayout()
            CType(Me.ctrTab5Número2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrTab5Número7, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrTab5Número6, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrTab5Número5, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrPanelTab4.SuspendLayout()
            Me.ctrPanelTab3.SuspendLayout()
            CType(Me.ctrTab3TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrTab3TabControl.SuspendLayout()
            Me.ctrPanelSubTab1.SuspendLayout()
            Me.ctrPanelSubTab4.SuspendLayout()
            Me.ctrPanelSubTab3.SuspendLayout()
            Me.ctrPanelSubTab2.SuspendLayout()
            Me.ctrPanelTab2.SuspendLayout()
            Me.ctrPanelTab6.SuspendLayout()
            Me.SuspendLayout()
            '
            'ctrToolBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "")
            Me.ctrToolBar.Size = New System.Drawing.Size(577, 56)
            '
            'ctrToolItemSeradorTítuloIzquierdo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
            '
            'ctrToolItemDescription
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "")
            Me.ctrToolItemDescription.Text = ""
            '
            'ctrToolItemSave
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "")
            Me.ctrToolItemSave.Visible = False
            '
            'ctrToolItemClose
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "")
            Me.ctrToolItemClose.Visible = False
            '
            'ctrToolItemNew
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "")
            Me.ctrToolItemNew.Visible = False
            '
            'ctrToolItemEdit
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "")
            Me.ctrToolItemEdit.Visible = False
            '
            'ctrToolItemDelete
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "")
            Me.ctrToolItemDelete.Visible = False
            '
            'ctrToolItemSearch
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "")
            Me.ctrToolItemSearch.Visible = False
            '
            'ctrToolItemPrint
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "")
            Me.ctrToolItemPrint.Visible = False
            '
            'ctrToolItemSeradorTítuloDerecho
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
            '
            'ctrToolItemEspeciales
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, "")
            '
            'ctrStatusBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "")
            Me.ctrStatusBar.Location = New System.Drawing.Point(0, 561)
            Me.ctrStatusBar.Size = New System.Drawing.Size(577, 25)
            '
            'ctrStatusBarMessage
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "")
            Me.ctrStatusBarMessage.Image = Nothing
            '
            'ctrStatusBarCaracteresDisponibles
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "")
            '
            'ctrStatusBarProgreso
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "")
            '
            'ctrStatusBarRegistro
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "")
            '
            'ctrStatusBarArea1
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "")
            '
            'ctrStatusBarArea2
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "")
            '
            'ctrStatusBarArea3
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "")
            '
            'ctrStatusBarArea4
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "")
            '
            'ctrStatusBarArea5
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "")
            '
            'ctrInformationBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "")
            Me.ctrInformationBar.Size = New System.Drawing.Size(577, 40)
            '
            'ctrPanelWorkArea
            '
            Me.ctrPanelWorkArea.Controls.Add(Me.ctrPanelSombra)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "")
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(577, 422)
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
            Me.ctrAviso.Size = New System.Drawing.Size(484, 55)
            '
            'ctrSuperTooltip
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "")
            '
            'ctrInformationItemTítulo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "")
            Me.ctrInformationItemTítulo.Symbol = ""
            Me.ctrInformationItemTítulo.SymbolSize = 23.0!
            Me.ctrInformationItemTítulo.Text = ""
            '
            'ctrInformationItemDescripción
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "")
            Me.ctrInformationItemDescripción.Image = My.Resources.Configuración
            '
            'ctrPanelBotones
            '
            Me.ctrPanelBotones.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrPanelBotones.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrPanelBotones.Controls.Add(Me.ctrBotónCancelar)
            Me.ctrPanelBotones.Controls.Add(Me.ctrBotónGuardar)
            Me.ctrPanelBotones.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelBotones.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelBotones, "")
            Me.ctrPanelBotones.Location = New System.Drawing.Point(0, 518)
            Me.ctrPanelBotones.Name = "ctrPanelBotones"
            Me.ctrPanelBotones.Size = New System.Drawing.Size(577, 43)
            Me.ctrPanelBotones.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrPanelBotones.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
            Me.ctrPanelBotones.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
            Me.ctrPanelBotones.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelBotones.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
            Me.ctrPanelBotones.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
            Me.ctrPanelBotones.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
            Me.ctrPanelBotones.Style.GradientAngle = 90
            Me.ctrPanelBotones.TabIndex = 1
            '
            'ctrBotónCancelar
            '
            Me.ctrBotónCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrBotónCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrBotónCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrBotónCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónCancelar, "")
            Me.ctrBotónCancelar.Location = New System.Drawing.Point(480, 11)
            Me.ctrBotónCancelar.Name = "ctrBotónCancelar"
            Me.ctrBotónCancelar.Size = New System.Drawing.Size(85, 23)
            Me.ctrBotónCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrBotónCancelar.Symbol = ""
            Me.ctrBotónCancelar.SymbolSize = 10.0!
            Me.ctrBotónCancelar.TabIndex = 2
            Me.ctrBotónCancelar.Text = ""
            '
            'ctrBotónGuardar
            '
            Me.ctrBotónGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrBotónGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrBotónGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrBotónGuardar.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónGuardar, "")
            Me.ctrBotónGuardar.Location = New System.Drawing.Point(379, 11)
            Me.ctrBotónGuardar.Name = "ctrBotónGuardar"
            Me.ctrBotónGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
            Me.ctrBotónGuardar.Size = New System.Drawing.Size(95, 23)
            Me.ctrBotónGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrBotónGuardar.Symbol = ""
            Me.ctrBotónGuardar.SymbolSize = 10.0!
            Me.ctrBotónGuardar.TabIndex = 1
            Me.ctrBotónGuardar.Text = ""
            '
            'ctrPanelSombra
            '
            Me.ctrPanelSombra.Controls.Add(Me.ctrTabControl)
            Me.ctrPanelSombra.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrPanelSombra.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
            Me.ctrPanelSombra.EfectoBorderColor = System.Drawing.Color.Silver
            Me.ctrPanelSombra.EfectoCentralColor = System.Drawing.Color.White
            Me.ctrPanelSombra.EfectoColor = System.Drawing.Color.Gainsboro
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelSombra, "")
            Me.ctrPanelSombra.Location = New System.Drawing.Point(5, 5)
            Me.ctrPanelSombra.Name = "ctrPanelSombra"
            Me.ctrPanelSombra.Padding = New System.Windows.Forms.Padding(15)
            Me.ctrPanelSombra.Size = New System.Drawing.Size(567, 412)
            Me.ctrPanelSombra.TabIndex = 1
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
            Me.ctrTabControl.Controls.Add(Me.ctrPanelTab1)
            Me.ctrTabControl.Controls.Add(Me.ctrPanelTab2)
            Me.ctrTabControl.Controls.Add(Me.ctrPanelTab3)
            Me.ctrTabControl.Controls.Add(Me.ctrPanelTab4)
            Me.ctrTabControl.Controls.Add(Me.ctrPanelTab6)
            Me.ctrTabControl.Controls.Add(Me.ctrPanelTab5)
            Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, "")
            Me.ctrTabControl.Location = New System.Drawing.Point(15, 15)
            Me.ctrTabControl.Name = "ctrTabControl"
            Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("", 9.75!)
            Me.ctrTabControl.SelectedTabIndex = 0
            Me.ctrTabControl.Size = New System.Drawing.Size(537, 382)
            Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.Metro
            Me.ctrTabControl.TabIndex = 1
            Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            Me.ctrTabControl.Tabs.Add(Me.ctrTab1)
            Me.ctrTabControl.Tabs.Add(Me.ctrTab2)
            Me.ctrTabControl.Tabs.Add(Me.ctrTab3)
            Me.ctrTabControl.Tabs.Add(Me.ctrTab4)
            Me.ctrTabControl.Tabs.Add(Me.ctrTab5)
            Me.ctrTabControl.Tabs.Add(Me.ctrTab6)
            Me.ctrTabControl.TabStop = False
            '
            'ctrPanelTab1
            '
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Lista9)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta9)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Lista3)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta3)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta8)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Texto8)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta7)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Texto7)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Lista6)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta6)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta5)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Texto5)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta4)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Texto4)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Lista2)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta2)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Etiqueta1)
            Me.ctrPanelTab1.Controls.Add(Me.ctrTab1Interruptor1)
            Me.ctrPanelTab1.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelTab1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelTab1, Nothing)
            Me.ctrPanelTab1.Location = New System.Drawing.Point(0, 29)
            Me.ctrPanelTab1.Name = "ctrPanelTab1"
            Me.ctrPanelTab1.Padding = New System.Windows.Forms.Padding(1)
            Me.ctrPanelTab1.Size = New System.Drawing.Size(537, 353)
            Me.ctrPanelTab1.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelTab1.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelTab1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelTab1.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelTab1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelTab1.Style.GradientAngle = 90
            Me.ctrPanelTab1.TabIndex = 0
            Me.ctrPanelTab1.TabItem = Me.ctrTab1
            '
            'ctrTab1Lista9
            '
            Me.ctrTab1Lista9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Lista9.AutoExpandOnFocus = False
            Me.ctrTab1Lista9.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab1Lista9.DisplayMember = ""
            Me.ctrTab1Lista9.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrTab1Lista9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Lista9, "")
            Me.ctrTab1Lista9.FormattingEnabled = True
            Me.ctrTab1Lista9.ItemHeight = 20
            Me.ctrTab1Lista9.Location = New System.Drawing.Point(317, 245)
            Me.ctrTab1Lista9.Name = "ctrTab1Lista9"
            Me.ctrTab1Lista9.Size = New System.Drawing.Size(201, 26)
            Me.ctrTab1Lista9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab1Lista9.TabIndex = 16
            Me.ctrTab1Lista9.Visible = False
            Me.ctrTab1Lista9.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab1Lista9.WatermarkText = ""
            '
            'ctrTab1Etiqueta9
            '
            Me.ctrTab1Etiqueta9.AutoSize = True
            Me.ctrTab1Etiqueta9.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta9, "")
            Me.ctrTab1Etiqueta9.Location = New System.Drawing.Point(14, 245)
            Me.ctrTab1Etiqueta9.Name = "ctrTab1Etiqueta9"
            Me.ctrTab1Etiqueta9.Size = New System.Drawing.Size(253, 20)
            Me.ctrTab1Etiqueta9.TabIndex = 15
            Me.ctrTab1Etiqueta9.Text = ""
            Me.ctrTab1Etiqueta9.Visible = False
            '
            'ctrTab1Lista3
            '
            Me.ctrTab1Lista3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Lista3.AutoExpandOnFocus = False
            Me.ctrTab1Lista3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab1Lista3.DisplayMember = ""
            Me.ctrTab1Lista3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrTab1Lista3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Lista3, "")
            Me.ctrTab1Lista3.FormattingEnabled = True
            Me.ctrTab1Lista3.ItemHeight = 20
            Me.ctrTab1Lista3.Location = New System.Drawing.Point(317, 69)
            Me.ctrTab1Lista3.Name = "ctrTab1Lista3"
            Me.ctrTab1Lista3.Size = New System.Drawing.Size(201, 26)
            Me.ctrTab1Lista3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab1Lista3.TabIndex = 5
            Me.ctrTab1Lista3.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab1Lista3.WatermarkText = ""
            '
            'ctrTab1Etiqueta3
            '
            Me.ctrTab1Etiqueta3.AutoSize = True
            Me.ctrTab1Etiqueta3.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta3, "")
            Me.ctrTab1Etiqueta3.Location = New System.Drawing.Point(14, 69)
            Me.ctrTab1Etiqueta3.Name = "ctrTab1Etiqueta3"
            Me.ctrTab1Etiqueta3.Size = New System.Drawing.Size(120, 20)
            Me.ctrTab1Etiqueta3.TabIndex = 4
            Me.ctrTab1Etiqueta3.Text = ""
            '
            'ctrTab1Etiqueta8
            '
            Me.ctrTab1Etiqueta8.AutoSize = True
            Me.ctrTab1Etiqueta8.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta8, "")
            Me.ctrTab1Etiqueta8.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab1Etiqueta8.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab1Etiqueta8.Location = New System.Drawing.Point(14, 217)
            Me.ctrTab1Etiqueta8.Name = "ctrTab1Etiqueta8"
            Me.ctrTab1Etiqueta8.Size = New System.Drawing.Size(234, 20)
            Me.ctrTab1Etiqueta8.TabIndex = 13
            Me.ctrTab1Etiqueta8.Text = ""
            '
            'ctrTab1Texto8
            '
            Me.ctrTab1Texto8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Texto8.Border.Class = ""
            Me.ctrTab1Texto8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab1Texto8.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Texto8, "")
            Me.ctrTab1Texto8.FocusHighlightEnabled = True
            Me.ctrTab1Texto8.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab1Texto8.Location = New System.Drawing.Point(317, 217)
            Me.ctrTab1Texto8.MaxLength = 50
            Me.ctrTab1Texto8.Name = "ctrTab1Texto8"
            Me.ctrTab1Texto8.PreventEnterBeep = True
            Me.ctrTab1Texto8.Size = New System.Drawing.Size(201, 25)
            Me.ctrTab1Texto8.TabIndex = 14
            Me.ctrTab1Texto8.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrTab1Texto8.WatermarkText = ""
            '
            'ctrTab1Etiqueta7
            '
            Me.ctrTab1Etiqueta7.AutoSize = True
            Me.ctrTab1Etiqueta7.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta7, "")
            Me.ctrTab1Etiqueta7.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab1Etiqueta7.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab1Etiqueta7.Location = New System.Drawing.Point(14, 189)
            Me.ctrTab1Etiqueta7.Name = "ctrTab1Etiqueta7"
            Me.ctrTab1Etiqueta7.Size = New System.Drawing.Size(218, 20)
            Me.ctrTab1Etiqueta7.TabIndex = 11
            Me.ctrTab1Etiqueta7.Text = ""
            '
            'ctrTab1Texto7
            '
            Me.ctrTab1Texto7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Texto7.Border.Class = ""
            Me.ctrTab1Texto7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab1Texto7.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Texto7, "")
            Me.ctrTab1Texto7.FocusHighlightEnabled = True
            Me.ctrTab1Texto7.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab1Texto7.Location = New System.Drawing.Point(317, 189)
            Me.ctrTab1Texto7.MaxLength = 30
            Me.ctrTab1Texto7.Name = "ctrTab1Texto7"
            Me.ctrTab1Texto7.PreventEnterBeep = True
            Me.ctrTab1Texto7.Size = New System.Drawing.Size(201, 25)
            Me.ctrTab1Texto7.TabIndex = 12
            Me.ctrTab1Texto7.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrTab1Texto7.WatermarkText = ""
            '
            'ctrTab1Lista6
            '
            Me.ctrTab1Lista6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Lista6.AutoExpandOnFocus = False
            Me.ctrTab1Lista6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab1Lista6.DisplayMember = ""
            Me.ctrTab1Lista6.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrTab1Lista6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Lista6, "")
            Me.ctrTab1Lista6.FormattingEnabled = True
            Me.ctrTab1Lista6.ItemHeight = 20
            Me.ctrTab1Lista6.Location = New System.Drawing.Point(317, 157)
            Me.ctrTab1Lista6.Name = "ctrTab1Lista6"
            Me.ctrTab1Lista6.Size = New System.Drawing.Size(201, 26)
            Me.ctrTab1Lista6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab1Lista6.TabIndex = 10
            Me.ctrTab1Lista6.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab1Lista6.WatermarkText = ""
            '
            'ctrTab1Etiqueta6
            '
            Me.ctrTab1Etiqueta6.AutoSize = True
            Me.ctrTab1Etiqueta6.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta6, "")
            Me.ctrTab1Etiqueta6.Location = New System.Drawing.Point(14, 157)
            Me.ctrTab1Etiqueta6.Name = "ctrTab1Etiqueta6"
            Me.ctrTab1Etiqueta6.Size = New System.Drawing.Size(202, 20)
            Me.ctrTab1Etiqueta6.TabIndex = 9
            Me.ctrTab1Etiqueta6.Text = ""
            '
            'ctrTab1Etiqueta5
            '
            Me.ctrTab1Etiqueta5.AutoSize = True
            Me.ctrTab1Etiqueta5.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta5, "")
            Me.ctrTab1Etiqueta5.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab1Etiqueta5.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab1Etiqueta5.Location = New System.Drawing.Point(14, 129)
            Me.ctrTab1Etiqueta5.Name = "ctrTab1Etiqueta5"
            Me.ctrTab1Etiqueta5.Size = New System.Drawing.Size(110, 20)
            Me.ctrTab1Etiqueta5.TabIndex = 7
            Me.ctrTab1Etiqueta5.Text = ""
            '
            'ctrTab1Texto5
            '
            Me.ctrTab1Texto5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Texto5.Border.Class = ""
            Me.ctrTab1Texto5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab1Texto5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrTab1Texto5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Texto5, "")
            Me.ctrTab1Texto5.FocusHighlightEnabled = True
            Me.ctrTab1Texto5.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab1Texto5.Location = New System.Drawing.Point(317, 129)
            Me.ctrTab1Texto5.MaxLength = 10
            Me.ctrTab1Texto5.Name = "ctrTab1Texto5"
            Me.ctrTab1Texto5.PreventEnterBeep = True
            Me.ctrTab1Texto5.Size = New System.Drawing.Size(201, 25)
            Me.ctrTab1Texto5.TabIndex = 8
            Me.ctrTab1Texto5.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrTab1Texto5.WatermarkText = ""
            '
            'ctrTab1Etiqueta4
            '
            Me.ctrTab1Etiqueta4.AutoSize = True
            Me.ctrTab1Etiqueta4.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta4, "")
            Me.ctrTab1Etiqueta4.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab1Etiqueta4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab1Etiqueta4.Location = New System.Drawing.Point(14, 101)
            Me.ctrTab1Etiqueta4.Name = "ctrTab1Etiqueta4"
            Me.ctrTab1Etiqueta4.Size = New System.Drawing.Size(204, 20)
            Me.ctrTab1Etiqueta4.TabIndex = 5
            Me.ctrTab1Etiqueta4.Text = ""
            '
            'ctrTab1Texto4
            '
            Me.ctrTab1Texto4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Texto4.Border.Class = ""
            Me.ctrTab1Texto4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab1Texto4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrTab1Texto4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Texto4, "")
            Me.ctrTab1Texto4.FocusHighlightEnabled = True
            Me.ctrTab1Texto4.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab1Texto4.Location = New System.Drawing.Point(317, 101)
            Me.ctrTab1Texto4.MaxLength = 20
            Me.ctrTab1Texto4.Name = "ctrTab1Texto4"
            Me.ctrTab1Texto4.PreventEnterBeep = True
            Me.ctrTab1Texto4.Size = New System.Drawing.Size(201, 25)
            Me.ctrTab1Texto4.TabIndex = 6
            Me.ctrTab1Texto4.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrTab1Texto4.WatermarkText = ""
            '
            'ctrTab1Lista2
            '
            Me.ctrTab1Lista2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Lista2.AutoExpandOnFocus = False
            Me.ctrTab1Lista2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab1Lista2.DisplayMember = ""
            Me.ctrTab1Lista2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrTab1Lista2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Lista2, "")
            Me.ctrTab1Lista2.FormattingEnabled = True
            Me.ctrTab1Lista2.ItemHeight = 20
            Me.ctrTab1Lista2.Location = New System.Drawing.Point(317, 38)
            Me.ctrTab1Lista2.Name = "ctrTab1Lista2"
            Me.ctrTab1Lista2.Size = New System.Drawing.Size(201, 26)
            Me.ctrTab1Lista2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab1Lista2.TabIndex = 3
            Me.ctrTab1Lista2.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab1Lista2.WatermarkText = ""
            '
            'ctrTab1Etiqueta2
            '
            Me.ctrTab1Etiqueta2.AutoSize = True
            Me.ctrTab1Etiqueta2.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta2, "")
            Me.ctrTab1Etiqueta2.Location = New System.Drawing.Point(14, 38)
            Me.ctrTab1Etiqueta2.Name = "ctrTab1Etiqueta2"
            Me.ctrTab1Etiqueta2.Size = New System.Drawing.Size(122, 20)
            Me.ctrTab1Etiqueta2.TabIndex = 2
            Me.ctrTab1Etiqueta2.Text = ""
            '
            'ctrTab1Etiqueta1
            '
            Me.ctrTab1Etiqueta1.AutoSize = True
            Me.ctrTab1Etiqueta1.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab1Etiqueta1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Etiqueta1, "")
            Me.ctrTab1Etiqueta1.Location = New System.Drawing.Point(14, 10)
            Me.ctrTab1Etiqueta1.Name = "ctrTab1Etiqueta1"
            Me.ctrTab1Etiqueta1.Size = New System.Drawing.Size(164, 20)
            Me.ctrTab1Etiqueta1.TabIndex = 0
            Me.ctrTab1Etiqueta1.Text = ""
            '
            'ctrTab1Interruptor1
            '
            Me.ctrTab1Interruptor1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab1Interruptor1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1Interruptor1, "")
            Me.ctrTab1Interruptor1.Location = New System.Drawing.Point(444, 10)
            Me.ctrTab1Interruptor1.Name = "ctrTab1Interruptor1"
            Me.ctrTab1Interruptor1.OffText = ""
            Me.ctrTab1Interruptor1.OnText = ""
            Me.ctrTab1Interruptor1.Size = New System.Drawing.Size(74, 22)
            Me.ctrTab1Interruptor1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab1Interruptor1.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.ctrTab1Interruptor1.TabIndex = 1
            '
            'ctrTab1
            '
            Me.ctrTab1.AttachedControl = Me.ctrPanelTab1
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab1, Nothing)
            Me.ctrTab1.Name = "ctrTab1"
            Me.ctrTab1.Text = ""
            '
            'ctrPanelTab5
            '
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Número2)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta2)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta9)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta8)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Texto8)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Botón)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Número7)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta7)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Número6)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta6)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Número5)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta5)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Lista4)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta4)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Lista3)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta3)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Etiqueta1)
            Me.ctrPanelTab5.Controls.Add(Me.ctrTab5Texto1)
            Me.ctrPanelTab5.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelTab5.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelTab5, Nothing)
            Me.ctrPanelTab5.Location = New System.Drawing.Point(0, 29)
            Me.ctrPanelTab5.Name = "ctrPanelTab5"
            Me.ctrPanelTab5.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrPanelTab5.Size = New System.Drawing.Size(537, 353)
            Me.ctrPanelTab5.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelTab5.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelTab5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelTab5.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelTab5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelTab5.Style.GradientAngle = 90
            Me.ctrPanelTab5.TabIndex = 0
            Me.ctrPanelTab5.TabItem = Me.ctrTab5
            '
            'ctrTab5Número2
            '
            Me.ctrTab5Número2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Número2.BackgroundStyle.Class = ""
            Me.ctrTab5Número2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab5Número2.ButtonCustom.Enabled = False
            Me.ctrTab5Número2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrTab5Número2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab5Número2.DisplayFormat = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Número2, "")
            Me.ctrTab5Número2.FocusHighlightEnabled = True
            Me.ctrTab5Número2.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Número2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Número2.Increment = 1.0R
            Me.ctrTab5Número2.Location = New System.Drawing.Point(460, 38)
            Me.ctrTab5Número2.MaxValue = 9999999.0R
            Me.ctrTab5Número2.MinValue = 0R
            Me.ctrTab5Número2.Name = "ctrTab5Número2"
            Me.ctrTab5Número2.Size = New System.Drawing.Size(58, 25)
            Me.ctrTab5Número2.TabIndex = 3
            Me.ctrTab5Número2.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab5Número2.WatermarkText = ""
            '
            'ctrTab5Etiqueta2
            '
            Me.ctrTab5Etiqueta2.AutoSize = True
            Me.ctrTab5Etiqueta2.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta2, "")
            Me.ctrTab5Etiqueta2.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Etiqueta2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta2.Location = New System.Drawing.Point(14, 38)
            Me.ctrTab5Etiqueta2.Name = "ctrTab5Etiqueta2"
            Me.ctrTab5Etiqueta2.Size = New System.Drawing.Size(51, 20)
            Me.ctrTab5Etiqueta2.TabIndex = 2
            Me.ctrTab5Etiqueta2.Text = ""
            '
            'ctrTab5Etiqueta9
            '
            Me.ctrTab5Etiqueta9.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta9, "")
            Me.ctrTab5Etiqueta9.Font = New System.Drawing.Font("", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrTab5Etiqueta9.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta9.Location = New System.Drawing.Point(11, 299)
            Me.ctrTab5Etiqueta9.Name = "ctrTab5Etiqueta9"
            Me.ctrTab5Etiqueta9.Size = New System.Drawing.Size(338, 51)
            Me.ctrTab5Etiqueta9.TabIndex = 15
            Me.ctrTab5Etiqueta9.Text = ""
            '
            'ctrTab5Etiqueta8
            '
            Me.ctrTab5Etiqueta8.AutoSize = True
            Me.ctrTab5Etiqueta8.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta8, "")
            Me.ctrTab5Etiqueta8.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Etiqueta8.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta8.Location = New System.Drawing.Point(14, 226)
            Me.ctrTab5Etiqueta8.Name = "ctrTab5Etiqueta8"
            Me.ctrTab5Etiqueta8.Size = New System.Drawing.Size(295, 20)
            Me.ctrTab5Etiqueta8.TabIndex = 14
            Me.ctrTab5Etiqueta8.Text = ""
            '
            'ctrTab5Texto8
            '
            Me.ctrTab5Texto8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Texto8.Border.Class = ""
            Me.ctrTab5Texto8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab5Texto8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrTab5Texto8.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Texto8, "")
            Me.ctrTab5Texto8.FocusHighlightEnabled = True
            Me.ctrTab5Texto8.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Texto8.Location = New System.Drawing.Point(381, 226)
            Me.ctrTab5Texto8.MaxLength = 20
            Me.ctrTab5Texto8.Name = "ctrTab5Texto8"
            Me.ctrTab5Texto8.PreventEnterBeep = True
            Me.ctrTab5Texto8.Size = New System.Drawing.Size(137, 25)
            Me.ctrTab5Texto8.TabIndex = 15
            Me.ctrTab5Texto8.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrTab5Texto8.WatermarkText = ""
            '
            'ctrTab5Botón
            '
            Me.ctrTab5Botón.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrTab5Botón.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Botón.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrTab5Botón.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Botón, "")
            Me.ctrTab5Botón.Location = New System.Drawing.Point(384, 320)
            Me.ctrTab5Botón.Name = "ctrTab5Botón"
            Me.ctrTab5Botón.Size = New System.Drawing.Size(134, 23)
            Me.ctrTab5Botón.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab5Botón.Symbol = ""
            Me.ctrTab5Botón.SymbolSize = 10.0!
            Me.ctrTab5Botón.TabIndex = 16
            Me.ctrTab5Botón.Text = ""
            '
            'ctrTab5Número7
            '
            Me.ctrTab5Número7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Número7.BackgroundStyle.Class = ""
            Me.ctrTab5Número7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab5Número7.ButtonCustom.Enabled = False
            Me.ctrTab5Número7.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrTab5Número7.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab5Número7.DisplayFormat = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Número7, "")
            Me.ctrTab5Número7.FocusHighlightEnabled = True
            Me.ctrTab5Número7.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Número7.Increment = 1.0R
            Me.ctrTab5Número7.Location = New System.Drawing.Point(460, 195)
            Me.ctrTab5Número7.MaxValue = 9999.0R
            Me.ctrTab5Número7.MinValue = 0R
            Me.ctrTab5Número7.Name = "ctrTab5Número7"
            Me.ctrTab5Número7.Size = New System.Drawing.Size(58, 25)
            Me.ctrTab5Número7.TabIndex = 13
            Me.ctrTab5Número7.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab5Número7.WatermarkText = ""
            '
            'ctrTab5Etiqueta7
            '
            Me.ctrTab5Etiqueta7.AutoSize = True
            Me.ctrTab5Etiqueta7.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta7, "")
            Me.ctrTab5Etiqueta7.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Etiqueta7.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta7.Location = New System.Drawing.Point(14, 195)
            Me.ctrTab5Etiqueta7.Name = "ctrTab5Etiqueta7"
            Me.ctrTab5Etiqueta7.Size = New System.Drawing.Size(149, 20)
            Me.ctrTab5Etiqueta7.TabIndex = 12
            Me.ctrTab5Etiqueta7.Text = ""
            '
            'ctrTab5Número6
            '
            Me.ctrTab5Número6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Número6.BackgroundStyle.Class = ""
            Me.ctrTab5Número6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab5Número6.ButtonCustom.Enabled = False
            Me.ctrTab5Número6.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrTab5Número6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab5Número6.DisplayFormat = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Número6, "")
            Me.ctrTab5Número6.FocusHighlightEnabled = True
            Me.ctrTab5Número6.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Número6.Increment = 1.0R
            Me.ctrTab5Número6.Location = New System.Drawing.Point(460, 164)
            Me.ctrTab5Número6.MaxValue = 9999.0R
            Me.ctrTab5Número6.MinValue = 0R
            Me.ctrTab5Número6.Name = "ctrTab5Número6"
            Me.ctrTab5Número6.Size = New System.Drawing.Size(58, 25)
            Me.ctrTab5Número6.TabIndex = 11
            Me.ctrTab5Número6.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab5Número6.WatermarkText = ""
            '
            'ctrTab5Etiqueta6
            '
            Me.ctrTab5Etiqueta6.AutoSize = True
            Me.ctrTab5Etiqueta6.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta6, "")
            Me.ctrTab5Etiqueta6.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Etiqueta6.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta6.Location = New System.Drawing.Point(14, 164)
            Me.ctrTab5Etiqueta6.Name = "ctrTab5Etiqueta6"
            Me.ctrTab5Etiqueta6.Size = New System.Drawing.Size(157, 20)
            Me.ctrTab5Etiqueta6.TabIndex = 10
            Me.ctrTab5Etiqueta6.Text = ""
            '
            'ctrTab5Número5
            '
            Me.ctrTab5Número5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Número5.BackgroundStyle.Class = ""
            Me.ctrTab5Número5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab5Número5.ButtonCustom.Enabled = False
            Me.ctrTab5Número5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrTab5Número5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab5Número5.DisplayFormat = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Número5, "")
            Me.ctrTab5Número5.FocusHighlightEnabled = True
            Me.ctrTab5Número5.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Número5.Increment = 1.0R
            Me.ctrTab5Número5.Location = New System.Drawing.Point(460, 133)
            Me.ctrTab5Número5.MaxValue = 8.0R
            Me.ctrTab5Número5.MinValue = 5.0R
            Me.ctrTab5Número5.Name = "ctrTab5Número5"
            Me.ctrTab5Número5.Size = New System.Drawing.Size(58, 25)
            Me.ctrTab5Número5.TabIndex = 9
            Me.ctrTab5Número5.Value = 5.0R
            Me.ctrTab5Número5.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab5Número5.WatermarkText = ""
            '
            'ctrTab5Etiqueta5
            '
            Me.ctrTab5Etiqueta5.AutoSize = True
            Me.ctrTab5Etiqueta5.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta5, "")
            Me.ctrTab5Etiqueta5.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Etiqueta5.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta5.Location = New System.Drawing.Point(14, 133)
            Me.ctrTab5Etiqueta5.Name = "ctrTab5Etiqueta5"
            Me.ctrTab5Etiqueta5.Size = New System.Drawing.Size(79, 20)
            Me.ctrTab5Etiqueta5.TabIndex = 8
            Me.ctrTab5Etiqueta5.Text = ""
            '
            'ctrTab5Lista4
            '
            Me.ctrTab5Lista4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Lista4.AutoExpandOnFocus = False
            Me.ctrTab5Lista4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab5Lista4.DisplayMember = ""
            Me.ctrTab5Lista4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrTab5Lista4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Lista4, "")
            Me.ctrTab5Lista4.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Lista4.FormattingEnabled = True
            Me.ctrTab5Lista4.ItemHeight = 20
            Me.ctrTab5Lista4.Location = New System.Drawing.Point(381, 101)
            Me.ctrTab5Lista4.Name = "ctrTab5Lista4"
            Me.ctrTab5Lista4.Size = New System.Drawing.Size(137, 26)
            Me.ctrTab5Lista4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab5Lista4.TabIndex = 7
            Me.ctrTab5Lista4.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab5Lista4.WatermarkText = ""
            '
            'ctrTab5Etiqueta4
            '
            Me.ctrTab5Etiqueta4.AutoSize = True
            Me.ctrTab5Etiqueta4.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta4, "")
            Me.ctrTab5Etiqueta4.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Etiqueta4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta4.Location = New System.Drawing.Point(14, 101)
            Me.ctrTab5Etiqueta4.Name = "ctrTab5Etiqueta4"
            Me.ctrTab5Etiqueta4.Size = New System.Drawing.Size(87, 20)
            Me.ctrTab5Etiqueta4.TabIndex = 6
            Me.ctrTab5Etiqueta4.Text = ""
            '
            'ctrTab5Lista3
            '
            Me.ctrTab5Lista3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Lista3.AutoExpandOnFocus = False
            Me.ctrTab5Lista3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTab5Lista3.DisplayMember = ""
            Me.ctrTab5Lista3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrTab5Lista3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Lista3, "")
            Me.ctrTab5Lista3.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Lista3.FormattingEnabled = True
            Me.ctrTab5Lista3.ItemHeight = 20
            Me.ctrTab5Lista3.Location = New System.Drawing.Point(381, 69)
            Me.ctrTab5Lista3.Name = "ctrTab5Lista3"
            Me.ctrTab5Lista3.Size = New System.Drawing.Size(137, 26)
            Me.ctrTab5Lista3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab5Lista3.TabIndex = 5
            Me.ctrTab5Lista3.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab5Lista3.WatermarkText = ""
            '
            'ctrTab5Etiqueta3
            '
            Me.ctrTab5Etiqueta3.AutoSize = True
            Me.ctrTab5Etiqueta3.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta3, "")
            Me.ctrTab5Etiqueta3.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Etiqueta3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta3.Location = New System.Drawing.Point(14, 69)
            Me.ctrTab5Etiqueta3.Name = "ctrTab5Etiqueta3"
            Me.ctrTab5Etiqueta3.Size = New System.Drawing.Size(49, 20)
            Me.ctrTab5Etiqueta3.TabIndex = 4
            Me.ctrTab5Etiqueta3.Text = ""
            '
            'ctrTab5Etiqueta1
            '
            Me.ctrTab5Etiqueta1.AutoSize = True
            Me.ctrTab5Etiqueta1.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab5Etiqueta1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Etiqueta1, "")
            Me.ctrTab5Etiqueta1.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Etiqueta1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTab5Etiqueta1.Location = New System.Drawing.Point(14, 10)
            Me.ctrTab5Etiqueta1.Name = "ctrTab5Etiqueta1"
            Me.ctrTab5Etiqueta1.Size = New System.Drawing.Size(43, 20)
            Me.ctrTab5Etiqueta1.TabIndex = 0
            Me.ctrTab5Etiqueta1.Text = ""
            '
            'ctrTab5Texto1
            '
            Me.ctrTab5Texto1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab5Texto1.Border.Class = ""
            Me.ctrTab5Texto1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab5Texto1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrTab5Texto1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5Texto1, "")
            Me.ctrTab5Texto1.FocusHighlightEnabled = True
            Me.ctrTab5Texto1.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrTab5Texto1.Location = New System.Drawing.Point(460, 10)
            Me.ctrTab5Texto1.MaxLength = 20
            Me.ctrTab5Texto1.Name = "ctrTab5Texto1"
            Me.ctrTab5Texto1.PreventEnterBeep = True
            Me.ctrTab5Texto1.Size = New System.Drawing.Size(58, 25)
            Me.ctrTab5Texto1.TabIndex = 0
            Me.ctrTab5Texto1.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrTab5Texto1.WatermarkText = ""
            '
            'ctrTab5
            '
            Me.ctrTab5.AttachedControl = Me.ctrPanelTab5
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab5, Nothing)
            Me.ctrTab5.Name = "ctrTab5"
            Me.ctrTab5.Text = ""
            '
            'ctrPanelTab4
            '
            Me.ctrPanelTab4.Controls.Add(Me.ctrTab4Texto)
            Me.ctrPanelTab4.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelTab4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelTab4, Nothing)
            Me.ctrPanelTab4.Location = New System.Drawing.Point(0, 29)
            Me.ctrPanelTab4.Name = "ctrPanelTab4"
            Me.ctrPanelTab4.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrPanelTab4.Size = New System.Drawing.Size(537, 353)
            Me.ctrPanelTab4.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelTab4.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelTab4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelTab4.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelTab4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelTab4.Style.GradientAngle = 90
            Me.ctrPanelTab4.TabIndex = 18
            Me.ctrPanelTab4.TabItem = Me.ctrTab4
            '
            'ctrTab4Texto
            '
            Me.ctrTab4Texto.AcceptsReturn = True
            Me.ctrTab4Texto.BackColor = System.Drawing.Color.White
            Me.ctrTab4Texto.Border.Class = ""
            Me.ctrTab4Texto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTab4Texto.ButtonCustom.Image = CType(resources.GetObject("ctrTab4Texto.ButtonCustom.Image"), System.Drawing.Image)
            Me.ctrTab4Texto.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.CtrlM
            Me.ctrTab4Texto.ButtonCustom.Visible = True
            Me.ctrTab4Texto.CanShowPassword = True
            Me.ctrTab4Texto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrTab4Texto.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab4Texto, "")
            Me.ctrTab4Texto.Location = New System.Drawing.Point(10, 10)
            Me.ctrTab4Texto.MaxLength = 1000
            Me.ctrTab4Texto.Multiline = True
            Me.ctrTab4Texto.Name = "ctrTab4Texto"
            Me.ctrTab4Texto.PasswordChar = "●"c
            Me.ctrTab4Texto.PreventEnterBeep = True
            Me.ctrTab4Texto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.ctrTab4Texto.Size = New System.Drawing.Size(517, 333)
            Me.ctrTab4Texto.TabIndex = 2
            Me.ctrTab4Texto.TiempoEspera = 2000
            Me.ctrTab4Texto.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTab4Texto.WatermarkText = ""
            Me.ctrTab4Texto.WordWrap = False
            '
            'ctrTab4
            '
            Me.ctrTab4.AttachedControl = Me.ctrPanelTab4
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab4, Nothing)
            Me.ctrTab4.Name = "ctrTab4"
            Me.ctrTab4.Text = ""
            '
            'ctrPanelTab3
            '
            Me.ctrPanelTab3.Controls.Add(Me.ctrTab3Botón)
            Me.ctrPanelTab3.Controls.Add(Me.ctrTab3TabControl)
            Me.ctrPanelTab3.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelTab3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelTab3, Nothing)
            Me.ctrPanelTab3.Location = New System.Drawing.Point(0, 29)
            Me.ctrPanelTab3.Name = "ctrPanelTab3"
            Me.ctrPanelTab3.Padding = New System.Windows.Forms.Padding(1)
            Me.ctrPanelTab3.Size = New System.Drawing.Size(537, 353)
            Me.ctrPanelTab3.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelTab3.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelTab3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelTab3.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelTab3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelTab3.Style.GradientAngle = 90
            Me.ctrPanelTab3.TabIndex = 8
            Me.ctrPanelTab3.TabItem = Me.ctrTab3
            '
            'ctrTab3Botón
            '
            Me.ctrTab3Botón.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrTab3Botón.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab3Botón.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrTab3Botón.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab3Botón, "")
            Me.ctrTab3Botón.Location = New System.Drawing.Point(371, 326)
            Me.ctrTab3Botón.Name = "ctrTab3Botón"
            Me.ctrTab3Botón.Size = New System.Drawing.Size(134, 23)
            Me.ctrTab3Botón.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab3Botón.Symbol = ""
            Me.ctrTab3Botón.SymbolSize = 10.0!
            Me.ctrTab3Botón.TabIndex = 8
            Me.ctrTab3Botón.Text = ""
            '
            'ctrTab3TabControl
            '
            Me.ctrTab3TabControl.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab3TabControl.CanReorderTabs = False
            Me.ctrTab3TabControl.ColorScheme.TabBackground = System.Drawing.Color.White
            Me.ctrTab3TabControl.ColorScheme.TabBackground2 = System.Drawing.Color.White
            Me.ctrTab3TabControl.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
            Me.ctrTab3TabControl.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
            Me.ctrTab3TabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
            Me.ctrTab3TabControl.Controls.Add(Me.ctrPanelSubTab1)
            Me.ctrTab3TabControl.Controls.Add(Me.ctrPanelSubTab4)
            Me.ctrTab3TabControl.Controls.Add(Me.ctrPanelSubTab3)
            Me.ctrTab3TabControl.Controls.Add(Me.ctrPanelSubTab2)
            Me.ctrTab3TabControl.Dock = System.Windows.Forms.DockStyle.Top
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab3TabControl, "")
            Me.ctrTab3TabControl.Location = New System.Drawing.Point(1, 1)
            Me.ctrTab3TabControl.Name = "ctrTab3TabControl"
            Me.ctrTab3TabControl.SelectedTabFont = New System.Drawing.Font("", 9.75!)
            Me.ctrTab3TabControl.SelectedTabIndex = 0
            Me.ctrTab3TabControl.Size = New System.Drawing.Size(535, 319)
            Me.ctrTab3TabControl.Style = DevComponents.DotNetBar.eTabStripStyle.Metro
            Me.ctrTab3TabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Right
            Me.ctrTab3TabControl.TabIndex = 2
            Me.ctrTab3TabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            Me.ctrTab3TabControl.Tabs.Add(Me.ctrSubTab1)
            Me.ctrTab3TabControl.Tabs.Add(Me.ctrSubTab2)
            Me.ctrTab3TabControl.Tabs.Add(Me.ctrSubTab3)
            Me.ctrTab3TabControl.Tabs.Add(Me.ctrSubTab4)
            Me.ctrTab3TabControl.TabStop = False
            '
            'ctrPanelSubTab1
            '
            Me.ctrPanelSubTab1.Controls.Add(Me.ctrSubTab1Etiqueta)
            Me.ctrPanelSubTab1.Controls.Add(Me.ctrSubTab1Interruptor)
            Me.ctrPanelSubTab1.Controls.Add(Me.ctrSubTab1Texto)
            Me.ctrPanelSubTab1.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelSubTab1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelSubTab1, Nothing)
            Me.ctrPanelSubTab1.Location = New System.Drawing.Point(0, 0)
            Me.ctrPanelSubTab1.Name = "ctrPanelSubTab1"
            Me.ctrPanelSubTab1.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
            Me.ctrPanelSubTab1.Size = New System.Drawing.Size(504, 319)
            Me.ctrPanelSubTab1.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelSubTab1.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelSubTab1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelSubTab1.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelSubTab1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelSubTab1.Style.GradientAngle = 180
            Me.ctrPanelSubTab1.TabIndex = 0
            Me.ctrPanelSubTab1.TabItem = Me.ctrSubTab1
            '
            'ctrSubTab1Etiqueta
            '
            Me.ctrSubTab1Etiqueta.AutoSize = True
            Me.ctrSubTab1Etiqueta.BackColor = System.Drawing.Color.Transparent
            Me.ctrSubTab1Etiqueta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab1Etiqueta, "")
            Me.ctrSubTab1Etiqueta.Location = New System.Drawing.Point(13, 13)
            Me.ctrSubTab1Etiqueta.Name = "ctrSubTab1Etiqueta"
            Me.ctrSubTab1Etiqueta.Size = New System.Drawing.Size(337, 20)
            Me.ctrSubTab1Etiqueta.TabIndex = 0
            Me.ctrSubTab1Etiqueta.Text = ""
            '
            'ctrSubTab1Interruptor
            '
            Me.ctrSubTab1Interruptor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrSubTab1Interruptor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab1Interruptor, "")
            Me.ctrSubTab1Interruptor.Location = New System.Drawing.Point(428, 13)
            Me.ctrSubTab1Interruptor.Name = "ctrSubTab1Interruptor"
            Me.ctrSubTab1Interruptor.OffText = ""
            Me.ctrSubTab1Interruptor.OnText = ""
            Me.ctrSubTab1Interruptor.Size = New System.Drawing.Size(74, 22)
            Me.ctrSubTab1Interruptor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrSubTab1Interruptor.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.ctrSubTab1Interruptor.TabIndex = 1
            '
            'ctrSubTab1Texto
            '
            Me.ctrSubTab1Texto.AcceptsReturn = True
            Me.ctrSubTab1Texto.BackColor = System.Drawing.Color.White
            Me.ctrSubTab1Texto.Border.Class = ""
            Me.ctrSubTab1Texto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrSubTab1Texto.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab1Texto, "")
            Me.ctrSubTab1Texto.FocusHighlightEnabled = True
            Me.ctrSubTab1Texto.Font = New System.Drawing.Font("", 8.0!)
            Me.ctrSubTab1Texto.ForeColor = System.Drawing.Color.Black
            Me.ctrSubTab1Texto.Location = New System.Drawing.Point(10, 41)
            Me.ctrSubTab1Texto.MaxLength = 10000
            Me.ctrSubTab1Texto.Multiline = True
            Me.ctrSubTab1Texto.Name = "ctrSubTab1Texto"
            Me.ctrSubTab1Texto.PreventEnterBeep = True
            Me.ctrSubTab1Texto.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.ctrSubTab1Texto.Size = New System.Drawing.Size(493, 277)
            Me.ctrSubTab1Texto.TabIndex = 2
            Me.ctrSubTab1Texto.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrSubTab1Texto.WatermarkText = ""
            Me.ctrSubTab1Texto.WordWrap = False
            '
            'ctrSubTab1
            '
            Me.ctrSubTab1.AttachedControl = Me.ctrPanelSubTab1
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab1, Nothing)
            Me.ctrSubTab1.Name = "ctrSubTab1"
            Me.ctrSubTab1.Text = ""
            '
            'ctrPanelSubTab4
            '
            Me.ctrPanelSubTab4.Controls.Add(Me.ctrSubTab4Texto)
            Me.ctrPanelSubTab4.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelSubTab4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelSubTab4, Nothing)
            Me.ctrPanelSubTab4.Location = New System.Drawing.Point(0, 0)
            Me.ctrPanelSubTab4.Name = "ctrPanelSubTab4"
            Me.ctrPanelSubTab4.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
            Me.ctrPanelSubTab4.Size = New System.Drawing.Size(504, 319)
            Me.ctrPanelSubTab4.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelSubTab4.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelSubTab4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelSubTab4.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelSubTab4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelSubTab4.Style.GradientAngle = 180
            Me.ctrPanelSubTab4.TabIndex = 15
            Me.ctrPanelSubTab4.TabItem = Me.ctrSubTab4
            '
            'ctrSubTab4Texto
            '
            Me.ctrSubTab4Texto.AcceptsReturn = True
            Me.ctrSubTab4Texto.BackColor = System.Drawing.Color.White
            Me.ctrSubTab4Texto.Border.Class = ""
            Me.ctrSubTab4Texto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrSubTab4Texto.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab4Texto, "")
            Me.ctrSubTab4Texto.FocusHighlightEnabled = True
            Me.ctrSubTab4Texto.Font = New System.Drawing.Font("", 8.0!)
            Me.ctrSubTab4Texto.ForeColor = System.Drawing.Color.Black
            Me.ctrSubTab4Texto.Location = New System.Drawing.Point(10, 10)
            Me.ctrSubTab4Texto.MaxLength = 10000
            Me.ctrSubTab4Texto.Multiline = True
            Me.ctrSubTab4Texto.Name = "ctrSubTab4Texto"
            Me.ctrSubTab4Texto.PreventEnterBeep = True
            Me.ctrSubTab4Texto.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.ctrSubTab4Texto.Size = New System.Drawing.Size(493, 308)
            Me.ctrSubTab4Texto.TabIndex = 2
            Me.ctrSubTab4Texto.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrSubTab4Texto.WatermarkText = ""
            Me.ctrSubTab4Texto.WordWrap = False
            '
            'ctrSubTab4
            '
            Me.ctrSubTab4.AttachedControl = Me.ctrPanelSubTab4
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab4, Nothing)
            Me.ctrSubTab4.Name = "ctrSubTab4"
            Me.ctrSubTab4.Text = ""
            '
            'ctrPanelSubTab3
            '
            Me.ctrPanelSubTab3.Controls.Add(Me.ctrSubTab3Etiqueta)
            Me.ctrPanelSubTab3.Controls.Add(Me.ctrSubTab3Interruptor)
            Me.ctrPanelSubTab3.Controls.Add(Me.ctrSubTab3Texto)
            Me.ctrPanelSubTab3.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelSubTab3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelSubTab3, Nothing)
            Me.ctrPanelSubTab3.Location = New System.Drawing.Point(0, 0)
            Me.ctrPanelSubTab3.Name = "ctrPanelSubTab3"
            Me.ctrPanelSubTab3.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
            Me.ctrPanelSubTab3.Size = New System.Drawing.Size(504, 319)
            Me.ctrPanelSubTab3.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelSubTab3.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelSubTab3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelSubTab3.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelSubTab3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelSubTab3.Style.GradientAngle = 180
            Me.ctrPanelSubTab3.TabIndex = 8
            Me.ctrPanelSubTab3.TabItem = Me.ctrSubTab3
            '
            'ctrSubTab3Etiqueta
            '
            Me.ctrSubTab3Etiqueta.AutoSize = True
            Me.ctrSubTab3Etiqueta.BackColor = System.Drawing.Color.Transparent
            Me.ctrSubTab3Etiqueta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab3Etiqueta, "")
            Me.ctrSubTab3Etiqueta.Location = New System.Drawing.Point(13, 13)
            Me.ctrSubTab3Etiqueta.Name = "ctrSubTab3Etiqueta"
            Me.ctrSubTab3Etiqueta.Size = New System.Drawing.Size(317, 20)
            Me.ctrSubTab3Etiqueta.TabIndex = 3
            Me.ctrSubTab3Etiqueta.Text = ""
            '
            'ctrSubTab3Interruptor
            '
            Me.ctrSubTab3Interruptor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrSubTab3Interruptor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab3Interruptor, "")
            Me.ctrSubTab3Interruptor.Location = New System.Drawing.Point(428, 13)
            Me.ctrSubTab3Interruptor.Name = "ctrSubTab3Interruptor"
            Me.ctrSubTab3Interruptor.OffText = ""
            Me.ctrSubTab3Interruptor.OnText = ""
            Me.ctrSubTab3Interruptor.Size = New System.Drawing.Size(74, 22)
            Me.ctrSubTab3Interruptor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrSubTab3Interruptor.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.ctrSubTab3Interruptor.TabIndex = 4
            '
            'ctrSubTab3Texto
            '
            Me.ctrSubTab3Texto.AcceptsReturn = True
            Me.ctrSubTab3Texto.BackColor = System.Drawing.Color.White
            Me.ctrSubTab3Texto.Border.Class = ""
            Me.ctrSubTab3Texto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrSubTab3Texto.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab3Texto, "")
            Me.ctrSubTab3Texto.FocusHighlightEnabled = True
            Me.ctrSubTab3Texto.Font = New System.Drawing.Font("", 8.0!)
            Me.ctrSubTab3Texto.ForeColor = System.Drawing.Color.Black
            Me.ctrSubTab3Texto.Location = New System.Drawing.Point(10, 41)
            Me.ctrSubTab3Texto.MaxLength = 10000
            Me.ctrSubTab3Texto.Multiline = True
            Me.ctrSubTab3Texto.Name = "ctrSubTab3Texto"
            Me.ctrSubTab3Texto.PreventEnterBeep = True
            Me.ctrSubTab3Texto.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.ctrSubTab3Texto.Size = New System.Drawing.Size(493, 277)
            Me.ctrSubTab3Texto.TabIndex = 2
            Me.ctrSubTab3Texto.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrSubTab3Texto.WatermarkText = ""
            Me.ctrSubTab3Texto.WordWrap = False
            '
            'ctrSubTab3
            '
            Me.ctrSubTab3.AttachedControl = Me.ctrPanelSubTab3
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab3, Nothing)
            Me.ctrSubTab3.Name = "ctrSubTab3"
            Me.ctrSubTab3.Text = ""
            '
            'ctrPanelSubTab2
            '
            Me.ctrPanelSubTab2.Controls.Add(Me.ctrSubTab2Texto)
            Me.ctrPanelSubTab2.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelSubTab2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelSubTab2, Nothing)
            Me.ctrPanelSubTab2.Location = New System.Drawing.Point(0, 0)
            Me.ctrPanelSubTab2.Name = "ctrPanelSubTab2"
            Me.ctrPanelSubTab2.Padding = New System.Windows.Forms.Padding(10, 10, 1, 1)
            Me.ctrPanelSubTab2.Size = New System.Drawing.Size(504, 319)
            Me.ctrPanelSubTab2.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelSubTab2.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelSubTab2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelSubTab2.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelSubTab2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelSubTab2.Style.GradientAngle = 180
            Me.ctrPanelSubTab2.TabIndex = 4
            Me.ctrPanelSubTab2.TabItem = Me.ctrSubTab2
            '
            'ctrSubTab2Texto
            '
            Me.ctrSubTab2Texto.AcceptsReturn = True
            Me.ctrSubTab2Texto.BackColor = System.Drawing.Color.White
            Me.ctrSubTab2Texto.Border.Class = ""
            Me.ctrSubTab2Texto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrSubTab2Texto.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab2Texto, "")
            Me.ctrSubTab2Texto.FocusHighlightEnabled = True
            Me.ctrSubTab2Texto.Font = New System.Drawing.Font("", 8.0!)
            Me.ctrSubTab2Texto.ForeColor = System.Drawing.Color.Black
            Me.ctrSubTab2Texto.Location = New System.Drawing.Point(10, 10)
            Me.ctrSubTab2Texto.MaxLength = 10000
            Me.ctrSubTab2Texto.Multiline = True
            Me.ctrSubTab2Texto.Name = "ctrSubTab2Texto"
            Me.ctrSubTab2Texto.PreventEnterBeep = True
            Me.ctrSubTab2Texto.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.ctrSubTab2Texto.Size = New System.Drawing.Size(493, 308)
            Me.ctrSubTab2Texto.TabIndex = 2
            Me.ctrSubTab2Texto.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrSubTab2Texto.WatermarkText = ""
            Me.ctrSubTab2Texto.WordWrap = False
            '
            'ctrSubTab2
            '
            Me.ctrSubTab2.AttachedControl = Me.ctrPanelSubTab2
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTab2, Nothing)
            Me.ctrSubTab2.Name = "ctrSubTab2"
            Me.ctrSubTab2.Text = ""
            '
            'ctrTab3
            '
            Me.ctrTab3.AttachedControl = Me.ctrPanelTab3
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab3, Nothing)
            Me.ctrTab3.Name = "ctrTab3"
            Me.ctrTab3.Text = ""
            '
            'ctrPanelTab2
            '
            Me.ctrPanelTab2.Controls.Add(Me.ctrTab2Etiqueta2)
            Me.ctrPanelTab2.Controls.Add(Me.ctrTab2Interruptor2)
            Me.ctrPanelTab2.Controls.Add(Me.ctrTab2Etiqueta1)
            Me.ctrPanelTab2.Controls.Add(Me.ctrTab2Interruptor1)
            Me.ctrPanelTab2.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelTab2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelTab2, Nothing)
            Me.ctrPanelTab2.Location = New System.Drawing.Point(0, 29)
            Me.ctrPanelTab2.Name = "ctrPanelTab2"
            Me.ctrPanelTab2.Padding = New System.Windows.Forms.Padding(1)
            Me.ctrPanelTab2.Size = New System.Drawing.Size(537, 353)
            Me.ctrPanelTab2.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelTab2.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelTab2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelTab2.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelTab2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelTab2.Style.GradientAngle = 90
            Me.ctrPanelTab2.TabIndex = 4
            Me.ctrPanelTab2.TabItem = Me.ctrTab2
            '
            'ctrTab2Etiqueta2
            '
            Me.ctrTab2Etiqueta2.AutoSize = True
            Me.ctrTab2Etiqueta2.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab2Etiqueta2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab2Etiqueta2, "")
            Me.ctrTab2Etiqueta2.Location = New System.Drawing.Point(14, 38)
            Me.ctrTab2Etiqueta2.Name = "ctrTab2Etiqueta2"
            Me.ctrTab2Etiqueta2.Size = New System.Drawing.Size(134, 20)
            Me.ctrTab2Etiqueta2.TabIndex = 4
            Me.ctrTab2Etiqueta2.Text = ""
            '
            'ctrTab2Interruptor2
            '
            Me.ctrTab2Interruptor2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab2Interruptor2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab2Interruptor2, "")
            Me.ctrTab2Interruptor2.Location = New System.Drawing.Point(444, 38)
            Me.ctrTab2Interruptor2.Name = "ctrTab2Interruptor2"
            Me.ctrTab2Interruptor2.OffText = ""
            Me.ctrTab2Interruptor2.OnText = ""
            Me.ctrTab2Interruptor2.Size = New System.Drawing.Size(74, 22)
            Me.ctrTab2Interruptor2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab2Interruptor2.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.ctrTab2Interruptor2.TabIndex = 5
            '
            'ctrTab2Etiqueta1
            '
            Me.ctrTab2Etiqueta1.AutoSize = True
            Me.ctrTab2Etiqueta1.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab2Etiqueta1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab2Etiqueta1, "")
            Me.ctrTab2Etiqueta1.Location = New System.Drawing.Point(14, 10)
            Me.ctrTab2Etiqueta1.Name = "ctrTab2Etiqueta1"
            Me.ctrTab2Etiqueta1.Size = New System.Drawing.Size(236, 20)
            Me.ctrTab2Etiqueta1.TabIndex = 2
            Me.ctrTab2Etiqueta1.Text = ""
            '
            'ctrTab2Interruptor1
            '
            Me.ctrTab2Interruptor1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab2Interruptor1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab2Interruptor1, "")
            Me.ctrTab2Interruptor1.Location = New System.Drawing.Point(444, 10)
            Me.ctrTab2Interruptor1.Name = "ctrTab2Interruptor1"
            Me.ctrTab2Interruptor1.OffText = ""
            Me.ctrTab2Interruptor1.OnText = ""
            Me.ctrTab2Interruptor1.Size = New System.Drawing.Size(74, 22)
            Me.ctrTab2Interruptor1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab2Interruptor1.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.ctrTab2Interruptor1.TabIndex = 3
            '
            'ctrTab2
            '
            Me.ctrTab2.AttachedControl = Me.ctrPanelTab2
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab2, Nothing)
            Me.ctrTab2.Name = "ctrTab2"
            Me.ctrTab2.Text = ""
            '
            'ctrPanelTab6
            '
            Me.ctrPanelTab6.Controls.Add(Me.ctrTab6Descripción)
            Me.ctrPanelTab6.Controls.Add(Me.ctrTab6Etiqueta)
            Me.ctrPanelTab6.Controls.Add(Me.ctrTab6Interruptor)
            Me.ctrPanelTab6.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelTab6.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelTab6, Nothing)
            Me.ctrPanelTab6.Location = New System.Drawing.Point(0, 29)
            Me.ctrPanelTab6.Name = "ctrPanelTab6"
            Me.ctrPanelTab6.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrPanelTab6.Size = New System.Drawing.Size(537, 353)
            Me.ctrPanelTab6.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrPanelTab6.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrPanelTab6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelTab6.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrPanelTab6.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelTab6.Style.GradientAngle = 90
            Me.ctrPanelTab6.TabIndex = 24
            Me.ctrPanelTab6.TabItem = Me.ctrTab6
            '
            'ctrTab6Descripción
            '
            Me.ctrTab6Descripción.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab6Descripción.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab6Descripción, "")
            Me.ctrTab6Descripción.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrTab6Descripción.Location = New System.Drawing.Point(23, 36)
            Me.ctrTab6Descripción.Name = "ctrTab6Descripción"
            Me.ctrTab6Descripción.Size = New System.Drawing.Size(416, 65)
            Me.ctrTab6Descripción.TabIndex = 5
            Me.ctrTab6Descripción.Text = resources.GetString("ctrTab6Descripción.Text")
            Me.ctrTab6Descripción.TextLineAlignment = System.Drawing.StringAlignment.Near
            Me.ctrTab6Descripción.WordWrap = True
            '
            'ctrTab6Etiqueta
            '
            Me.ctrTab6Etiqueta.AutoSize = True
            Me.ctrTab6Etiqueta.BackColor = System.Drawing.Color.Transparent
            Me.ctrTab6Etiqueta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab6Etiqueta, "")
            Me.ctrTab6Etiqueta.Location = New System.Drawing.Point(14, 10)
            Me.ctrTab6Etiqueta.Name = "ctrTab6Etiqueta"
            Me.ctrTab6Etiqueta.Size = New System.Drawing.Size(209, 20)
            Me.ctrTab6Etiqueta.TabIndex = 2
            Me.ctrTab6Etiqueta.Text = ""
            '
            'ctrTab6Interruptor
            '
            Me.ctrTab6Interruptor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrTab6Interruptor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab6Interruptor, "")
            Me.ctrTab6Interruptor.Location = New System.Drawing.Point(444, 10)
            Me.ctrTab6Interruptor.Name = "ctrTab6Interruptor"
            Me.ctrTab6Interruptor.OffText = ""
            Me.ctrTab6Interruptor.OnText = ""
            Me.ctrTab6Interruptor.Size = New System.Drawing.Size(74, 22)
            Me.ctrTab6Interruptor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTab6Interruptor.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.ctrTab6Interruptor.TabIndex = 3
            '
            'ctrTab6
            '
            Me.ctrTab6.AttachedControl = Me.ctrPanelTab6
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTab6, Nothing)
            Me.ctrTab6.Name = "ctrTab6"
            Me.ctrTab6.Text = ""
            '
            'ctrProcesoSegundoPlano
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrProcesoSegundoPlano, Nothing)
            Me.ctrProcesoSegundoPlano.UsarMismoProceso = True
            '
            'Parámetros
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(577, 586)
            Me.Controls.Add(Me.ctrPanelBotones)
            Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
            Me.F10Botón = Me.ctrBotónGuardar
            Me.HelpButton = False
            Me.HelpId = ""
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "Parámetros"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Controls.SetChildIndex(Me.ctrAviso, 0)
            Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
            Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
            Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
            Me.Controls.SetChildIndex(Me.ctrPanelBotones, 0)
            Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrPanelWorkArea.ResumeLayout(False)
            Me.ctrPanelBotones.ResumeLayout(False)
            Me.ctrPanelSombra.ResumeLayout(False)
            CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrTabControl.ResumeLayout(False)
            Me.ctrPanelTab1.ResumeLayout(False)
            Me.ctrPanelTab1.PerformLayout()
            Me.ctrPanelTab5.ResumeLayout(False)
            Me.ctrPanelTab5.PerformLayout()
            CType(Me.ctrTab5Número2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrTab5Número7, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrTab5Número6, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrTab5Número5, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrPanelTab4.ResumeLayout(False)
            Me.ctrPanelTab3.ResumeLayout(False)
            CType(Me.ctrTab3TabControl, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrTab3TabControl.ResumeLayout(False)
            Me.ctrPanelSubTab1.ResumeLayout(False)
            Me.ctrPanelSubTab1.PerformLayout()
            Me.ctrPanelSubTab4.ResumeLayout(False)
            Me.ctrPanelSubTab3.ResumeLayout(False)
            Me.ctrPanelSubTab3.PerformLayout()
            Me.ctrPanelSubTab2.ResumeLayout(False)
            Me.ctrPanelTab2.ResumeLayout(False)
            Me.ctrPanelTab2.PerformLayout()
            Me.ctrPanelTab6.ResumeLayout(False)
            Me.ctrPanelTab6.PerformLayout()
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents ctrPanelBotones As DevComponents.DotNetBar.PanelEx
        Friend WithEvents ctrBotónCancelar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrBotónGuardar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrPanelSombra As ZenriTor.Core.Forms.Controles.ShadowPanel
        Friend WithEvents ctrPanelTab1 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrTab1Lista9 As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrTab1Etiqueta9 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Lista3 As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrTab1Etiqueta3 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Etiqueta8 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Texto8 As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTab1Etiqueta7 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Texto7 As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTab1Lista6 As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrTab1Etiqueta6 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Etiqueta5 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Texto5 As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTab1Etiqueta4 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Texto4 As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTab1Lista2 As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrTab1Etiqueta2 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Etiqueta1 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab1Interruptor1 As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrTab1 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrPanelTab5 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrTab5Número2 As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrTab5Etiqueta2 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Etiqueta9 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Etiqueta8 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Texto8 As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTab5Botón As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrTab5Número7 As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrTab5Etiqueta7 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Número6 As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrTab5Etiqueta6 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Número5 As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrTab5Etiqueta5 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Lista4 As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrTab5Etiqueta4 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Lista3 As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrTab5Etiqueta3 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Etiqueta1 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab5Texto1 As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTab5 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrPanelTab4 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrTab4Texto As ZenriTor.Core.Forms.Controles.PasswordTextBoxX
        Friend WithEvents ctrTab4 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrPanelTab3 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrTab3Botón As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrTab3TabControl As DevComponents.DotNetBar.TabControl
        Friend WithEvents ctrPanelSubTab1 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrSubTab1Etiqueta As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrSubTab1Interruptor As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrSubTab1Texto As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrSubTab1 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrPanelSubTab4 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrSubTab4Texto As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrSubTab4 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrPanelSubTab3 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrSubTab3Etiqueta As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrSubTab3Interruptor As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrSubTab3Texto As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrSubTab3 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrPanelSubTab2 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrSubTab2Texto As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrSubTab2 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrTab3 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrPanelTab2 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrTab2Etiqueta2 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab2Interruptor2 As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrTab2Etiqueta1 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab2Interruptor1 As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrTab2 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrPanelTab6 As DevComponents.DotNetBar.TabControlPanel
        Friend WithEvents ctrTab6Descripción As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab6Etiqueta As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTab6Interruptor As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrTab6 As DevComponents.DotNetBar.TabItem
        Friend WithEvents ctrProcesoSegundoPlano As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    End Class
End Namespace
