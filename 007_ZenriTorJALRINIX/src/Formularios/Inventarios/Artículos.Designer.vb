Namespace Formularios.Inventarios
Partial Class Artículos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Artículos))
        Me.ctrPanelBotones = New DevComponents.DotNetBar.PanelEx()
        Me.ctrButtonAgregarComponenteArmado = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonImportarProductosServicios = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonActualizarPrecios = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonPredeterminar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonVaciar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonOpciones = New DevComponents.DotNetBar.ButtonX()
        Me.ctrBotonCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrPanelGenerales = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrFlashLabelValor = New ZenriTor.Core.Forms.Controles.FlashLabelX()
        Me.ctrTextBoxUnidadMedida = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrLabel1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrVentanaElección = New DevComponents.Editors.IntegerInput()
        Me.SwitchEsImportacion = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrLabel13 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTextBoxEsServicio = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrLabel4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTextBoxEmbalaje = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrLabel15 = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabel5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTextBoxClaveServicio = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.TextBoxClaveUnidadSat = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrLabel3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTextBoxClaveProductoServicio = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrLabel14 = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabel7 = New DevComponents.DotNetBar.LabelX()
        Me.SwitchTraslados = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrLabel16 = New DevComponents.DotNetBar.LabelX()
        Me.SwitchEsInventariable = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrLabel17 = New DevComponents.DotNetBar.LabelX()
        Me.SwitchRegimenFiscal = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrLabel2 = New DevComponents.DotNetBar.LabelX()
        Me.ComboBoxClaveTeneduria = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrLabel22 = New DevComponents.DotNetBar.LabelX()
        Me.ComboBoxUnidadPresentacion = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrLabel18 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTextBoxLote = New DevComponents.Editors.DoubleInput()
        Me.ctrLabel9 = New DevComponents.Editors.DoubleInput()
        Me.ctrTextBoxFolioOficial = New DevComponents.DotNetBar.LabelX()
        Me.ctrTextBoxPais = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabel20 = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxTratoEspecial = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrTextBoxPermisoImportacion = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabel1A = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrLabel3A = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrLabel8 = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabel24 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTextBoxDescripción = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrLabel21 = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabel10 = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabel11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabel12 = New DevComponents.DotNetBar.LabelX()
        Me.ctrWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelBotones.SuspendLayout()
        Me.ctrPanelGenerales.SuspendLayout()
        CType(Me.ctrVentanaElección, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrTextBoxLote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrLabel9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'ctrToolBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, My.Resources.RC1.hrp)
        Me.ctrToolBar.Size = New System.Drawing.Size(725, 56)
        'ctrToolItemSeradorTítuloIzquierdo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        'ctrToolItemDescription
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, My.Resources.RC1.hrq)
        Me.ctrToolItemDescription.Text = My.Resources.RC1.ksm
        'ctrToolItemSave
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, My.Resources.RC1.hrs)
        Me.ctrToolItemSave.Visible = False
        'ctrToolItemClose
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, My.Resources.RC1.hrs)
        Me.ctrToolItemClose.Visible = False
        'ctrToolItemNew
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, My.Resources.RC1.hrs)
        'ctrToolItemEdit
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, My.Resources.RC1.hrs)
        'ctrToolItemDelete
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, My.Resources.RC1.hrs)
        'ctrToolItemSearch
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, My.Resources.RC1.hrs)
        Me.ctrToolItemSearch.Visible = False
        'ctrToolItemPrint
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, My.Resources.RC1.hrs)
        Me.ctrToolItemPrint.Visible = False
        'ctrToolItemSeradorTítuloDerecho
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        'ctrToolItemEspeciales
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, My.Resources.RC1.hrs)
        'ctrStatusBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, My.Resources.RC1.hrt)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 622)
        Me.ctrStatusBar.Size = New System.Drawing.Size(725, 25)
        'ctrStatusBarMessage
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, My.Resources.RC1.hru)
        Me.ctrStatusBarMessage.Image = Nothing
        'ctrStatusBarCaracteresDisponibles
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, My.Resources.RC1.hru)
        'ctrStatusBarProgreso
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, My.Resources.RC1.hrv)
        'ctrStatusBarRegistro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, My.Resources.RC1.hru)
        'ctrStatusBarArea1
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, My.Resources.RC1.hru)
        'ctrStatusBarArea2
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, My.Resources.RC1.hru)
        'ctrStatusBarArea3
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, My.Resources.RC1.hru)
        'ctrStatusBarArea4
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, My.Resources.RC1.hru)
        'ctrStatusBarArea5
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, My.Resources.RC1.hru)
        'ctrInformationBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, My.Resources.RC1.hrw)
        Me.ctrInformationBar.Size = New System.Drawing.Size(725, 40)
        'ctrPanelWorkArea
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPanelGenerales)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, My.Resources.RC1.hrx)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(725, 453)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.ctrPanelWorkArea.Style.BorderSide = CType(4, DevComponents.DotNetBar.eBorderSide)
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        'ctrAviso
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        'ctrSuperTooltip
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, My.Resources.RC1.hry)
        'ctrInformationItemTítulo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, My.Resources.RC1.hrz)
        Me.ctrInformationItemTítulo.Symbol = My.Resources.RC1.ksn
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.RC1.kso
        'ctrInformationItemDescripción
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, My.Resources.RC1.hrq)
        Me.ctrInformationItemDescripción.Image = CType(My.Resources.Resources.loading1, System.Drawing.Image)
        'ctrPanelBotones
        Me.ctrPanelBotones.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelBotones.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonAgregarComponenteArmado)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonImportarProductosServicios)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonActualizarPrecios)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonPredeterminar)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonVaciar)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonOpciones)
        Me.ctrPanelBotones.Controls.Add(Me.ctrBotonCancelar)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonAceptar)
        Me.ctrPanelBotones.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelBotones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelBotones, My.Resources.RC1.hsc)
        Me.ctrPanelBotones.Location = New System.Drawing.Point(0, 549)
        Me.ctrPanelBotones.Name = My.Resources.RC1.hsd
        Me.ctrPanelBotones.Size = New System.Drawing.Size(725, 73)
        Me.ctrPanelBotones.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelBotones.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelBotones.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelBotones.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelBotones.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.ctrPanelBotones.Style.BorderSide = CType(4, DevComponents.DotNetBar.eBorderSide)
        Me.ctrPanelBotones.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.ctrPanelBotones.Style.GradientAngle = 90
        Me.ctrPanelBotones.TabIndex = 1
        'ctrButtonAgregarComponenteArmado
        Me.ctrButtonAgregarComponenteArmado.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonAgregarComponenteArmado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonAgregarComponenteArmado.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonAgregarComponenteArmado, My.Resources.RC1.hse)
        Me.ctrButtonAgregarComponenteArmado.Location = New System.Drawing.Point(240, 39)
        Me.ctrButtonAgregarComponenteArmado.Name = My.Resources.RC1.ksp
        Me.ctrButtonAgregarComponenteArmado.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F9)
        Me.ctrButtonAgregarComponenteArmado.Size = New System.Drawing.Size(118, 23)
        Me.ctrButtonAgregarComponenteArmado.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonAgregarComponenteArmado.Symbol = My.Resources.RC1.ina
        Me.ctrButtonAgregarComponenteArmado.SymbolSize = 10.0!
        Me.ctrButtonAgregarComponenteArmado.TabIndex = 15
        Me.ctrButtonAgregarComponenteArmado.Text = My.Resources.RC1.ksq
        'ctrButtonImportarProductosServicios
        Me.ctrButtonImportarProductosServicios.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonImportarProductosServicios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonImportarProductosServicios.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonImportarProductosServicios, My.Resources.RC1.hse)
        Me.ctrButtonImportarProductosServicios.Location = New System.Drawing.Point(136, 39)
        Me.ctrButtonImportarProductosServicios.Name = My.Resources.RC1.ksr
        Me.ctrButtonImportarProductosServicios.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F6)
        Me.ctrButtonImportarProductosServicios.Size = New System.Drawing.Size(98, 23)
        Me.ctrButtonImportarProductosServicios.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonImportarProductosServicios.Symbol = My.Resources.RC1.jym
        Me.ctrButtonImportarProductosServicios.SymbolSize = 10.0!
        Me.ctrButtonImportarProductosServicios.TabIndex = 14
        Me.ctrButtonImportarProductosServicios.Text = My.Resources.RC1.kss
        'ctrButtonActualizarPrecios
        Me.ctrButtonActualizarPrecios.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonActualizarPrecios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonActualizarPrecios.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonActualizarPrecios, My.Resources.RC1.hse)
        Me.ctrButtonActualizarPrecios.Location = New System.Drawing.Point(15, 39)
        Me.ctrButtonActualizarPrecios.Name = My.Resources.RC1.kst
        Me.ctrButtonActualizarPrecios.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F5)
        Me.ctrButtonActualizarPrecios.Size = New System.Drawing.Size(115, 23)
        Me.ctrButtonActualizarPrecios.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonActualizarPrecios.Symbol = My.Resources.RC1.iqw
        Me.ctrButtonActualizarPrecios.SymbolSize = 10.0!
        Me.ctrButtonActualizarPrecios.TabIndex = 13
        Me.ctrButtonActualizarPrecios.Text = My.Resources.RC1.ksu
        'ctrButtonPredeterminar
        Me.ctrButtonPredeterminar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonPredeterminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonPredeterminar.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonPredeterminar, My.Resources.RC1.hse)
        Me.ctrButtonPredeterminar.Location = New System.Drawing.Point(204, 10)
        Me.ctrButtonPredeterminar.Name = My.Resources.RC1.ksv
        Me.ctrButtonPredeterminar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ctrButtonPredeterminar.Size = New System.Drawing.Size(86, 23)
        Me.ctrButtonPredeterminar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonPredeterminar.Symbol = My.Resources.RC1.jyb
        Me.ctrButtonPredeterminar.SymbolSize = 10.0!
        Me.ctrButtonPredeterminar.TabIndex = 12
        Me.ctrButtonPredeterminar.Text = My.Resources.RC1.ksw
        'ctrButtonVaciar
        Me.ctrButtonVaciar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonVaciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonVaciar.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonVaciar, My.Resources.RC1.hse)
        Me.ctrButtonVaciar.Location = New System.Drawing.Point(105, 10)
        Me.ctrButtonVaciar.Name = My.Resources.RC1.ksx
        Me.ctrButtonVaciar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.ctrButtonVaciar.Size = New System.Drawing.Size(93, 23)
        Me.ctrButtonVaciar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonVaciar.Symbol = My.Resources.RC1.ksy
        Me.ctrButtonVaciar.SymbolSize = 10.0!
        Me.ctrButtonVaciar.TabIndex = 11
        Me.ctrButtonVaciar.Text = My.Resources.RC1.ksz
        'ctrButtonOpciones
        Me.ctrButtonOpciones.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonOpciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonOpciones.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonOpciones, My.Resources.RC1.hse)
        Me.ctrButtonOpciones.Location = New System.Drawing.Point(15, 10)
        Me.ctrButtonOpciones.Name = My.Resources.RC1.kta
        Me.ctrButtonOpciones.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrButtonOpciones.Size = New System.Drawing.Size(84, 23)
        Me.ctrButtonOpciones.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonOpciones.Symbol = My.Resources.RC1.kax
        Me.ctrButtonOpciones.SymbolSize = 10.0!
        Me.ctrButtonOpciones.TabIndex = 10
        Me.ctrButtonOpciones.Text = My.Resources.RC1.ktb
        'ctrBotonCancelar
        Me.ctrBotonCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBotonCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBotonCancelar.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrBotonCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBotonCancelar, My.Resources.RC1.hse)
        Me.ctrBotonCancelar.Location = New System.Drawing.Point(628, 23)
        Me.ctrBotonCancelar.Name = My.Resources.RC1.hsf
        Me.ctrBotonCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrBotonCancelar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrBotonCancelar.Symbol = My.Resources.RC1.hek
        Me.ctrBotonCancelar.SymbolSize = 10.0!
        Me.ctrBotonCancelar.TabIndex = 2
        Me.ctrBotonCancelar.Text = My.Resources.RC1.hsg
        'ctrButtonAceptar
        Me.ctrButtonAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonAceptar.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrButtonAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonAceptar, My.Resources.RC1.hse)
        Me.ctrButtonAceptar.Location = New System.Drawing.Point(527, 23)
        Me.ctrButtonAceptar.Name = My.Resources.RC1.iha
        Me.ctrButtonAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrButtonAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrButtonAceptar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonAceptar.Symbol = My.Resources.RC1.ihb
        Me.ctrButtonAceptar.SymbolSize = 10.0!
        Me.ctrButtonAceptar.TabIndex = 1
        Me.ctrButtonAceptar.Text = My.Resources.RC1.ihc
        'ctrPanelGenerales
        Me.ctrPanelGenerales.Controls.Add(Me.ctrFlashLabelValor)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxUnidadMedida)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel1)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrVentanaElección)
        Me.ctrPanelGenerales.Controls.Add(Me.SwitchEsImportacion)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel13)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxEsServicio)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel4)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxEmbalaje)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel15)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel5)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxClaveServicio)
        Me.ctrPanelGenerales.Controls.Add(Me.TextBoxClaveUnidadSat)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel3)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxClaveProductoServicio)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel14)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel7)
        Me.ctrPanelGenerales.Controls.Add(Me.SwitchTraslados)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel16)
        Me.ctrPanelGenerales.Controls.Add(Me.SwitchEsInventariable)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel17)
        Me.ctrPanelGenerales.Controls.Add(Me.SwitchRegimenFiscal)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel2)
        Me.ctrPanelGenerales.Controls.Add(Me.ComboBoxClaveTeneduria)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel22)
        Me.ctrPanelGenerales.Controls.Add(Me.ComboBoxUnidadPresentacion)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel18)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxLote)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel9)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxFolioOficial)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxPais)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel20)
        Me.ctrPanelGenerales.Controls.Add(Me.TextBoxTratoEspecial)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxPermisoImportacion)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel1A)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel3A)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel8)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel24)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrTextBoxDescripción)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel21)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel10)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel11)
        Me.ctrPanelGenerales.Controls.Add(Me.ctrLabel12)
        Me.ctrPanelGenerales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrPanelGenerales.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Hundido
        Me.ctrPanelGenerales.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrPanelGenerales.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrPanelGenerales.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelGenerales, My.Resources.RC1.hsm)
        Me.ctrPanelGenerales.Location = New System.Drawing.Point(5, 5)
        Me.ctrPanelGenerales.Name = My.Resources.RC1.him
        Me.ctrPanelGenerales.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrPanelGenerales.Size = New System.Drawing.Size(715, 443)
        Me.ctrPanelGenerales.TabIndex = 1
        'ctrFlashLabelValor
        Me.ctrFlashLabelValor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrFlashLabelValor.BackColor = System.Drawing.Color.Transparent
        Me.ctrFlashLabelValor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFlashLabelValor, My.Resources.RC1.ikj)
        Me.ctrFlashLabelValor.Font = New System.Drawing.Font(My.Resources.RC1.hgl, 9.75!)
        Me.ctrFlashLabelValor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrFlashLabelValor.Intervalo = 500
        Me.ctrFlashLabelValor.Location = New System.Drawing.Point(339, 395)
        Me.ctrFlashLabelValor.Name = My.Resources.RC1.ktc
        Me.ctrFlashLabelValor.Size = New System.Drawing.Size(345, 18)
        Me.ctrFlashLabelValor.TabIndex = 41
        Me.ctrFlashLabelValor.Text = My.Resources.RC1.ktd
        Me.ctrFlashLabelValor.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrFlashLabelValor.Visible = False
        'ctrTextBoxUnidadMedida
        Me.ctrTextBoxUnidadMedida.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTextBoxUnidadMedida.AutoExpandOnFocus = False
        Me.ctrTextBoxUnidadMedida.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTextBoxUnidadMedida.DisplayMember = My.Resources.RC1.hlh
        Me.ctrTextBoxUnidadMedida.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTextBoxUnidadMedida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxUnidadMedida, My.Resources.RC1.hvq)
        Me.ctrTextBoxUnidadMedida.FormattingEnabled = True
        Me.ctrTextBoxUnidadMedida.ItemHeight = 20
        Me.ctrTextBoxUnidadMedida.Location = New System.Drawing.Point(513, 347)
        Me.ctrTextBoxUnidadMedida.Name = My.Resources.RC1.kte
        Me.ctrTextBoxUnidadMedida.Size = New System.Drawing.Size(171, 26)
        Me.ctrTextBoxUnidadMedida.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrTextBoxUnidadMedida.TabIndex = 40
        Me.ctrTextBoxUnidadMedida.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTextBoxUnidadMedida.WatermarkText = My.Resources.RC1.ktf
        'ctrLabel1
        Me.ctrLabel1.AutoSize = True
        Me.ctrLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel1, My.Resources.RC1.hsj)
        Me.ctrLabel1.Location = New System.Drawing.Point(357, 347)
        Me.ctrLabel1.Name = My.Resources.RC1.ktg
        Me.ctrLabel1.Size = New System.Drawing.Size(134, 20)
        Me.ctrLabel1.TabIndex = 39
        Me.ctrLabel1.Text = My.Resources.RC1.kth
        'ctrVentanaElección
        Me.ctrVentanaElección.BackgroundStyle.Class = My.Resources.RC1.hdr
        Me.ctrVentanaElección.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrVentanaElección.ButtonCustom.Enabled = False
        Me.ctrVentanaElección.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrVentanaElección.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrVentanaElección.DisplayFormat = My.Resources.RC1.hhn
        Me.ctrEstiloProvider.SetEstilo(Me.ctrVentanaElección, My.Resources.RC1.idx)
        Me.ctrVentanaElección.FocusHighlightEnabled = True
        Me.ctrVentanaElección.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrVentanaElección.Location = New System.Drawing.Point(263, 363)
        Me.ctrVentanaElección.MaxValue = 30
        Me.ctrVentanaElección.MinValue = 0
        Me.ctrVentanaElección.Name = My.Resources.RC1.kti
        Me.ctrVentanaElección.Size = New System.Drawing.Size(54, 25)
        Me.ctrVentanaElección.TabIndex = 28
        Me.ctrVentanaElección.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrVentanaElección.WatermarkText = My.Resources.RC1.ktj
        'SwitchEsImportacion
        Me.SwitchEsImportacion.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.SwitchEsImportacion, My.Resources.RC1.hwx)
        Me.SwitchEsImportacion.Location = New System.Drawing.Point(182, 391)
        Me.SwitchEsImportacion.Name = My.Resources.RC1.ktk
        Me.SwitchEsImportacion.OffText = My.Resources.RC1.hwz
        Me.SwitchEsImportacion.OnText = My.Resources.RC1.hxa
        Me.SwitchEsImportacion.Size = New System.Drawing.Size(75, 22)
        Me.SwitchEsImportacion.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.SwitchEsImportacion.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SwitchEsImportacion.TabIndex = 30
        'ctrLabel13
        Me.ctrLabel13.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel13, My.Resources.RC1.hsj)
        Me.ctrLabel13.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel13.Location = New System.Drawing.Point(40, 391)
        Me.ctrLabel13.Name = My.Resources.RC1.ktl
        Me.ctrLabel13.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel13.TabIndex = 29
        Me.ctrLabel13.Text = My.Resources.RC1.ktm
        'ctrTextBoxEsServicio
        Me.ctrTextBoxEsServicio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxEsServicio, My.Resources.RC1.hwx)
        Me.ctrTextBoxEsServicio.Location = New System.Drawing.Point(182, 363)
        Me.ctrTextBoxEsServicio.Name = My.Resources.RC1.ktn
        Me.ctrTextBoxEsServicio.OffText = My.Resources.RC1.hwz
        Me.ctrTextBoxEsServicio.OnText = My.Resources.RC1.hxa
        Me.ctrTextBoxEsServicio.Size = New System.Drawing.Size(75, 22)
        Me.ctrTextBoxEsServicio.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrTextBoxEsServicio.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrTextBoxEsServicio.TabIndex = 27
        'ctrLabel4
        Me.ctrLabel4.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel4, My.Resources.RC1.hsj)
        Me.ctrLabel4.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel4.Location = New System.Drawing.Point(40, 363)
        Me.ctrLabel4.Name = My.Resources.RC1.kto
        Me.ctrLabel4.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel4.TabIndex = 26
        Me.ctrLabel4.Text = My.Resources.RC1.ktp
        'ctrTextBoxEmbalaje
        Me.ctrTextBoxEmbalaje.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ctrTextBoxEmbalaje.AutoExpandOnFocus = False
        Me.ctrTextBoxEmbalaje.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTextBoxEmbalaje.DisplayMember = My.Resources.RC1.hlh
        Me.ctrTextBoxEmbalaje.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxEmbalaje, My.Resources.RC1.hvq)
        Me.ctrTextBoxEmbalaje.FormattingEnabled = True
        Me.ctrTextBoxEmbalaje.ItemHeight = 20
        Me.ctrTextBoxEmbalaje.Location = New System.Drawing.Point(429, 315)
        Me.ctrTextBoxEmbalaje.MaxLength = 25
        Me.ctrTextBoxEmbalaje.Name = My.Resources.RC1.jha
        Me.ctrTextBoxEmbalaje.Size = New System.Drawing.Size(255, 26)
        Me.ctrTextBoxEmbalaje.Sorted = True
        Me.ctrTextBoxEmbalaje.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrTextBoxEmbalaje.TabIndex = 38
        Me.ctrTextBoxEmbalaje.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTextBoxEmbalaje.WatermarkText = My.Resources.RC1.ktq
        'ctrLabel15
        Me.ctrLabel15.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel15, My.Resources.RC1.hsj)
        Me.ctrLabel15.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel15.Location = New System.Drawing.Point(357, 315)
        Me.ctrLabel15.Name = My.Resources.RC1.iih
        Me.ctrLabel15.Size = New System.Drawing.Size(66, 18)
        Me.ctrLabel15.TabIndex = 37
        Me.ctrLabel15.Text = My.Resources.RC1.ktr
        'ctrLabel5
        Me.ctrLabel5.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel5, My.Resources.RC1.ihm)
        Me.ctrLabel5.Font = New System.Drawing.Font(My.Resources.RC1.hgl, 9.75!)
        Me.ctrLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel5.Location = New System.Drawing.Point(339, 283)
        Me.ctrLabel5.Name = My.Resources.RC1.kts
        Me.ctrLabel5.Size = New System.Drawing.Size(182, 18)
        Me.ctrLabel5.Symbol = My.Resources.RC1.inw
        Me.ctrLabel5.SymbolSize = 15.0!
        Me.ctrLabel5.TabIndex = 36
        Me.ctrLabel5.Tag = My.Resources.RC1.hen
        Me.ctrLabel5.Text = My.Resources.RC1.ktt
        'ctrTextBoxClaveServicio
        Me.ctrTextBoxClaveServicio.Activo = True
        Me.ctrTextBoxClaveServicio.AutoSelectAll = True
        Me.ctrTextBoxClaveServicio.BackColor = System.Drawing.Color.White
        Me.ctrTextBoxClaveServicio.Border.Class = My.Resources.RC1.hdw
        Me.ctrTextBoxClaveServicio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTextBoxClaveServicio.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrTextBoxClaveServicio.ButtonCustom.Visible = True
        Me.ctrTextBoxClaveServicio.CanBeEmpty = False
        Me.ctrTextBoxClaveServicio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrTextBoxClaveServicio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxClaveServicio, My.Resources.RC1.hti)
        Me.ctrTextBoxClaveServicio.FocusHighlightEnabled = True
        Me.ctrTextBoxClaveServicio.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextBoxClaveServicio.ForeColor = System.Drawing.Color.Black
        Me.ctrTextBoxClaveServicio.HelpId = My.Resources.RC1.ihd
        Me.ctrTextBoxClaveServicio.Location = New System.Drawing.Point(435, 45)
        Me.ctrTextBoxClaveServicio.MaxLength = 10
        Me.ctrTextBoxClaveServicio.Name = My.Resources.RC1.ktu
        Me.ctrTextBoxClaveServicio.PreventEnterBeep = True
        Me.ctrTextBoxClaveServicio.RegistroSeleccionado = Nothing
        Me.ctrTextBoxClaveServicio.Size = New System.Drawing.Size(120, 25)
        Me.ctrTextBoxClaveServicio.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrTextBoxClaveServicio.SuperToolTipControl = Me.ctrSuperTooltip
        Me.ctrTextBoxClaveServicio.SuperToolTipField = My.Resources.RC1.htw
        Me.ctrTextBoxClaveServicio.SuperToolTipHeader = My.Resources.RC1.ktv
        Me.ctrTextBoxClaveServicio.TabIndex = 3
        Me.ctrTextBoxClaveServicio.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextBoxClaveServicio.WatermarkText = My.Resources.RC1.ktw
        'TextBoxClaveUnidadSat
        Me.TextBoxClaveUnidadSat.Activo = True
        Me.TextBoxClaveUnidadSat.AutoSelectAll = True
        Me.TextBoxClaveUnidadSat.BackColor = System.Drawing.Color.White
        Me.TextBoxClaveUnidadSat.Border.Class = My.Resources.RC1.hdw
        Me.TextBoxClaveUnidadSat.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxClaveUnidadSat.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.TextBoxClaveUnidadSat.ButtonCustom.Visible = True
        Me.TextBoxClaveUnidadSat.CanBeEmpty = False
        Me.TextBoxClaveUnidadSat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxClaveUnidadSat.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxClaveUnidadSat, My.Resources.RC1.hti)
        Me.TextBoxClaveUnidadSat.FocusHighlightEnabled = True
        Me.TextBoxClaveUnidadSat.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClaveUnidadSat.ForeColor = System.Drawing.Color.Black
        Me.TextBoxClaveUnidadSat.HelpId = My.Resources.RC1.ihd
        Me.TextBoxClaveUnidadSat.Location = New System.Drawing.Point(429, 247)
        Me.TextBoxClaveUnidadSat.MaxLength = 10
        Me.TextBoxClaveUnidadSat.Name = My.Resources.RC1.ktx
        Me.TextBoxClaveUnidadSat.PreventEnterBeep = True
        Me.TextBoxClaveUnidadSat.RegistroSeleccionado = Nothing
        Me.TextBoxClaveUnidadSat.Size = New System.Drawing.Size(120, 25)
        Me.TextBoxClaveUnidadSat.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.TextBoxClaveUnidadSat.SuperToolTipControl = Me.ctrSuperTooltip
        Me.TextBoxClaveUnidadSat.SuperToolTipField = My.Resources.RC1.htw
        Me.TextBoxClaveUnidadSat.SuperToolTipHeader = My.Resources.RC1.kty
        Me.TextBoxClaveUnidadSat.TabIndex = 35
        Me.TextBoxClaveUnidadSat.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClaveUnidadSat.WatermarkText = My.Resources.RC1.ktz
        'ctrLabel3
        Me.ctrLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel3, My.Resources.RC1.hsj)
        Me.ctrLabel3.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel3.Location = New System.Drawing.Point(357, 247)
        Me.ctrLabel3.Name = My.Resources.RC1.jsc
        Me.ctrLabel3.Size = New System.Drawing.Size(66, 18)
        Me.ctrLabel3.TabIndex = 34
        Me.ctrLabel3.Text = My.Resources.RC1.kua
        'ctrTextBoxClaveProductoServicio
        Me.ctrTextBoxClaveProductoServicio.Activo = True
        Me.ctrTextBoxClaveProductoServicio.AutoSelectAll = True
        Me.ctrTextBoxClaveProductoServicio.BackColor = System.Drawing.Color.White
        Me.ctrTextBoxClaveProductoServicio.Border.Class = My.Resources.RC1.hdw
        Me.ctrTextBoxClaveProductoServicio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTextBoxClaveProductoServicio.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrTextBoxClaveProductoServicio.ButtonCustom.Visible = True
        Me.ctrTextBoxClaveProductoServicio.CanBeEmpty = False
        Me.ctrTextBoxClaveProductoServicio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrTextBoxClaveProductoServicio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxClaveProductoServicio, My.Resources.RC1.hti)
        Me.ctrTextBoxClaveProductoServicio.FocusHighlightEnabled = True
        Me.ctrTextBoxClaveProductoServicio.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextBoxClaveProductoServicio.ForeColor = System.Drawing.Color.Black
        Me.ctrTextBoxClaveProductoServicio.HelpId = My.Resources.RC1.ihd
        Me.ctrTextBoxClaveProductoServicio.Location = New System.Drawing.Point(429, 216)
        Me.ctrTextBoxClaveProductoServicio.MaxLength = 10
        Me.ctrTextBoxClaveProductoServicio.Name = My.Resources.RC1.kub
        Me.ctrTextBoxClaveProductoServicio.PreventEnterBeep = True
        Me.ctrTextBoxClaveProductoServicio.RegistroSeleccionado = Nothing
        Me.ctrTextBoxClaveProductoServicio.Size = New System.Drawing.Size(120, 25)
        Me.ctrTextBoxClaveProductoServicio.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrTextBoxClaveProductoServicio.SuperToolTipControl = Me.ctrSuperTooltip
        Me.ctrTextBoxClaveProductoServicio.SuperToolTipField = My.Resources.RC1.htw
        Me.ctrTextBoxClaveProductoServicio.SuperToolTipHeader = My.Resources.RC1.kuc
        Me.ctrTextBoxClaveProductoServicio.TabIndex = 33
        Me.ctrTextBoxClaveProductoServicio.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextBoxClaveProductoServicio.WatermarkText = My.Resources.RC1.irw
        'ctrLabel14
        Me.ctrLabel14.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel14, My.Resources.RC1.hsj)
        Me.ctrLabel14.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel14.Location = New System.Drawing.Point(357, 216)
        Me.ctrLabel14.Name = My.Resources.RC1.iiz
        Me.ctrLabel14.Size = New System.Drawing.Size(66, 18)
        Me.ctrLabel14.TabIndex = 32
        Me.ctrLabel14.Text = My.Resources.RC1.kud
        'ctrLabel7
        Me.ctrLabel7.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel7, My.Resources.RC1.ihm)
        Me.ctrLabel7.Font = New System.Drawing.Font(My.Resources.RC1.hgl, 9.75!)
        Me.ctrLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel7.Location = New System.Drawing.Point(339, 184)
        Me.ctrLabel7.Name = My.Resources.RC1.iin
        Me.ctrLabel7.Size = New System.Drawing.Size(182, 18)
        Me.ctrLabel7.Symbol = My.Resources.RC1.jku
        Me.ctrLabel7.SymbolSize = 15.0!
        Me.ctrLabel7.TabIndex = 31
        Me.ctrLabel7.Tag = My.Resources.RC1.hen
        Me.ctrLabel7.Text = My.Resources.RC1.kue
        'SwitchTraslados
        Me.SwitchTraslados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.SwitchTraslados, My.Resources.RC1.hwx)
        Me.SwitchTraslados.Location = New System.Drawing.Point(182, 335)
        Me.SwitchTraslados.Name = My.Resources.RC1.kuf
        Me.SwitchTraslados.OffText = My.Resources.RC1.hwz
        Me.SwitchTraslados.OnText = My.Resources.RC1.hxa
        Me.SwitchTraslados.Size = New System.Drawing.Size(75, 22)
        Me.SwitchTraslados.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.SwitchTraslados.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SwitchTraslados.TabIndex = 25
        'ctrLabel16
        Me.ctrLabel16.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel16, My.Resources.RC1.hsj)
        Me.ctrLabel16.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel16.Location = New System.Drawing.Point(40, 335)
        Me.ctrLabel16.Name = My.Resources.RC1.iil
        Me.ctrLabel16.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel16.TabIndex = 24
        Me.ctrLabel16.Text = My.Resources.RC1.kug
        'SwitchEsInventariable
        Me.SwitchEsInventariable.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.SwitchEsInventariable, My.Resources.RC1.hwx)
        Me.SwitchEsInventariable.Location = New System.Drawing.Point(182, 307)
        Me.SwitchEsInventariable.Name = My.Resources.RC1.kuh
        Me.SwitchEsInventariable.OffText = My.Resources.RC1.hwz
        Me.SwitchEsInventariable.OnText = My.Resources.RC1.hxa
        Me.SwitchEsInventariable.Size = New System.Drawing.Size(75, 22)
        Me.SwitchEsInventariable.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.SwitchEsInventariable.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SwitchEsInventariable.TabIndex = 23
        'ctrLabel17
        Me.ctrLabel17.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel17, My.Resources.RC1.hsj)
        Me.ctrLabel17.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel17.Location = New System.Drawing.Point(40, 307)
        Me.ctrLabel17.Name = My.Resources.RC1.inr
        Me.ctrLabel17.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel17.TabIndex = 22
        Me.ctrLabel17.Text = My.Resources.RC1.kui
        'SwitchRegimenFiscal
        Me.SwitchRegimenFiscal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.SwitchRegimenFiscal, My.Resources.RC1.hwx)
        Me.SwitchRegimenFiscal.Location = New System.Drawing.Point(182, 279)
        Me.SwitchRegimenFiscal.Name = My.Resources.RC1.kuj
        Me.SwitchRegimenFiscal.OffText = My.Resources.RC1.hwz
        Me.SwitchRegimenFiscal.OnText = My.Resources.RC1.hxa
        Me.SwitchRegimenFiscal.Size = New System.Drawing.Size(75, 22)
        Me.SwitchRegimenFiscal.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.SwitchRegimenFiscal.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SwitchRegimenFiscal.TabIndex = 21
        'ctrLabel2
        Me.ctrLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel2, My.Resources.RC1.hsj)
        Me.ctrLabel2.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel2.Location = New System.Drawing.Point(40, 279)
        Me.ctrLabel2.Name = My.Resources.RC1.ijy
        Me.ctrLabel2.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel2.TabIndex = 20
        Me.ctrLabel2.Text = My.Resources.RC1.kuk
        'ComboBoxClaveTeneduria
        Me.ComboBoxClaveTeneduria.AutoExpandOnFocus = False
        Me.ComboBoxClaveTeneduria.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ComboBoxClaveTeneduria.DisplayMember = My.Resources.RC1.hlh
        Me.ComboBoxClaveTeneduria.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxClaveTeneduria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ComboBoxClaveTeneduria, My.Resources.RC1.hvq)
        Me.ComboBoxClaveTeneduria.FormattingEnabled = True
        Me.ComboBoxClaveTeneduria.ItemHeight = 20
        Me.ComboBoxClaveTeneduria.Location = New System.Drawing.Point(182, 247)
        Me.ComboBoxClaveTeneduria.Name = My.Resources.RC1.kul
        Me.ComboBoxClaveTeneduria.Size = New System.Drawing.Size(75, 26)
        Me.ComboBoxClaveTeneduria.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ComboBoxClaveTeneduria.TabIndex = 19
        Me.ComboBoxClaveTeneduria.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ComboBoxClaveTeneduria.WatermarkText = My.Resources.RC1.kum
        'ctrLabel22
        Me.ctrLabel22.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel22, My.Resources.RC1.hsj)
        Me.ctrLabel22.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel22.Location = New System.Drawing.Point(40, 247)
        Me.ctrLabel22.Name = My.Resources.RC1.hvi
        Me.ctrLabel22.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel22.TabIndex = 18
        Me.ctrLabel22.Text = My.Resources.RC1.kun
        'ComboBoxUnidadPresentacion
        Me.ComboBoxUnidadPresentacion.AutoExpandOnFocus = False
        Me.ComboBoxUnidadPresentacion.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ComboBoxUnidadPresentacion.DisplayMember = My.Resources.RC1.hlh
        Me.ComboBoxUnidadPresentacion.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxUnidadPresentacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ComboBoxUnidadPresentacion, My.Resources.RC1.hvq)
        Me.ComboBoxUnidadPresentacion.FormattingEnabled = True
        Me.ComboBoxUnidadPresentacion.ItemHeight = 20
        Me.ComboBoxUnidadPresentacion.Location = New System.Drawing.Point(182, 215)
        Me.ComboBoxUnidadPresentacion.Name = My.Resources.RC1.kuo
        Me.ComboBoxUnidadPresentacion.Size = New System.Drawing.Size(75, 26)
        Me.ComboBoxUnidadPresentacion.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ComboBoxUnidadPresentacion.TabIndex = 17
        Me.ComboBoxUnidadPresentacion.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ComboBoxUnidadPresentacion.WatermarkText = My.Resources.RC1.kup
        'ctrLabel18
        Me.ctrLabel18.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel18, My.Resources.RC1.hsj)
        Me.ctrLabel18.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel18.Location = New System.Drawing.Point(40, 215)
        Me.ctrLabel18.Name = My.Resources.RC1.hsk
        Me.ctrLabel18.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel18.TabIndex = 16
        Me.ctrLabel18.Text = My.Resources.RC1.kuq
        'ctrTextBoxLote
        Me.ctrTextBoxLote.BackgroundStyle.Class = My.Resources.RC1.hdr
        Me.ctrTextBoxLote.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTextBoxLote.ButtonCustom.Enabled = False
        Me.ctrTextBoxLote.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrTextBoxLote.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTextBoxLote.DisplayFormat = My.Resources.RC1.iqj
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxLote, My.Resources.RC1.idx)
        Me.ctrTextBoxLote.FocusHighlightEnabled = True
        Me.ctrTextBoxLote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextBoxLote.Increment = 1.0R
        Me.ctrTextBoxLote.Location = New System.Drawing.Point(182, 184)
        Me.ctrTextBoxLote.MaxValue = 99999999.9999R
        Me.ctrTextBoxLote.MinValue = 0.0R
        Me.ctrTextBoxLote.Name = My.Resources.RC1.iql
        Me.ctrTextBoxLote.Size = New System.Drawing.Size(106, 25)
        Me.ctrTextBoxLote.TabIndex = 15
        Me.ctrTextBoxLote.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTextBoxLote.WatermarkText = My.Resources.RC1.kur
        'ctrLabel9
        Me.ctrLabel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabel9.BackgroundStyle.Class = My.Resources.RC1.hdr
        Me.ctrLabel9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrLabel9.ButtonCustom.Enabled = False
        Me.ctrLabel9.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrLabel9.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrLabel9.DisplayFormat = My.Resources.RC1.iqj
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel9, My.Resources.RC1.idx)
        Me.ctrLabel9.FocusHighlightEnabled = True
        Me.ctrLabel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel9.Increment = 1.0R
        Me.ctrLabel9.Location = New System.Drawing.Point(569, 130)
        Me.ctrLabel9.MaxValue = 999999.9999R
        Me.ctrLabel9.MinValue = 0.0001R
        Me.ctrLabel9.Name = My.Resources.RC1.kus
        Me.ctrLabel9.Size = New System.Drawing.Size(87, 25)
        Me.ctrLabel9.TabIndex = 12
        Me.ctrLabel9.Value = 0.0001R
        Me.ctrLabel9.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrLabel9.WatermarkText = My.Resources.RC1.kut
        'ctrTextBoxFolioOficial
        Me.ctrTextBoxFolioOficial.AutoSize = True
        Me.ctrTextBoxFolioOficial.BackColor = System.Drawing.Color.Transparent
        Me.ctrTextBoxFolioOficial.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxFolioOficial, My.Resources.RC1.hsj)
        Me.ctrTextBoxFolioOficial.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrTextBoxFolioOficial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextBoxFolioOficial.Location = New System.Drawing.Point(456, 130)
        Me.ctrTextBoxFolioOficial.Name = My.Resources.RC1.hho
        Me.ctrTextBoxFolioOficial.Size = New System.Drawing.Size(107, 20)
        Me.ctrTextBoxFolioOficial.TabIndex = 11
        Me.ctrTextBoxFolioOficial.Text = My.Resources.RC1.kuu
        'ctrTextBoxPais
        Me.ctrTextBoxPais.AutoSize = True
        Me.ctrTextBoxPais.BackColor = System.Drawing.Color.Transparent
        Me.ctrTextBoxPais.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxPais, My.Resources.RC1.hsj)
        Me.ctrTextBoxPais.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrTextBoxPais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextBoxPais.Location = New System.Drawing.Point(294, 130)
        Me.ctrTextBoxPais.Name = My.Resources.RC1.hic
        Me.ctrTextBoxPais.Size = New System.Drawing.Size(39, 20)
        Me.ctrTextBoxPais.TabIndex = 9
        Me.ctrTextBoxPais.Text = My.Resources.RC1.kuv
        'ctrLabel20
        Me.ctrLabel20.AutoSize = True
        Me.ctrLabel20.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel20, My.Resources.RC1.hsj)
        Me.ctrLabel20.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel20.Location = New System.Drawing.Point(353, 44)
        Me.ctrLabel20.Name = My.Resources.RC1.hij
        Me.ctrLabel20.Size = New System.Drawing.Size(76, 20)
        Me.ctrLabel20.TabIndex = 2
        Me.ctrLabel20.Text = My.Resources.RC1.kuw
        'TextBoxTratoEspecial
        Me.TextBoxTratoEspecial.Activo = True
        Me.TextBoxTratoEspecial.AutoSelectAll = True
        Me.TextBoxTratoEspecial.BackColor = System.Drawing.Color.White
        Me.TextBoxTratoEspecial.Border.Class = My.Resources.RC1.hdw
        Me.TextBoxTratoEspecial.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxTratoEspecial.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.TextBoxTratoEspecial.ButtonCustom.Visible = True
        Me.TextBoxTratoEspecial.CanBeEmpty = False
        Me.TextBoxTratoEspecial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxTratoEspecial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxTratoEspecial, My.Resources.RC1.hti)
        Me.TextBoxTratoEspecial.FocusHighlightEnabled = True
        Me.TextBoxTratoEspecial.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTratoEspecial.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTratoEspecial.HelpId = My.Resources.RC1.ihd
        Me.TextBoxTratoEspecial.Location = New System.Drawing.Point(182, 45)
        Me.TextBoxTratoEspecial.MaxLength = 20
        Me.TextBoxTratoEspecial.Name = My.Resources.RC1.ihi
        Me.TextBoxTratoEspecial.PreventEnterBeep = True
        Me.TextBoxTratoEspecial.RegistroSeleccionado = Nothing
        Me.TextBoxTratoEspecial.Size = New System.Drawing.Size(165, 25)
        Me.TextBoxTratoEspecial.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.TextBoxTratoEspecial.SuperToolTipControl = Nothing
        Me.TextBoxTratoEspecial.SuperToolTipField = My.Resources.RC1.hen
        Me.TextBoxTratoEspecial.SuperToolTipHeader = My.Resources.RC1.ihj
        Me.TextBoxTratoEspecial.TabIndex = 1
        Me.TextBoxTratoEspecial.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTratoEspecial.WatermarkText = My.Resources.RC1.htv
        'ctrTextBoxPermisoImportacion
        Me.ctrTextBoxPermisoImportacion.BackColor = System.Drawing.Color.Transparent
        Me.ctrTextBoxPermisoImportacion.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxPermisoImportacion, My.Resources.RC1.ihm)
        Me.ctrTextBoxPermisoImportacion.Font = New System.Drawing.Font(My.Resources.RC1.hgl, 9.75!)
        Me.ctrTextBoxPermisoImportacion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextBoxPermisoImportacion.Location = New System.Drawing.Point(22, 21)
        Me.ctrTextBoxPermisoImportacion.Name = My.Resources.RC1.hhv
        Me.ctrTextBoxPermisoImportacion.Size = New System.Drawing.Size(163, 18)
        Me.ctrTextBoxPermisoImportacion.Symbol = My.Resources.RC1.ihn
        Me.ctrTextBoxPermisoImportacion.SymbolSize = 15.0!
        Me.ctrTextBoxPermisoImportacion.TabIndex = 30
        Me.ctrTextBoxPermisoImportacion.Tag = My.Resources.RC1.hen
        Me.ctrTextBoxPermisoImportacion.Text = My.Resources.RC1.iho
        'ctrLabel1A
        Me.ctrLabel1A.AutoSelectAll = True
        Me.ctrLabel1A.BackColor = System.Drawing.Color.White
        Me.ctrLabel1A.Border.Class = My.Resources.RC1.hdw
        Me.ctrLabel1A.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrLabel1A.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrLabel1A.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel1A, My.Resources.RC1.hti)
        Me.ctrLabel1A.FocusHighlightEnabled = True
        Me.ctrLabel1A.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLabel1A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel1A.Location = New System.Drawing.Point(339, 130)
        Me.ctrLabel1A.MaxLength = 10
        Me.ctrLabel1A.Name = My.Resources.RC1.kux
        Me.ctrLabel1A.PreventEnterBeep = True
        Me.ctrLabel1A.Size = New System.Drawing.Size(106, 25)
        Me.ctrLabel1A.TabIndex = 10
        Me.ctrLabel1A.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLabel1A.WatermarkText = My.Resources.RC1.kuy
        'ctrLabel3A
        Me.ctrLabel3A.AutoSelectAll = True
        Me.ctrLabel3A.BackColor = System.Drawing.Color.White
        Me.ctrLabel3A.Border.Class = My.Resources.RC1.hdw
        Me.ctrLabel3A.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrLabel3A.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrLabel3A.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel3A, My.Resources.RC1.hti)
        Me.ctrLabel3A.FocusHighlightEnabled = True
        Me.ctrLabel3A.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLabel3A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel3A.Location = New System.Drawing.Point(182, 130)
        Me.ctrLabel3A.MaxLength = 10
        Me.ctrLabel3A.Name = My.Resources.RC1.kuz
        Me.ctrLabel3A.PreventEnterBeep = True
        Me.ctrLabel3A.Size = New System.Drawing.Size(106, 25)
        Me.ctrLabel3A.TabIndex = 8
        Me.ctrLabel3A.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLabel3A.WatermarkText = My.Resources.RC1.kva
        'ctrLabel8
        Me.ctrLabel8.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel8, My.Resources.RC1.hsj)
        Me.ctrLabel8.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel8.Location = New System.Drawing.Point(40, 130)
        Me.ctrLabel8.Name = My.Resources.RC1.hxc
        Me.ctrLabel8.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel8.TabIndex = 7
        Me.ctrLabel8.Text = My.Resources.RC1.kvb
        'ctrLabel24
        Me.ctrLabel24.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel24, My.Resources.RC1.ihm)
        Me.ctrLabel24.Font = New System.Drawing.Font(My.Resources.RC1.hgl, 9.75!)
        Me.ctrLabel24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel24.Location = New System.Drawing.Point(22, 106)
        Me.ctrLabel24.Name = My.Resources.RC1.hvk
        Me.ctrLabel24.Size = New System.Drawing.Size(163, 18)
        Me.ctrLabel24.Symbol = My.Resources.RC1.jds
        Me.ctrLabel24.SymbolSize = 15.0!
        Me.ctrLabel24.TabIndex = 6
        Me.ctrLabel24.Tag = My.Resources.RC1.hen
        Me.ctrLabel24.Text = My.Resources.RC1.kvc
        'ctrTextBoxDescripción
        Me.ctrTextBoxDescripción.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTextBoxDescripción.AutoSelectAll = True
        Me.ctrTextBoxDescripción.BackColor = System.Drawing.Color.White
        Me.ctrTextBoxDescripción.Border.Class = My.Resources.RC1.hdw
        Me.ctrTextBoxDescripción.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTextBoxDescripción.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrTextBoxDescripción.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextBoxDescripción, My.Resources.RC1.hti)
        Me.ctrTextBoxDescripción.FocusHighlightEnabled = True
        Me.ctrTextBoxDescripción.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextBoxDescripción.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextBoxDescripción.Location = New System.Drawing.Point(182, 76)
        Me.ctrTextBoxDescripción.MaxLength = 100
        Me.ctrTextBoxDescripción.Name = My.Resources.RC1.iia
        Me.ctrTextBoxDescripción.PreventEnterBeep = True
        Me.ctrTextBoxDescripción.Size = New System.Drawing.Size(502, 25)
        Me.ctrTextBoxDescripción.TabIndex = 5
        Me.ctrTextBoxDescripción.WatermarkFont = New System.Drawing.Font(My.Resources.RC1.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextBoxDescripción.WatermarkText = My.Resources.RC1.htw
        'ctrLabel21
        Me.ctrLabel21.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel21, My.Resources.RC1.hsj)
        Me.ctrLabel21.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel21.Location = New System.Drawing.Point(40, 76)
        Me.ctrLabel21.Name = My.Resources.RC1.idu
        Me.ctrLabel21.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel21.TabIndex = 4
        Me.ctrLabel21.Text = My.Resources.RC1.iic
        'ctrLabel10
        Me.ctrLabel10.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel10, My.Resources.RC1.hsj)
        Me.ctrLabel10.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel10.Location = New System.Drawing.Point(40, 184)
        Me.ctrLabel10.Name = My.Resources.RC1.iid
        Me.ctrLabel10.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel10.TabIndex = 14
        Me.ctrLabel10.Text = My.Resources.RC1.iqm
        'ctrLabel11
        Me.ctrLabel11.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel11, My.Resources.RC1.ihm)
        Me.ctrLabel11.Font = New System.Drawing.Font(My.Resources.RC1.hgl, 9.75!)
        Me.ctrLabel11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel11.Location = New System.Drawing.Point(22, 160)
        Me.ctrLabel11.Name = My.Resources.RC1.ids
        Me.ctrLabel11.Size = New System.Drawing.Size(163, 18)
        Me.ctrLabel11.Symbol = My.Resources.RC1.ikl
        Me.ctrLabel11.SymbolSize = 15.0!
        Me.ctrLabel11.TabIndex = 13
        Me.ctrLabel11.Tag = My.Resources.RC1.hen
        Me.ctrLabel11.Text = My.Resources.RC1.kvd
        'ctrLabel12
        Me.ctrLabel12.BackColor = System.Drawing.Color.Transparent
        Me.ctrLabel12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabel12, My.Resources.RC1.hsj)
        Me.ctrLabel12.Font = New System.Drawing.Font(My.Resources.RC1.hdu, 9.75!)
        Me.ctrLabel12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabel12.Location = New System.Drawing.Point(40, 45)
        Me.ctrLabel12.Name = My.Resources.RC1.kve
        Me.ctrLabel12.Size = New System.Drawing.Size(130, 18)
        Me.ctrLabel12.TabIndex = 0
        Me.ctrLabel12.Text = My.Resources.RC1.iii
        'ctrWorker
        Me.ctrEstiloProvider.SetEstilo(Me.ctrWorker, Nothing)
        Me.ctrWorker.UsarMismoProceso = True
        'Artículos
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(My.Resources.RC1.htm), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(725, 647)
        Me.Controls.Add(Me.ctrPanelBotones)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrButtonAceptar
        Me.HelpButton = False
        Me.HelpId = My.Resources.RC1.hen
        Me.Icon = CType(resources.GetObject(My.Resources.RC1.htn), System.Drawing.Icon)
        Me.Name = My.Resources.RC1.icp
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
        Me.ctrPanelGenerales.ResumeLayout(False)
        Me.ctrPanelGenerales.PerformLayout()
        CType(Me.ctrVentanaElección, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrTextBoxLote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrLabel9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
