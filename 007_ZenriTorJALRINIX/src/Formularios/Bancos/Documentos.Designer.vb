Imports ZenriTor.Core.Forms.Controles.ShadowPanel

Namespace Formularios.Bancos
Partial Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Windows Form Designer generated code"

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Documentos))
        Me.ctrPanelSuperior = New DevComponents.DotNetBar.PanelEx()
        Me.ctrBotónCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrBotónGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTítuloEntidad = New DevComponents.DotNetBar.LabelX()
        Me.ctrLeyendaEntidad = New DevComponents.DotNetBar.LabelX()
        Me.ctrPanelPrincipal = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrBotónBeneficiario = New DevComponents.DotNetBar.ButtonX()
        Me.ctrRegistroTipoDocumento = New DevComponents.DotNetBar.LabelX()
        Me.ctr_Txt_Folio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrRegistro = New DevComponents.DotNetBar.LabelX()
        Me.ctrClavesAuxiliar = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.Ctr_Txt_NumeroReferencia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Ctr_Txt_Monto = New DevComponents.Editors.DoubleInput()
        Me.ctrLeyendaFechaRegistro = New DevComponents.DotNetBar.LabelX()
        Me.Ctr_Txt_ConceptoOperación = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrLeyendaObservaciones = New DevComponents.DotNetBar.LabelX()
        Me.ctrTxtBeneficiario = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrEstadoDocumento = New ZenriTor.Core.Forms.Controles.FlashLabelX()
        Me.ctrTitleAuxiliar = New DevComponents.DotNetBar.LabelX()
        Me.ctrFechaRegistro = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrLeyendaAuxiliar3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrLeyendaEstado = New DevComponents.DotNetBar.LabelX()
        Me.ctr_Txt_Observaciones = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrClavesDocumento = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrLeyendaTipoDocumento = New DevComponents.DotNetBar.LabelX()
        Me.ctrLeyendaFolio = New DevComponents.DotNetBar.LabelX()
        Me.Ctr_Txt_Cuenta = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrLeyendaAuxiliar4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelSuperior.SuspendLayout()
        Me.ctrPanelPrincipal.SuspendLayout()
        CType(Me.Ctr_Txt_Monto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrFechaRegistro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "")
        Me.ctrToolBar.Size = New System.Drawing.Size(691, 56)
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
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 501)
        Me.ctrStatusBar.Size = New System.Drawing.Size(691, 25)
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
        Me.ctrInformationBar.Size = New System.Drawing.Size(691, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPanelPrincipal)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(691, 362)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "")
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = ""
        Me.ctrInformationItemTítulo.Width = 500
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "")
        Me.ctrInformationItemDescripción.Image = My.Resources.Informacion
        '
        'ctrPanelSuperior
        '
        Me.ctrPanelSuperior.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelSuperior.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelSuperior.Controls.Add(Me.ctrBotónCancelar)
        Me.ctrPanelSuperior.Controls.Add(Me.ctrBotónGuardar)
        Me.ctrPanelSuperior.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelSuperior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelSuperior, "")
        Me.ctrPanelSuperior.Location = New System.Drawing.Point(0, 458)
        Me.ctrPanelSuperior.Name = "ctrPanelSuperior"
        Me.ctrPanelSuperior.Size = New System.Drawing.Size(691, 43)
        Me.ctrPanelSuperior.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelSuperior.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelSuperior.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelSuperior.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelSuperior.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelSuperior.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelSuperior.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelSuperior.Style.GradientAngle = 90
        Me.ctrPanelSuperior.TabIndex = 1
        '
        'ctrBotónCancelar
        '
        Me.ctrBotónCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBotónCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBotónCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrBotónCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónCancelar, "")
        Me.ctrBotónCancelar.Location = New System.Drawing.Point(594, 11)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónGuardar, "")
        Me.ctrBotónGuardar.Location = New System.Drawing.Point(493, 11)
        Me.ctrBotónGuardar.Name = "ctrBotónGuardar"
        Me.ctrBotónGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrBotónGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrBotónGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBotónGuardar.Symbol = ""
        Me.ctrBotónGuardar.SymbolSize = 10.0!
        Me.ctrBotónGuardar.TabIndex = 1
        Me.ctrBotónGuardar.Text = ""
        '
        'ctrLeyendaAuxiliar4
        '
        Me.ctrLeyendaAuxiliar4.AutoSize = True
        Me.ctrLeyendaAuxiliar4.BackColor = System.Drawing.Color.Transparent
        Me.ctrLeyendaAuxiliar4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLeyendaAuxiliar4, "")
        Me.ctrLeyendaAuxiliar4.Location = New System.Drawing.Point(272, 202)
        Me.ctrLeyendaAuxiliar4.Name = "ctrLeyendaAuxiliar4"
        Me.ctrLeyendaAuxiliar4.Size = New System.Drawing.Size(40, 20)
        Me.ctrLeyendaAuxiliar4.TabIndex = 19
        Me.ctrLeyendaAuxiliar4.Text = ""
        '
        'ctrLeyendaEstado
        '
        Me.ctrLeyendaEstado.AutoSize = True
        Me.ctrLeyendaEstado.BackColor = System.Drawing.Color.Transparent
        Me.ctrLeyendaEstado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLeyendaEstado, "")
        Me.ctrLeyendaEstado.Location = New System.Drawing.Point(43, 202)
        Me.ctrLeyendaEstado.Name = "ctrLeyendaEstado"
        Me.ctrLeyendaEstado.Size = New System.Drawing.Size(51, 20)
        Me.ctrLeyendaEstado.TabIndex = 17
        Me.ctrLeyendaEstado.Text = ""
        '
        'ctrPanelPrincipal
        '
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrBotónBeneficiario)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrRegistro)
        Me.ctrPanelPrincipal.Controls.Add(Me.Ctr_Txt_NumeroReferencia)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrRegistroTipoDocumento)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrClavesAuxiliar)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctr_Txt_Observaciones)
        Me.ctrPanelPrincipal.Controls.Add(Me.Ctr_Txt_Monto)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrLeyendaObservaciones)
        Me.ctrPanelPrincipal.Controls.Add(Me.Ctr_Txt_ConceptoOperación)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrLeyendaFolio)
        Me.ctrPanelPrincipal.Controls.Add(Me.Ctr_Txt_Cuenta)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrEstadoDocumento)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrTítuloEntidad)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrFechaRegistro)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrLeyendaAuxiliar3)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrLeyendaFechaRegistro)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctr_Txt_Folio)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrClavesDocumento)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrLeyendaEntidad)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrLeyendaTipoDocumento)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrTxtBeneficiario)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrLeyendaAuxiliar4)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrTitleAuxiliar)
        Me.ctrPanelPrincipal.Controls.Add(Me.ctrLeyendaEstado)
        Me.ctrPanelPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrPanelPrincipal.Efecto = TipoEfectosEnum.Sombreado
        Me.ctrPanelPrincipal.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrPanelPrincipal.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrPanelPrincipal.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelPrincipal, "")
        Me.ctrPanelPrincipal.Location = New System.Drawing.Point(5, 5)
        Me.ctrPanelPrincipal.Name = "ctrPanelPrincipal"
        Me.ctrPanelPrincipal.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrPanelPrincipal.Size = New System.Drawing.Size(681, 352)
        Me.ctrPanelPrincipal.TabIndex = 0
        '
        'ctrBotónBeneficiario
        '
        Me.ctrBotónBeneficiario.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBotónBeneficiario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBotónBeneficiario.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónBeneficiario, "")
        Me.ctrBotónBeneficiario.Location = New System.Drawing.Point(530, 204)
        Me.ctrBotónBeneficiario.Name = "ctrBotónBeneficiario"
        Me.ctrBotónBeneficiario.Size = New System.Drawing.Size(120, 23)
        Me.ctrBotónBeneficiario.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBotónBeneficiario.Symbol = ""
        Me.ctrBotónBeneficiario.SymbolSize = 10.0!
        Me.ctrBotónBeneficiario.TabIndex = 23
        Me.ctrBotónBeneficiario.Text = ""
        Me.ctrBotónBeneficiario.Tooltip = ""
        '
        'ctrRegistro
        '
        Me.ctrRegistro.BackColor = System.Drawing.Color.Transparent
        Me.ctrRegistro.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRegistro, "")
        Me.ctrRegistro.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrRegistro.Location = New System.Drawing.Point(270, 142)
        Me.ctrRegistro.Name = "ctrRegistro"
        Me.ctrRegistro.Size = New System.Drawing.Size(77, 18)
        Me.ctrRegistro.TabIndex = 14
        Me.ctrRegistro.Text = ""
        '
        'Ctr_Txt_NumeroReferencia
        '
        Me.Ctr_Txt_NumeroReferencia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctr_Txt_NumeroReferencia.AutoSelectAll = True
        Me.Ctr_Txt_NumeroReferencia.BackColor = System.Drawing.Color.White
        Me.Ctr_Txt_NumeroReferencia.Border.Class = ""
        Me.Ctr_Txt_NumeroReferencia.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Ctr_Txt_NumeroReferencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Ctr_Txt_NumeroReferencia.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.Ctr_Txt_NumeroReferencia, "")
        Me.Ctr_Txt_NumeroReferencia.FocusHighlightEnabled = True
        Me.Ctr_Txt_NumeroReferencia.Font = New System.Drawing.Font("", 9.75!)
        Me.Ctr_Txt_NumeroReferencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ctr_Txt_NumeroReferencia.Location = New System.Drawing.Point(350, 141)
        Me.Ctr_Txt_NumeroReferencia.MaxLength = 100
        Me.Ctr_Txt_NumeroReferencia.Name = "Ctr_Txt_NumeroReferencia"
        Me.Ctr_Txt_NumeroReferencia.PreventEnterBeep = True
        Me.Ctr_Txt_NumeroReferencia.ReadOnly = True
        Me.Ctr_Txt_NumeroReferencia.Size = New System.Drawing.Size(300, 25)
        Me.Ctr_Txt_NumeroReferencia.TabIndex = 15
        Me.Ctr_Txt_NumeroReferencia.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctr_Txt_NumeroReferencia.WatermarkText = ""
        '
        'ctrRegistroTipoDocumento
        '
        Me.ctrRegistroTipoDocumento.BackColor = System.Drawing.Color.Transparent
        Me.ctrRegistroTipoDocumento.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRegistroTipoDocumento, "")
        Me.ctrRegistroTipoDocumento.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrRegistroTipoDocumento.Location = New System.Drawing.Point(44, 142)
        Me.ctrRegistroTipoDocumento.Name = "ctrRegistroTipoDocumento"
        Me.ctrRegistroTipoDocumento.Size = New System.Drawing.Size(74, 18)
        Me.ctrRegistroTipoDocumento.TabIndex = 12
        Me.ctrRegistroTipoDocumento.Text = ""
        '
        'ctrClavesAuxiliar
        '
        Me.ctrClavesAuxiliar.AutoExpandOnFocus = False
        Me.ctrClavesAuxiliar.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrClavesAuxiliar.DisplayMember = ""
        Me.ctrClavesAuxiliar.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrClavesAuxiliar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrClavesAuxiliar, "")
        Me.ctrClavesAuxiliar.ForeColor = System.Drawing.Color.Black
        Me.ctrClavesAuxiliar.FormattingEnabled = True
        Me.ctrClavesAuxiliar.ItemHeight = 20
        Me.ctrClavesAuxiliar.Location = New System.Drawing.Point(124, 142)
        Me.ctrClavesAuxiliar.Name = "ctrClavesAuxiliar"
        Me.ctrClavesAuxiliar.Size = New System.Drawing.Size(130, 26)
        Me.ctrClavesAuxiliar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrClavesAuxiliar.TabIndex = 13
        Me.ctrClavesAuxiliar.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrClavesAuxiliar.WatermarkText = ""
        '
        'ctr_Txt_Observaciones
        '
        Me.ctr_Txt_Observaciones.AcceptsReturn = True
        Me.ctr_Txt_Observaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctr_Txt_Observaciones.AutoSelectAll = True
        Me.ctr_Txt_Observaciones.BackColor = System.Drawing.Color.White
        Me.ctr_Txt_Observaciones.Border.Class = ""
        Me.ctr_Txt_Observaciones.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctr_Txt_Observaciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctr_Txt_Observaciones.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctr_Txt_Observaciones, "")
        Me.ctr_Txt_Observaciones.FocusHighlightEnabled = True
        Me.ctr_Txt_Observaciones.Font = New System.Drawing.Font("", 9.75!)
        Me.ctr_Txt_Observaciones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctr_Txt_Observaciones.Location = New System.Drawing.Point(124, 233)
        Me.ctr_Txt_Observaciones.MaxLength = 1000
        Me.ctr_Txt_Observaciones.Multiline = True
        Me.ctr_Txt_Observaciones.Name = "ctr_Txt_Observaciones"
        Me.ctr_Txt_Observaciones.PreventEnterBeep = True
        Me.ctr_Txt_Observaciones.Size = New System.Drawing.Size(526, 116)
        Me.ctr_Txt_Observaciones.TabIndex = 22
        Me.ctr_Txt_Observaciones.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctr_Txt_Observaciones.WatermarkText = ""
        '
        'Ctr_Txt_Monto
        '
        Me.Ctr_Txt_Monto.BackgroundStyle.Class = ""
        Me.Ctr_Txt_Monto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Ctr_Txt_Monto.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.Ctr_Txt_Monto.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Ctr_Txt_Monto.DisplayFormat = ""
        Me.Ctr_Txt_Monto.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.Ctr_Txt_Monto, "")
        Me.Ctr_Txt_Monto.FocusHighlightEnabled = True
        Me.Ctr_Txt_Monto.Font = New System.Drawing.Font("", 9.75!)
        Me.Ctr_Txt_Monto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ctr_Txt_Monto.Increment = 1.0R
        Me.Ctr_Txt_Monto.Location = New System.Drawing.Point(124, 202)
        Me.Ctr_Txt_Monto.MaxValue = 99999999.99R
        Me.Ctr_Txt_Monto.MinValue = 0R
        Me.Ctr_Txt_Monto.Name = "Ctr_Txt_Monto"
        Me.Ctr_Txt_Monto.Size = New System.Drawing.Size(102, 25)
        Me.Ctr_Txt_Monto.TabIndex = 18
        Me.Ctr_Txt_Monto.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrLeyendaObservaciones
        '
        Me.ctrLeyendaObservaciones.BackColor = System.Drawing.Color.Transparent
        Me.ctrLeyendaObservaciones.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLeyendaObservaciones, "")
        Me.ctrLeyendaObservaciones.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrLeyendaObservaciones.Location = New System.Drawing.Point(43, 233)
        Me.ctrLeyendaObservaciones.Name = "ctrLeyendaObservaciones"
        Me.ctrLeyendaObservaciones.Size = New System.Drawing.Size(75, 18)
        Me.ctrLeyendaObservaciones.TabIndex = 21
        Me.ctrLeyendaObservaciones.Text = ""
        '
        'Ctr_Txt_ConceptoOperación
        '
        Me.Ctr_Txt_ConceptoOperación.Activo = True
        Me.Ctr_Txt_ConceptoOperación.AutoSelectAll = True
        Me.Ctr_Txt_ConceptoOperación.BackColor = System.Drawing.Color.White
        Me.Ctr_Txt_ConceptoOperación.Border.Class = ""
        Me.Ctr_Txt_ConceptoOperación.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Ctr_Txt_ConceptoOperación.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.Ctr_Txt_ConceptoOperación.ButtonCustom.Visible = True
        Me.Ctr_Txt_ConceptoOperación.CanBeEmpty = False
        Me.Ctr_Txt_ConceptoOperación.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Ctr_Txt_ConceptoOperación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.Ctr_Txt_ConceptoOperación, "")
        Me.Ctr_Txt_ConceptoOperación.FocusHighlightEnabled = True
        Me.Ctr_Txt_ConceptoOperación.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctr_Txt_ConceptoOperación.ForeColor = System.Drawing.Color.Black
        Me.Ctr_Txt_ConceptoOperación.HelpId = ""
        Me.Ctr_Txt_ConceptoOperación.Location = New System.Drawing.Point(124, 80)
        Me.Ctr_Txt_ConceptoOperación.MaxLength = 10
        Me.Ctr_Txt_ConceptoOperación.Name = "Ctr_Txt_ConceptoOperación"
        Me.Ctr_Txt_ConceptoOperación.PreventEnterBeep = True
        Me.Ctr_Txt_ConceptoOperación.RegistroSeleccionado = Nothing
        Me.Ctr_Txt_ConceptoOperación.Size = New System.Drawing.Size(130, 25)
        Me.Ctr_Txt_ConceptoOperación.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.Ctr_Txt_ConceptoOperación.SuperToolTipControl = Nothing
        Me.Ctr_Txt_ConceptoOperación.SuperToolTipField = ""
        Me.Ctr_Txt_ConceptoOperación.SuperToolTipHeader = ""
        Me.Ctr_Txt_ConceptoOperación.TabIndex = 5
        Me.Ctr_Txt_ConceptoOperación.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctr_Txt_ConceptoOperación.WatermarkText = ""
        '
        'ctrLeyendaFolio
        '
        Me.ctrLeyendaFolio.BackColor = System.Drawing.Color.Transparent
        Me.ctrLeyendaFolio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLeyendaFolio, "")
        Me.ctrLeyendaFolio.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrLeyendaFolio.Location = New System.Drawing.Point(44, 111)
        Me.ctrLeyendaFolio.Name = "ctrLeyendaFolio"
        Me.ctrLeyendaFolio.Size = New System.Drawing.Size(74, 18)
        Me.ctrLeyendaFolio.TabIndex = 8
        Me.ctrLeyendaFolio.Text = ""
        '
        'Ctr_Txt_Cuenta
        '
        Me.Ctr_Txt_Cuenta.Activo = True
        Me.Ctr_Txt_Cuenta.AutoSelectAll = True
        Me.Ctr_Txt_Cuenta.BackColor = System.Drawing.Color.White
        Me.Ctr_Txt_Cuenta.Border.Class = ""
        Me.Ctr_Txt_Cuenta.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Ctr_Txt_Cuenta.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.Ctr_Txt_Cuenta.ButtonCustom.Visible = True
        Me.Ctr_Txt_Cuenta.ButtonCustom2.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.Ctr_Txt_Cuenta.ButtonCustom2.Visible = True
        Me.Ctr_Txt_Cuenta.CanBeEmpty = False
        Me.Ctr_Txt_Cuenta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Ctr_Txt_Cuenta.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.Ctr_Txt_Cuenta, "")
        Me.Ctr_Txt_Cuenta.FocusHighlightEnabled = True
        Me.Ctr_Txt_Cuenta.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctr_Txt_Cuenta.ForeColor = System.Drawing.Color.Black
        Me.Ctr_Txt_Cuenta.HelpId = ""
        Me.Ctr_Txt_Cuenta.Location = New System.Drawing.Point(124, 111)
        Me.Ctr_Txt_Cuenta.MaxLength = 10
        Me.Ctr_Txt_Cuenta.Name = "Ctr_Txt_Cuenta"
        Me.Ctr_Txt_Cuenta.PreventEnterBeep = True
        Me.Ctr_Txt_Cuenta.RegistroSeleccionado = Nothing
        Me.Ctr_Txt_Cuenta.Size = New System.Drawing.Size(130, 25)
        Me.Ctr_Txt_Cuenta.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.Ctr_Txt_Cuenta.SuperToolTipControl = Nothing
        Me.Ctr_Txt_Cuenta.SuperToolTipField = ""
        Me.Ctr_Txt_Cuenta.SuperToolTipHeader = ""
        Me.Ctr_Txt_Cuenta.TabIndex = 9
        Me.Ctr_Txt_Cuenta.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctr_Txt_Cuenta.WatermarkText = ""
        '
        'ctrEstadoDocumento
        '
        Me.ctrEstadoDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEstadoDocumento.BackColor = System.Drawing.Color.Transparent
        Me.ctrEstadoDocumento.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEstadoDocumento, "")
        Me.ctrEstadoDocumento.Font = New System.Drawing.Font("", 12.75!)
        Me.ctrEstadoDocumento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEstadoDocumento.Intervalo = 500
        Me.ctrEstadoDocumento.Location = New System.Drawing.Point(336, 19)
        Me.ctrEstadoDocumento.Name = "ctrEstadoDocumento"
        Me.ctrEstadoDocumento.Size = New System.Drawing.Size(314, 25)
        Me.ctrEstadoDocumento.SymbolSize = 15.0!
        Me.ctrEstadoDocumento.TabIndex = 1
        Me.ctrEstadoDocumento.Tag = ""
        Me.ctrEstadoDocumento.Text = ""
        Me.ctrEstadoDocumento.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrEstadoDocumento.Visible = False
        '
        'ctrTítuloEntidad
        '
        Me.ctrTítuloEntidad.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloEntidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloEntidad, "")
        Me.ctrTítuloEntidad.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrTítuloEntidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTítuloEntidad.Location = New System.Drawing.Point(25, 24)
        Me.ctrTítuloEntidad.Name = "ctrTítuloEntidad"
        Me.ctrTítuloEntidad.Size = New System.Drawing.Size(238, 18)
        Me.ctrTítuloEntidad.Symbol = ""
        Me.ctrTítuloEntidad.SymbolSize = 15.0!
        Me.ctrTítuloEntidad.TabIndex = 0
        Me.ctrTítuloEntidad.Tag = ""
        Me.ctrTítuloEntidad.Text = ""
        '
        'ctrFechaRegistro
        '
        Me.ctrFechaRegistro.AutoAdvance = True
        Me.ctrFechaRegistro.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrFechaRegistro.BackgroundStyle.Class = ""
        Me.ctrFechaRegistro.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaRegistro.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaRegistro.ButtonDropDown.Visible = True
        Me.ctrFechaRegistro.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrFechaRegistro.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaRegistro, "")
        Me.ctrFechaRegistro.FocusHighlightEnabled = True
        Me.ctrFechaRegistro.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrFechaRegistro.IsPopupCalendarOpen = False
        Me.ctrFechaRegistro.Location = New System.Drawing.Point(350, 110)
        '
        '
        '
        Me.ctrFechaRegistro.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaRegistro.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrFechaRegistro.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrFechaRegistro.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrFechaRegistro.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaRegistro.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrFechaRegistro.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrFechaRegistro.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrFechaRegistro.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrFechaRegistro.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaRegistro.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrFechaRegistro.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrFechaRegistro.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaRegistro.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrFechaRegistro.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaRegistro.MonthCalendar.TodayButtonVisible = True
        Me.ctrFechaRegistro.Name = "ctrFechaRegistro"
        Me.ctrFechaRegistro.Size = New System.Drawing.Size(94, 25)
        Me.ctrFechaRegistro.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFechaRegistro.TabIndex = 11
        Me.ctrFechaRegistro.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFechaRegistro.WatermarkText = ""
        '
        'ctrLeyendaAuxiliar3
        '
        Me.ctrLeyendaAuxiliar3.BackColor = System.Drawing.Color.Transparent
        Me.ctrLeyendaAuxiliar3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLeyendaAuxiliar3, "")
        Me.ctrLeyendaAuxiliar3.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrLeyendaAuxiliar3.Location = New System.Drawing.Point(270, 80)
        Me.ctrLeyendaAuxiliar3.Name = "ctrLeyendaAuxiliar3"
        Me.ctrLeyendaAuxiliar3.Size = New System.Drawing.Size(77, 18)
        Me.ctrLeyendaAuxiliar3.TabIndex = 6
        Me.ctrLeyendaAuxiliar3.Text = ""
        '
        'ctrLeyendaFechaRegistro
        '
        Me.ctrLeyendaFechaRegistro.BackColor = System.Drawing.Color.Transparent
        Me.ctrLeyendaFechaRegistro.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLeyendaFechaRegistro, "")
        Me.ctrLeyendaFechaRegistro.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrLeyendaFechaRegistro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLeyendaFechaRegistro.Location = New System.Drawing.Point(270, 111)
        Me.ctrLeyendaFechaRegistro.Name = "ctrLeyendaFechaRegistro"
        Me.ctrLeyendaFechaRegistro.Size = New System.Drawing.Size(77, 18)
        Me.ctrLeyendaFechaRegistro.TabIndex = 10
        Me.ctrLeyendaFechaRegistro.Text = ""
        '
        'ctr_Txt_Folio
        '
        Me.ctr_Txt_Folio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctr_Txt_Folio.AutoSelectAll = True
        Me.ctr_Txt_Folio.BackColor = System.Drawing.Color.White
        Me.ctr_Txt_Folio.Border.Class = ""
        Me.ctr_Txt_Folio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctr_Txt_Folio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctr_Txt_Folio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctr_Txt_Folio, "")
        Me.ctr_Txt_Folio.FocusHighlightEnabled = True
        Me.ctr_Txt_Folio.Font = New System.Drawing.Font("", 9.75!)
        Me.ctr_Txt_Folio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctr_Txt_Folio.Location = New System.Drawing.Point(350, 80)
        Me.ctr_Txt_Folio.MaxLength = 100
        Me.ctr_Txt_Folio.Name = "ctr_Txt_Folio"
        Me.ctr_Txt_Folio.PreventEnterBeep = True
        Me.ctr_Txt_Folio.ReadOnly = True
        Me.ctr_Txt_Folio.Size = New System.Drawing.Size(300, 25)
        Me.ctr_Txt_Folio.TabIndex = 7
        Me.ctr_Txt_Folio.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctr_Txt_Folio.WatermarkText = ""
        '
        'ctrClavesDocumento
        '
        Me.ctrClavesDocumento.AutoExpandOnFocus = True
        Me.ctrClavesDocumento.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrClavesDocumento.DisplayMember = ""
        Me.ctrClavesDocumento.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrClavesDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrClavesDocumento, "")
        Me.ctrClavesDocumento.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrClavesDocumento.ForeColor = System.Drawing.Color.Black
        Me.ctrClavesDocumento.FormattingEnabled = True
        Me.ctrClavesDocumento.ItemHeight = 20
        Me.ctrClavesDocumento.Location = New System.Drawing.Point(124, 48)
        Me.ctrClavesDocumento.Name = "ctrClavesDocumento"
        Me.ctrClavesDocumento.Size = New System.Drawing.Size(223, 26)
        Me.ctrClavesDocumento.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrClavesDocumento.TabIndex = 3
        Me.ctrClavesDocumento.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrClavesDocumento.WatermarkText = ""
        '
        'ctrLeyendaEntidad
        '
        Me.ctrLeyendaEntidad.BackColor = System.Drawing.Color.Transparent
        Me.ctrLeyendaEntidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLeyendaEntidad, "")
        Me.ctrLeyendaEntidad.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrLeyendaEntidad.Location = New System.Drawing.Point(44, 80)
        Me.ctrLeyendaEntidad.Name = "ctrLeyendaEntidad"
        Me.ctrLeyendaEntidad.Size = New System.Drawing.Size(74, 18)
        Me.ctrLeyendaEntidad.TabIndex = 4
        Me.ctrLeyendaEntidad.Text = ""
        '
        'ctrLeyendaTipoDocumento
        '
        Me.ctrLeyendaTipoDocumento.BackColor = System.Drawing.Color.Transparent
        Me.ctrLeyendaTipoDocumento.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLeyendaTipoDocumento, "")
        Me.ctrLeyendaTipoDocumento.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrLeyendaTipoDocumento.Location = New System.Drawing.Point(44, 48)
        Me.ctrLeyendaTipoDocumento.Name = "ctrLeyendaTipoDocumento"
        Me.ctrLeyendaTipoDocumento.Size = New System.Drawing.Size(74, 18)
        Me.ctrLeyendaTipoDocumento.TabIndex = 2
        Me.ctrLeyendaTipoDocumento.Text = ""
        '
        'ctrTxtBeneficiario
        '
        Me.ctrTxtBeneficiario.Activo = True
        Me.ctrTxtBeneficiario.AutoSelectAll = True
        Me.ctrTxtBeneficiario.BackColor = System.Drawing.Color.White
        Me.ctrTxtBeneficiario.Border.Class = ""
        Me.ctrTxtBeneficiario.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTxtBeneficiario.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrTxtBeneficiario.ButtonCustom.Visible = True
        Me.ctrTxtBeneficiario.CanBeEmpty = False
        Me.ctrTxtBeneficiario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrTxtBeneficiario.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTxtBeneficiario, "")
        Me.ctrTxtBeneficiario.FocusHighlightEnabled = True
        Me.ctrTxtBeneficiario.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTxtBeneficiario.ForeColor = System.Drawing.Color.Black
        Me.ctrTxtBeneficiario.HelpId = ""
        Me.ctrTxtBeneficiario.Location = New System.Drawing.Point(352, 202)
        Me.ctrTxtBeneficiario.MaxLength = 10
        Me.ctrTxtBeneficiario.Name = "ctrTxtBeneficiario"
        Me.ctrTxtBeneficiario.PreventEnterBeep = True
        Me.ctrTxtBeneficiario.RegistroSeleccionado = Nothing
        Me.ctrTxtBeneficiario.Size = New System.Drawing.Size(120, 25)
        Me.ctrTxtBeneficiario.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrTxtBeneficiario.SuperToolTipControl = Me.ctrSuperTooltip
        Me.ctrTxtBeneficiario.SuperToolTipField = ""
        Me.ctrTxtBeneficiario.SuperToolTipHeader = ""
        Me.ctrTxtBeneficiario.TabIndex = 20
        Me.ctrTxtBeneficiario.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTxtBeneficiario.WatermarkText = ""
        '
        'ctrTitleAuxiliar
        '
        Me.ctrTitleAuxiliar.BackColor = System.Drawing.Color.Transparent
        Me.ctrTitleAuxiliar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTitleAuxiliar, "")
        Me.ctrTitleAuxiliar.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrTitleAuxiliar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTitleAuxiliar.Location = New System.Drawing.Point(25, 178)
        Me.ctrTitleAuxiliar.Name = "ctrTitleAuxiliar"
        Me.ctrTitleAuxiliar.Size = New System.Drawing.Size(205, 18)
        Me.ctrTitleAuxiliar.Symbol = ""
        Me.ctrTitleAuxiliar.SymbolSize = 15.0!
        Me.ctrTitleAuxiliar.TabIndex = 16
        Me.ctrTitleAuxiliar.Tag = ""
        Me.ctrTitleAuxiliar.Text = ""
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'Documentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(691, 526)
        Me.Controls.Add(Me.ctrPanelSuperior)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrBotónGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Documentos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelSuperior, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelSuperior.ResumeLayout(False)
        Me.ctrPanelPrincipal.ResumeLayout(False)
        Me.ctrPanelPrincipal.PerformLayout()
        CType(Me.Ctr_Txt_Monto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrFechaRegistro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrPanelPrincipal As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBotónCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrBotónGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTítuloEntidad As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLeyendaEntidad As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRegistroTipoDocumento As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRegistro As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLeyendaFechaRegistro As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLeyendaObservaciones As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPanelSuperior As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Ctr_Txt_Monto As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrTitleAuxiliar As DevComponents.DotNetBar.LabelX
    Friend WithEvents Ctr_Txt_ConceptoOperación As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrLeyendaAuxiliar3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTxtBeneficiario As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrEstadoDocumento As ZenriTor.Core.Forms.Controles.FlashLabelX
    Friend WithEvents ctrLeyendaEstado As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFechaRegistro As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrLeyendaTipoDocumento As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLeyendaFolio As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctr_Txt_Folio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrClavesDocumento As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents Ctr_Txt_NumeroReferencia As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctr_Txt_Observaciones As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrLeyendaAuxiliar4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrBotónBeneficiario As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Ctr_Txt_Cuenta As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrClavesAuxiliar As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
#End Region


End Class
End Namespace
