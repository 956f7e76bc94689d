Imports System.ComponentModel
Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.My.Resources
Imports ZenriTor.Core.My.Resources

Namespace Formularios.Bancos
Partial Class Acreedores
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentResourceManager = New ComponentResourceManager(GetType(Acreedores))
        Me.ctrPanelSéparador = New DevComponents.DotNetBar.PanelEx()
        Me.ctrSalvar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrBtnFiltro = New DevComponents.DotNetBar.ButtonX()
        Me.ShadowPanel1 = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrDesdeBaseDato = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBusquedaDesdeBaseDato = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.TextBoxX26 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.RFC = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.CURP = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrLimiteCrédito = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTeléfono2 = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.TextBoxX15 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTeléfono = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX30 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCódigoPostal = New ZenriTor.Core.Forms.Controles.CódigoPostalControl()
        Me.TextBoxX32 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX7 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX9 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX43 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNúmeroRegimenFiscal = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelSéparador.SuspendLayout()
        Me.ShadowPanel1.SuspendLayout()
        CType(Me.ctrCódigoPostal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar])
        Me.ctrToolBar.Size = New System.Drawing.Size(694, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_HeaderTitle])
        Me.ctrToolItemDescription.Text = RecursosJALRINIX.JALRINIX_Acreedores
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_Buttons])
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_Buttons])
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_Buttons])
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_Buttons])
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_Buttons])
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_Buttons])
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_Buttons])
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar])
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 476)
        Me.ctrStatusBar.Size = New System.Drawing.Size(694, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Items])
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Items])
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Progress])
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Items])
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Items])
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Items])
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Items])
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Items])
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_StatusBar_Items])
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_InformationBar])
        Me.ctrInformationBar.Size = New System.Drawing.Size(694, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ShadowPanel1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_WorkArea])
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(694, 337)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, ZenriTor.Core.My.Resources.RecursoEstilo.[Default])
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_InformationBar_Title])
        Me.ctrInformationItemTítulo.Symbol = RecursosJALRINIX.JALRINIX_Acreedores_32
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = "Acreedores"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultBar_HeaderTitle])
        Me.ctrInformationItemDescripción.Image = My.Resources.ImagenesSistema.AyudaJALRINIX
        '
        'ctrPanelSéparador
        '
        Me.ctrPanelSéparador.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelSéparador.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelSéparador.Controls.Add(Me.ctrSalvar)
        Me.ctrPanelSéparador.Controls.Add(Me.ctrCancelar)
        Me.ctrPanelSéparador.Controls.Add(Me.ctrBtnFiltro)
        Me.ctrPanelSéparador.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelSéparador.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelSéparador, Nothing)
        Me.ctrPanelSéparador.Location = New System.Drawing.Point(0, 433)
        Me.ctrPanelSéparador.Name = "ctrPanelSéparador"
        Me.ctrPanelSéparador.Size = New System.Drawing.Size(694, 43)
        Me.ctrPanelSéparador.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelSéparador.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelSéparador.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelSéparador.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelSéparador.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelSéparador.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelSéparador.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelSéparador.Style.GradientAngle = 90
        Me.ctrPanelSéparador.TabIndex = 1
        '
        'ctrSalvar
        '
        Me.ctrSalvar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrSalvar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSalvar, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_BottomButtons])
        Me.ctrSalvar.Location = New System.Drawing.Point(12, 11)
        Me.ctrSalvar.Name = "ctrSalvar"
        Me.ctrSalvar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrSalvar.Size = New System.Drawing.Size(93, 23)
        Me.ctrSalvar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSalvar.Symbol = "57611"
        Me.ctrSalvar.SymbolSize = 10.0!
        Me.ctrSalvar.TabIndex = 6
        Me.ctrSalvar.Text = "&Guardar"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_BottomButtons])
        Me.ctrCancelar.Location = New System.Drawing.Point(597, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = "58829"
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cancelar"
        '
        'ctrBtnFiltro
        '
        Me.ctrBtnFiltro.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBtnFiltro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBtnFiltro.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrBtnFiltro.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBtnFiltro, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_BottomButtons])
        Me.ctrBtnFiltro.Location = New System.Drawing.Point(496, 11)
        Me.ctrBtnFiltro.Name = "ctrBtnFiltro"
        Me.ctrBtnFiltro.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrBtnFiltro.Size = New System.Drawing.Size(95, 23)
        Me.ctrBtnFiltro.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBtnFiltro.Symbol = "57878"
        Me.ctrBtnFiltro.SymbolSize = 10.0!
        Me.ctrBtnFiltro.TabIndex = 1
        Me.ctrBtnFiltro.Text = "&Busqueda"
        '
        'ShadowPanel1
        '
        Me.ShadowPanel1.Controls.Add(Me.ctrDesdeBaseDato)
        Me.ShadowPanel1.Controls.Add(Me.LabelX8)
        Me.ShadowPanel1.Controls.Add(Me.ctrBusquedaDesdeBaseDato)
        Me.ShadowPanel1.Controls.Add(Me.TextBoxX26)
        Me.ShadowPanel1.Controls.Add(Me.LabelX31)
        Me.ShadowPanel1.Controls.Add(Me.RFC)
        Me.ShadowPanel1.Controls.Add(Me.CURP)
        Me.ShadowPanel1.Controls.Add(Me.ctrLimiteCrédito)
        Me.ShadowPanel1.Controls.Add(Me.LabelX1)
        Me.ShadowPanel1.Controls.Add(Me.LabelX3)
        Me.ShadowPanel1.Controls.Add(Me.ctrTeléfono2)
        Me.ShadowPanel1.Controls.Add(Me.TextBoxX15)
        Me.ShadowPanel1.Controls.Add(Me.ctrTeléfono)
        Me.ShadowPanel1.Controls.Add(Me.LabelX5)
        Me.ShadowPanel1.Controls.Add(Me.LabelX9)
        Me.ShadowPanel1.Controls.Add(Me.LabelX10)
        Me.ShadowPanel1.Controls.Add(Me.LabelX30)
        Me.ShadowPanel1.Controls.Add(Me.TextBoxX30)
        Me.ShadowPanel1.Controls.Add(Me.LabelX27)
        Me.ShadowPanel1.Controls.Add(Me.LabelX37)
        Me.ShadowPanel1.Controls.Add(Me.ctrCódigoPostal)
        Me.ShadowPanel1.Controls.Add(Me.TextBoxX32)
        Me.ShadowPanel1.Controls.Add(Me.TextBoxX7)
        Me.ShadowPanel1.Controls.Add(Me.TextBoxX9)
        Me.ShadowPanel1.Controls.Add(Me.LabelX43)
        Me.ShadowPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShadowPanel1.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.cuadro3d
        Me.ShadowPanel1.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ShadowPanel1.EfectoCentralColor = System.Drawing.Color.White
        Me.ShadowPanel1.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ShadowPanel1, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_ShadowPanel])
        Me.ShadowPanel1.Location = New System.Drawing.Point(5, 5)
        Me.ShadowPanel1.Name = "ShadowPanel1"
        Me.ShadowPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ShadowPanel1.Size = New System.Drawing.Size(684, 327)
        Me.ShadowPanel1.TabIndex = 0
        '
        'ctrDesdeBaseDato
        '
        Me.ctrDesdeBaseDato.Activo = True
        Me.ctrDesdeBaseDato.AutoSelectAll = True
        Me.ctrDesdeBaseDato.BackColor = System.Drawing.Color.White
        Me.ctrDesdeBaseDato.Border.Class = "TextBoxBorder"
        Me.ctrDesdeBaseDato.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDesdeBaseDato.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrDesdeBaseDato.ButtonCustom.Visible = True
        Me.ctrDesdeBaseDato.CanBeEmpty = False
        Me.ctrDesdeBaseDato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrDesdeBaseDato.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDesdeBaseDato, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.ctrDesdeBaseDato.FocusHighlightEnabled = True
        Me.ctrDesdeBaseDato.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDesdeBaseDato.ForeColor = System.Drawing.Color.Black
        Me.ctrDesdeBaseDato.HelpId = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.ctrDesdeBaseDato.Location = New System.Drawing.Point(370, 45)
        Me.ctrDesdeBaseDato.MaxLength = 10
        Me.ctrDesdeBaseDato.Name = "ctrDesdeBaseDato"
        Me.ctrDesdeBaseDato.PreventEnterBeep = True
        Me.ctrDesdeBaseDato.RegistroSeleccionado = Nothing
        Me.ctrDesdeBaseDato.Size = New System.Drawing.Size(120, 25)
        Me.ctrDesdeBaseDato.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDesdeBaseDato.SuperToolTipControl = Me.ctrSuperTooltip
        Me.ctrDesdeBaseDato.SuperToolTipField = RecursosJALRINIX.JALRINIX_Acreedores_Tooltip_NoCuenta
        Me.ctrDesdeBaseDato.SuperToolTipHeader = RecursosJALRINIX.JALRINIX_Acreedores_Tooltip_NoCuenta
        Me.ctrDesdeBaseDato.TabIndex = 3
        Me.ctrDesdeBaseDato.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDesdeBaseDato.WatermarkText = ZenriTor.Core.My.Resources.RecursoComun.Búsqueda
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX8.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!)
        Me.LabelX8.Location = New System.Drawing.Point(324, 45)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(40, 20)
        Me.LabelX8.TabIndex = 2
        Me.LabelX8.Text = "ó"
        '
        'ctrBusquedaDesdeBaseDato
        '
        Me.ctrBusquedaDesdeBaseDato.Activo = True
        Me.ctrBusquedaDesdeBaseDato.AutoSelectAll = True
        Me.ctrBusquedaDesdeBaseDato.BackColor = System.Drawing.Color.White
        Me.ctrBusquedaDesdeBaseDato.Border.Class = "TextBoxBorder"
        Me.ctrBusquedaDesdeBaseDato.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrBusquedaDesdeBaseDato.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrBusquedaDesdeBaseDato.ButtonCustom.Visible = True
        Me.ctrBusquedaDesdeBaseDato.CanBeEmpty = False
        Me.ctrBusquedaDesdeBaseDato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrBusquedaDesdeBaseDato.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBusquedaDesdeBaseDato, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.ctrBusquedaDesdeBaseDato.FocusHighlightEnabled = True
        Me.ctrBusquedaDesdeBaseDato.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBusquedaDesdeBaseDato.ForeColor = System.Drawing.Color.Black
        Me.ctrBusquedaDesdeBaseDato.HelpId = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.ctrBusquedaDesdeBaseDato.Location = New System.Drawing.Point(182, 45)
        Me.ctrBusquedaDesdeBaseDato.MaxLength = 10
        Me.ctrBusquedaDesdeBaseDato.Name = "ctrBusquedaDesdeBaseDato"
        Me.ctrBusquedaDesdeBaseDato.PreventEnterBeep = True
        Me.ctrBusquedaDesdeBaseDato.RegistroSeleccionado = Nothing
        Me.ctrBusquedaDesdeBaseDato.Size = New System.Drawing.Size(120, 25)
        Me.ctrBusquedaDesdeBaseDato.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrBusquedaDesdeBaseDato.SuperToolTipControl = Nothing
        Me.ctrBusquedaDesdeBaseDato.SuperToolTipField = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.ctrBusquedaDesdeBaseDato.SuperToolTipHeader = RecursosJALRINIX.JALRINIX_Acreedores_Tooltip_NoCuenta_Actual
        Me.ctrBusquedaDesdeBaseDato.TabIndex = 1
        Me.ctrBusquedaDesdeBaseDato.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBusquedaDesdeBaseDato.WatermarkText = RecursosJALRINIX.JALRINIX_Acreedores_Tooltip_NoCuenta_Actual
        '
        'TextBoxX26
        '
        Me.TextBoxX26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxX26.AutoSelectAll = True
        Me.TextBoxX26.BackColor = System.Drawing.Color.White
        Me.TextBoxX26.Border.Class = "TextBoxBorder"
        Me.TextBoxX26.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX26.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX26.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX26, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.TextBoxX26.FocusHighlightEnabled = True
        Me.TextBoxX26.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX26.Location = New System.Drawing.Point(460, 224)
        Me.TextBoxX26.MaxLength = 50
        Me.TextBoxX26.Name = "TextBoxX26"
        Me.TextBoxX26.PreventEnterBeep = True
        Me.TextBoxX26.Size = New System.Drawing.Size(202, 25)
        Me.TextBoxX26.TabIndex = 19
        Me.TextBoxX26.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX26.WatermarkText = ZenriTor.Core.My.Resources.RecursoComun.Prefijo
        '
        'LabelX31
        '
        Me.LabelX31.BackColor = System.Drawing.Color.Transparent
        Me.LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX31, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX31.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontLabelNoDatos, 9.75!)
        Me.LabelX31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX31.Location = New System.Drawing.Point(22, 21)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(163, 18)
        Me.LabelX31.Symbol = ""
        Me.LabelX31.SymbolSize = 15.0!
        Me.LabelX31.TabIndex = 30
        Me.LabelX31.Tag = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.LabelX31.Text = "INFORMACIÓN LEGAL"
        '
        'RFC
        '
        Me.RFC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RFC.AutoSelectAll = True
        Me.RFC.BackColor = System.Drawing.Color.White
        Me.RFC.Border.Class = "TextBoxBorder"
        Me.RFC.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RFC.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.RFC, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.RFC.FocusHighlightEnabled = True
        Me.RFC.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RFC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RFC.Location = New System.Drawing.Point(575, 130)
        Me.RFC.MaxLength = 10
        Me.RFC.Name = "RFC"
        Me.RFC.PreventEnterBeep = True
        Me.RFC.Size = New System.Drawing.Size(87, 25)
        Me.RFC.TabIndex = 10
        Me.RFC.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RFC.WatermarkText = ZenriTor.Core.My.Resources.RecursoComun.RFC
        '
        'CURP
        '
        Me.CURP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CURP.AutoSelectAll = True
        Me.CURP.BackColor = System.Drawing.Color.White
        Me.CURP.Border.Class = "TextBoxBorder"
        Me.CURP.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CURP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CURP.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.CURP, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.CURP.FocusHighlightEnabled = True
        Me.CURP.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CURP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CURP.Location = New System.Drawing.Point(482, 130)
        Me.CURP.MaxLength = 10
        Me.CURP.Name = "CURP"
        Me.CURP.PreventEnterBeep = True
        Me.CURP.Size = New System.Drawing.Size(87, 25)
        Me.CURP.TabIndex = 9
        Me.CURP.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CURP.WatermarkText = ZenriTor.Core.My.Resources.RecursoComun.RFC
        '
        'ctrLimiteCrédito
        '
        Me.ctrLimiteCrédito.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLimiteCrédito.AutoSelectAll = True
        Me.ctrLimiteCrédito.BackColor = System.Drawing.Color.White
        Me.ctrLimiteCrédito.Border.Class = "TextBoxBorder"
        Me.ctrLimiteCrédito.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrLimiteCrédito.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrLimiteCrédito.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLimiteCrédito, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.ctrLimiteCrédito.FocusHighlightEnabled = True
        Me.ctrLimiteCrédito.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLimiteCrédito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLimiteCrédito.Location = New System.Drawing.Point(182, 130)
        Me.ctrLimiteCrédito.MaxLength = 100
        Me.ctrLimiteCrédito.Name = "ctrLimiteCrédito"
        Me.ctrLimiteCrédito.PreventEnterBeep = True
        Me.ctrLimiteCrédito.Size = New System.Drawing.Size(294, 25)
        Me.ctrLimiteCrédito.TabIndex = 8
        Me.ctrLimiteCrédito.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLimiteCrédito.WatermarkText = ZenriTor.Core.My.Resources.RecursoComun.CURP
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX1.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(40, 130)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(130, 18)
        Me.LabelX1.TabIndex = 7
        Me.LabelX1.Text = "País"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX3.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontLabelNoDatos, 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(22, 106)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(163, 18)
        Me.LabelX3.Symbol = ""
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 6
        Me.LabelX3.Tag = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.LabelX3.Text = "UBICACIÓN"
        '
        'ctrTeléfono2
        '
        Me.ctrTeléfono2.AutoValidar = True
        Me.ctrTeléfono2.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrTeléfono2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono2, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.ctrTeléfono2.FocusHighlightEnabled = True
        Me.ctrTeléfono2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono2.Location = New System.Drawing.Point(288, 278)
        Me.ctrTeléfono2.Mask = "(000)000-0000"
        Me.ctrTeléfono2.Name = "ctrTeléfono2"
        Me.ctrTeléfono2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctrTeléfono2.Size = New System.Drawing.Size(100, 24)
        Me.ctrTeléfono2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTeléfono2.TabIndex = 23
        Me.ctrTeléfono2.Tag = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.ctrTeléfono2.Text = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.ctrTeléfono2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ctrTeléfono2.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'TextBoxX15
        '
        Me.TextBoxX15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxX15.AutoSelectAll = True
        Me.TextBoxX15.BackColor = System.Drawing.Color.White
        Me.TextBoxX15.Border.Class = "TextBoxBorder"
        Me.TextBoxX15.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX15.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX15.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX15, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.TextBoxX15.FocusHighlightEnabled = True
        Me.TextBoxX15.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX15.Location = New System.Drawing.Point(182, 76)
        Me.TextBoxX15.MaxLength = 100
        Me.TextBoxX15.Name = "TextBoxX15"
        Me.TextBoxX15.PreventEnterBeep = True
        Me.TextBoxX15.Size = New System.Drawing.Size(480, 25)
        Me.TextBoxX15.TabIndex = 5
        Me.TextBoxX15.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX15.WatermarkText = RecursosJALRINIX.JALRINIX_Acreedores_Tooltip_NoCuenta
        '
        'ctrTeléfono
        '
        Me.ctrTeléfono.AutoValidar = True
        Me.ctrTeléfono.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrTeléfono.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.ctrTeléfono.FocusHighlightEnabled = True
        Me.ctrTeléfono.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono.Location = New System.Drawing.Point(182, 278)
        Me.ctrTeléfono.Mask = "(000)000-0000"
        Me.ctrTeléfono.Name = "ctrTeléfono"
        Me.ctrTeléfono.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctrTeléfono.Size = New System.Drawing.Size(100, 24)
        Me.ctrTeléfono.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTeléfono.TabIndex = 22
        Me.ctrTeléfono.Tag = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.ctrTeléfono.Text = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.ctrTeléfono.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ctrTeléfono.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX5.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!)
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Location = New System.Drawing.Point(40, 76)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(130, 18)
        Me.LabelX5.TabIndex = 4
        Me.LabelX5.Text = "Razón Social"
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX9, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX9.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!)
        Me.LabelX9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX9.Location = New System.Drawing.Point(40, 278)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(130, 18)
        Me.LabelX9.TabIndex = 21
        Me.LabelX9.Text = "Telefonos"
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX10.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontLabelNoDatos, 9.75!)
        Me.LabelX10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX10.Location = New System.Drawing.Point(22, 254)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(163, 18)
        Me.LabelX10.Symbol = ""
        Me.LabelX10.SymbolSize = 15.0!
        Me.LabelX10.TabIndex = 20
        Me.LabelX10.Tag = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.LabelX10.Text = ""
        '
        'LabelX30
        '
        Me.LabelX30.BackColor = System.Drawing.Color.Transparent
        Me.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX30, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX30.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!)
        Me.LabelX30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX30.Location = New System.Drawing.Point(40, 45)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(130, 18)
        Me.LabelX30.TabIndex = 0
        Me.LabelX30.Text = ""
        '
        'TextBoxX30
        '
        Me.TextBoxX30.AutoSelectAll = True
        Me.TextBoxX30.BackColor = System.Drawing.Color.White
        Me.TextBoxX30.Border.Class = "TextBoxBorder"
        Me.TextBoxX30.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX30.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX30.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX30, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.TextBoxX30.FocusHighlightEnabled = True
        Me.TextBoxX30.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX30.Location = New System.Drawing.Point(182, 224)
        Me.TextBoxX30.MaxLength = 50
        Me.TextBoxX30.Name = "TextBoxX30"
        Me.TextBoxX30.PreventEnterBeep = True
        Me.TextBoxX30.Size = New System.Drawing.Size(272, 25)
        Me.TextBoxX30.TabIndex = 18
        Me.TextBoxX30.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX30.WatermarkText = ZenriTor.Core.My.Resources.RecursoComun.Municipio
        '
        'LabelX27
        '
        Me.LabelX27.BackColor = System.Drawing.Color.Transparent
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX27, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX27.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!)
        Me.LabelX27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX27.Location = New System.Drawing.Point(40, 162)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(130, 18)
        Me.LabelX27.TabIndex = 11
        Me.LabelX27.Text = "Moneda"
        '
        'LabelX37
        '
        Me.LabelX37.BackColor = System.Drawing.Color.Transparent
        Me.LabelX37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX37, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX37.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!)
        Me.LabelX37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX37.Location = New System.Drawing.Point(40, 224)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(130, 18)
        Me.LabelX37.TabIndex = 17
        Me.LabelX37.Text = "Prefijo"
        '
        'ctrCódigoPostal
        '
        Me.ctrCódigoPostal.BackgroundStyle.Class = ""
        Me.ctrCódigoPostal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCódigoPostal.ButtonCustom.Enabled = False
        Me.ctrCódigoPostal.ButtonCustom.Visible = True
        Me.ctrCódigoPostal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrCódigoPostal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrCódigoPostal.DisplayFormat = "0"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoPostal, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Control])
        Me.ctrCódigoPostal.FocusHighlightEnabled = True
        Me.ctrCódigoPostal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCódigoPostal.Location = New System.Drawing.Point(182, 162)
        Me.ctrCódigoPostal.MaxValue = 99999
        Me.ctrCódigoPostal.MinValue = 0
        Me.ctrCódigoPostal.Name = "ctrCódigoPostal"
        Me.ctrCódigoPostal.País = ""
        Me.ctrCódigoPostal.Size = New System.Drawing.Size(75, 25)
        Me.ctrCódigoPostal.TabIndex = 12
        Me.ctrCódigoPostal.Usuario = Nothing
        Me.ctrCódigoPostal.Verificado = False
        Me.ctrCódigoPostal.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrCódigoPostal.WatermarkText = ZenriTor.Core.My.Resources.RecursoComun.Sigla
        '
        'TextBoxX32
        '
        Me.TextBoxX32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxX32.AutoSelectAll = True
        Me.TextBoxX32.BackColor = System.Drawing.Color.White
        Me.TextBoxX32.Border.Class = "TextBoxBorder"
        Me.TextBoxX32.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX32.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX32.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX32, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.TextBoxX32.FocusHighlightEnabled = True
        Me.TextBoxX32.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX32.Location = New System.Drawing.Point(460, 193)
        Me.TextBoxX32.MaxLength = 50
        Me.TextBoxX32.Name = "TextBoxX32"
        Me.TextBoxX32.PreventEnterBeep = True
        Me.TextBoxX32.Size = New System.Drawing.Size(202, 25)
        Me.TextBoxX32.TabIndex = 16
        Me.TextBoxX32.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX32.WatermarkText = "Código Postal"
        '
        'TextBoxX7
        '
        Me.TextBoxX7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxX7.AutoSelectAll = True
        Me.TextBoxX7.BackColor = System.Drawing.Color.White
        Me.TextBoxX7.Border.Class = "TextBoxBorder"
        Me.TextBoxX7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX7.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX7, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.TextBoxX7.FocusHighlightEnabled = True
        Me.TextBoxX7.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX7.Location = New System.Drawing.Point(263, 162)
        Me.TextBoxX7.MaxLength = 50
        Me.TextBoxX7.Name = "TextBoxX7"
        Me.TextBoxX7.PreventEnterBeep = True
        Me.TextBoxX7.Size = New System.Drawing.Size(399, 25)
        Me.TextBoxX7.TabIndex = 13
        Me.TextBoxX7.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX7.WatermarkText = "Colonia"
        '
        'TextBoxX9
        '
        Me.TextBoxX9.AutoSelectAll = True
        Me.TextBoxX9.BackColor = System.Drawing.Color.White
        Me.TextBoxX9.Border.Class = "TextBoxBorder"
        Me.TextBoxX9.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX9.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX9, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_TextBoxX])
        Me.TextBoxX9.FocusHighlightEnabled = True
        Me.TextBoxX9.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX9.Location = New System.Drawing.Point(182, 193)
        Me.TextBoxX9.MaxLength = 50
        Me.TextBoxX9.Name = "TextBoxX9"
        Me.TextBoxX9.PreventEnterBeep = True
        Me.TextBoxX9.Size = New System.Drawing.Size(272, 25)
        Me.TextBoxX9.TabIndex = 15
        Me.TextBoxX9.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX9.WatermarkText = ZenriTor.Core.My.Resources.RecursoComun.Estado
        '
        'LabelX43
        '
        Me.LabelX43.BackColor = System.Drawing.Color.Transparent
        Me.LabelX43.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX43, ZenriTor.Core.My.Resources.RecursoEstilo.[DefaultForm_Label])
        Me.LabelX43.Font = New System.Drawing.Font(ZenriTor.Core.My.Resources.RecursoCore.FontDefaultControl, 9.75!)
        Me.LabelX43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX43.Location = New System.Drawing.Point(40, 193)
        Me.LabelX43.Name = "LabelX43"
        Me.LabelX43.Size = New System.Drawing.Size(130, 18)
        Me.LabelX43.TabIndex = 14
        Me.LabelX43.Text = "Estado / Provincia"
        '
        'ctrNúmeroRegimenFiscal
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmeroRegimenFiscal, Nothing)
        '
        'Acreedores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(694, 501)
        Me.Controls.Add(Me.ctrPanelSéparador)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrBtnFiltro
        Me.HelpButton = False
        Me.HelpId = ZenriTor.Core.My.Resources.ValoresComunesDeControles.Nulo
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Acreedores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelSéparador, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelSéparador.ResumeLayout(False)
        Me.ShadowPanel1.ResumeLayout(False)
        Me.ShadowPanel1.PerformLayout()
        CType(Me.ctrCódigoPostal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
