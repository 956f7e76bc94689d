Imports ZenriTor.Core.Forms.Templates

Namespace Formularios.Cooperativas
Partial Public Class Transacciones
    Inherits CatalogForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Transacciones))
        Me.Panel1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ShadowPanel1 = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.lblEjercicios = New DevComponents.DotNetBar.LabelX()
        Me.cboEjercicio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnActualizarTransacciones = New DevComponents.DotNetBar.ButtonX()
        Me.BtnCapturaAplicaciones = New DevComponents.DotNetBar.ButtonX()
        Me.btnReportes = New DevComponents.DotNetBar.ButtonX()
        Me.btnLimpiar = New DevComponents.DotNetBar.ButtonX()
        Me.btnAyuda = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.Panel2 = New DevComponents.DotNetBar.ButtonX()
        Me.btnSistemas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnReimprimir = New DevComponents.DotNetBar.ButtonX()
        Me.lblBaseDatos = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtBaseDatos = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cboBuscarCliente = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.AdvTree1 = New DevComponents.AdvTree.AdvTree()
        Me.ColumnHeader1 = New DevComponents.AdvTree.ColumnHeader()
        Me.ColumnHeader2 = New DevComponents.AdvTree.ColumnHeader()
        Me.ColumnHeader4 = New DevComponents.AdvTree.ColumnHeader()
        Me.ColumnHeader5 = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.txtFechaFin = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.txtFechaInicio = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnAgregarConcepto = New DevComponents.DotNetBar.ButtonX()
        Me.btnEditarPersona = New DevComponents.DotNetBar.ButtonX()
        Me.btnEliminarConcepto = New DevComponents.DotNetBar.ButtonX()
        Me.tbtAgregar = New DevComponents.DotNetBar.LabelX()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelX()
        Me.btneliminar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelX()
        Me.btnFiltros = New DevComponents.DotNetBar.ButtonX()
        Me.btnCuentasXNombre = New DevComponents.DotNetBar.LabelX()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelX()
        Me.BackgroundWorker1 = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ShadowPanel1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        CType(Me.AdvTree1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFechaFin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFechaInicio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel1.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        'ctrToolBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, a.ag.hrp)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, a.ag.hrq)
        Me.ctrToolItemDescription.Text = a.ag.iug
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, a.ag.hrs)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, a.ag.hrs)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, a.ag.hrs)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, a.ag.hrs)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, a.ag.hrs)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, a.ag.hrs)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, a.ag.hrs)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        'ctrStatusBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, a.ag.hrt)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 596)
        Me.ctrStatusBar.Size = New System.Drawing.Size(862, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, a.ag.hru)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, a.ag.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, a.ag.hrv)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, a.ag.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, a.ag.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, a.ag.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, a.ag.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, a.ag.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, a.ag.hru)
        'ctrInformationBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, a.ag.hrw)
        Me.ctrInformationBar.Size = New System.Drawing.Size(862, 40)
        'ctrPanelWorkArea
        Me.ctrPanelWorkArea.Controls.Add(Me.ShadowPanel1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, a.ag.hrx)
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(862, 513)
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
        'ctrAviso
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        'ctrSuperTooltip
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, a.ag.hry)
        'ctrInformationItemTítulo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, a.ag.hrz)
        Me.ctrInformationItemTítulo.Symbol = a.ag.hgi
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = a.ag.jdp
        'ctrInformationItemDescripción
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, a.ag.hrq)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.information
        'Panel1
        Me.Panel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Panel1.Controls.Add(Me.btnCancelar)
        Me.Panel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.Panel1, a.ag.hsc)
        Me.Panel1.Location = New System.Drawing.Point(0, 553)
        Me.Panel1.Name = a.ag.hsd
        Me.Panel1.Size = New System.Drawing.Size(862, 43)
        Me.Panel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Panel1.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.Panel1.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.Panel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.Panel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel1.Style.GradientAngle = 90
        Me.Panel1.TabIndex = 1
        'btnCancelar
        Me.btnCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.btnCancelar, a.ag.hse)
        Me.btnCancelar.Location = New System.Drawing.Point(765, 11)
        Me.btnCancelar.Name = a.ag.hsf
        Me.btnCancelar.Size = New System.Drawing.Size(85, 23)
        Me.btnCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancelar.Symbol = a.ag.hek
        Me.btnCancelar.SymbolSize = 10.0!
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = a.ag.hsg
        'ShadowPanel1
        Me.ShadowPanel1.Controls.Add(Me.PanelEx2)
        Me.ShadowPanel1.Controls.Add(Me.ExpandablePanel1)
        Me.ShadowPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShadowPanel1.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Ripple
        Me.ShadowPanel1.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ShadowPanel1.EfectoCentralColor = System.Drawing.Color.White
        Me.ShadowPanel1.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ShadowPanel1, a.ag.hsm)
        Me.ShadowPanel1.Location = New System.Drawing.Point(5, 5)
        Me.ShadowPanel1.Name = a.ag.him
        Me.ShadowPanel1.Padding = New System.Windows.Forms.Padding(11, 11, 10, 11)
        Me.ShadowPanel1.Size = New System.Drawing.Size(852, 503)
        Me.ShadowPanel1.TabIndex = 0
        'PanelEx2
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.lblEjercicios)
        Me.PanelEx2.Controls.Add(Me.cboEjercicio)
        Me.PanelEx2.Controls.Add(Me.btnActualizarTransacciones)
        Me.PanelEx2.Controls.Add(Me.BtnCapturaAplicaciones)
        Me.PanelEx2.Controls.Add(Me.btnReportes)
        Me.PanelEx2.Controls.Add(Me.btnLimpiar)
        Me.PanelEx2.Controls.Add(Me.btnAyuda)
        Me.PanelEx2.Controls.Add(Me.LabelX2)
        Me.PanelEx2.Controls.Add(Me.Panel2)
        Me.PanelEx2.Controls.Add(Me.btnSistemas)
        Me.PanelEx2.Controls.Add(Me.btnReimprimir)
        Me.PanelEx2.Controls.Add(Me.lblBaseDatos)
        Me.PanelEx2.Controls.Add(Me.LabelX1)
        Me.PanelEx2.Controls.Add(Me.txtBaseDatos)
        Me.PanelEx2.Controls.Add(Me.cboBuscarCliente)
        Me.PanelEx2.Controls.Add(Me.AdvTree1)
        Me.PanelEx2.Controls.Add(Me.LabelX4)
        Me.PanelEx2.Controls.Add(Me.txtFechaFin)
        Me.PanelEx2.Controls.Add(Me.txtFechaInicio)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.PanelEx2, Nothing)
        Me.PanelEx2.Location = New System.Drawing.Point(271, 11)
        Me.PanelEx2.Name = a.ag.jdq
        Me.PanelEx2.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelEx2.Size = New System.Drawing.Size(571, 481)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.PanelEx2.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 1
        Me.PanelEx2.Text = "DEFINA PREFERENCIAS:"
        'lblEjercicios
        Me.lblEjercicios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEjercicios.BackColor = System.Drawing.Color.Transparent
        Me.lblEjercicios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.lblEjercicios, a.ag.ihm)
        Me.lblEjercicios.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.lblEjercicios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEjercicios.Location = New System.Drawing.Point(293, 449)
        Me.lblEjercicios.Name = a.ag.iid
        Me.lblEjercicios.Size = New System.Drawing.Size(158, 18)
        Me.lblEjercicios.Symbol = a.ag.jds
        Me.lblEjercicios.SymbolSize = 15.0!
        Me.lblEjercicios.TabIndex = 42
        Me.lblEjercicios.Text = "Ejercicio"
        'cboEjercicio
        Me.cboEjercicio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboEjercicio.AutoSelectAll = True
        Me.cboEjercicio.BackColor = System.Drawing.Color.White
        Me.cboEjercicio.Border.Class = a.ag.hdw
        Me.cboEjercicio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cboEjercicio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboEjercicio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.cboEjercicio, a.ag.hti)
        Me.cboEjercicio.FocusHighlightEnabled = True
        Me.cboEjercicio.Font = New System.Drawing.Font(a.ag.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEjercicio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboEjercicio.Location = New System.Drawing.Point(452, 444)
        Me.cboEjercicio.MaxLength = 50
        Me.cboEjercicio.Name = a.ag.jdu
        Me.cboEjercicio.PreventEnterBeep = True
        Me.cboEjercicio.Size = New System.Drawing.Size(100, 25)
        Me.cboEjercicio.TabIndex = 41
        Me.cboEjercicio.Text = "0000"
        Me.cboEjercicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cboEjercicio.WatermarkFont = New System.Drawing.Font(a.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEjercicio.WatermarkText = a.ag.ioy
        'btnActualizarTransacciones
        Me.btnActualizarTransacciones.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnActualizarTransacciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActualizarTransacciones.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.btnActualizarTransacciones, a.ag.hsn)
        Me.btnActualizarTransacciones.Location = New System.Drawing.Point(434, 95)
        Me.btnActualizarTransacciones.Name = a.ag.hso
        Me.btnActualizarTransacciones.Size = New System.Drawing.Size(118, 23)
        Me.btnActualizarTransacciones.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnActualizarTransacciones.Symbol = a.ag.hsp
        Me.btnActualizarTransacciones.SymbolSize = 10.0!
        Me.btnActualizarTransacciones.TabIndex = 40
        Me.btnActualizarTransacciones.Text = a.ag.hsq
        Me.btnActualizarTransacciones.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        'BtnCapturaAplicaciones
        Me.BtnCapturaAplicaciones.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnCapturaAplicaciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCapturaAplicaciones.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.BtnCapturaAplicaciones, a.ag.hsn)
        Me.BtnCapturaAplicaciones.Location = New System.Drawing.Point(434, 66)
        Me.BtnCapturaAplicaciones.Name = a.ag.hsr
        Me.BtnCapturaAplicaciones.Size = New System.Drawing.Size(118, 23)
        Me.BtnCapturaAplicaciones.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnCapturaAplicaciones.Symbol = a.ag.hsp
        Me.BtnCapturaAplicaciones.SymbolSize = 10.0!
        Me.BtnCapturaAplicaciones.TabIndex = 39
        Me.BtnCapturaAplicaciones.Text = a.ag.hss
        Me.BtnCapturaAplicaciones.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        'btnReportes
        Me.btnReportes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnReportes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReportes.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.btnReportes, a.ag.hsn)
        Me.btnReportes.Location = New System.Drawing.Point(434, 37)
        Me.btnReportes.Name = a.ag.hst
        Me.btnReportes.Size = New System.Drawing.Size(118, 23)
        Me.btnReportes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnReportes.Symbol = a.ag.hsp
        Me.btnReportes.SymbolSize = 10.0!
        Me.btnReportes.TabIndex = 38
        Me.btnReportes.Text = a.ag.hsu
        Me.btnReportes.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        'btnLimpiar
        Me.btnLimpiar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnLimpiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLimpiar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.btnLimpiar, a.ag.hsn)
        Me.btnLimpiar.Location = New System.Drawing.Point(434, 8)
        Me.btnLimpiar.Name = a.ag.hsv
        Me.btnLimpiar.Size = New System.Drawing.Size(118, 23)
        Me.btnLimpiar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnLimpiar.Symbol = a.ag.hsp
        Me.btnLimpiar.SymbolSize = 10.0!
        Me.btnLimpiar.TabIndex = 37
        Me.btnLimpiar.Text = a.ag.hsw
        Me.btnLimpiar.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        'btnAyuda
        Me.btnAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAyuda.BackColor = System.Drawing.Color.Transparent
        Me.btnAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.btnAyuda, a.ag.ihm)
        Me.btnAyuda.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.btnAyuda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAyuda.Location = New System.Drawing.Point(8, 449)
        Me.btnAyuda.Name = a.ag.hho
        Me.btnAyuda.Size = New System.Drawing.Size(113, 18)
        Me.btnAyuda.Symbol = a.ag.jds
        Me.btnAyuda.SymbolSize = 15.0!
        Me.btnAyuda.TabIndex = 36
        Me.btnAyuda.Text = "Ayuda"
        'LabelX2
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, a.ag.ihm)
        Me.LabelX2.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Location = New System.Drawing.Point(8, 8)
        Me.LabelX2.Name = a.ag.hhv
        Me.LabelX2.Size = New System.Drawing.Size(214, 18)
        Me.LabelX2.Symbol = a.ag.ihn
        Me.LabelX2.SymbolSize = 15.0!
        Me.LabelX2.TabIndex = 0
        Me.LabelX2.Tag = a.ag.hen
        Me.LabelX2.Text = "Resumen"
        'Panel2
        Me.Panel2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.Panel2, a.ag.hsn)
        Me.Panel2.Location = New System.Drawing.Point(442, 413)
        Me.Panel2.Name = a.ag.jdx
        Me.Panel2.Size = New System.Drawing.Size(110, 23)
        Me.Panel2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Panel2.Symbol = a.ag.jdy
        Me.Panel2.SymbolSize = 10.0!
        Me.Panel2.TabIndex = 35
        Me.Panel2.Text = a.ag.jdz
        'btnSistemas
        Me.btnSistemas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSistemas.AutoSelectAll = True
        Me.btnSistemas.BackColor = System.Drawing.Color.White
        Me.btnSistemas.Border.Class = a.ag.hdw
        Me.btnSistemas.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.btnSistemas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.btnSistemas.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemas, a.ag.hti)
        Me.btnSistemas.FocusHighlightEnabled = True
        Me.btnSistemas.Font = New System.Drawing.Font(a.ag.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSistemas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSistemas.Location = New System.Drawing.Point(122, 444)
        Me.btnSistemas.MaxLength = 50
        Me.btnSistemas.Name = a.ag.hdv
        Me.btnSistemas.PreventEnterBeep = True
        Me.btnSistemas.Size = New System.Drawing.Size(100, 25)
        Me.btnSistemas.TabIndex = 27
        Me.btnSistemas.Text = "0000"
        Me.btnSistemas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.btnSistemas.WatermarkFont = New System.Drawing.Font(a.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSistemas.WatermarkText = a.ag.ioy
        'btnReimprimir
        Me.btnReimprimir.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnReimprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReimprimir.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.btnReimprimir, a.ag.hsn)
        Me.btnReimprimir.Location = New System.Drawing.Point(326, 413)
        Me.btnReimprimir.Name = a.ag.jea
        Me.btnReimprimir.Size = New System.Drawing.Size(110, 23)
        Me.btnReimprimir.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnReimprimir.Symbol = a.ag.jeb
        Me.btnReimprimir.SymbolSize = 10.0!
        Me.btnReimprimir.TabIndex = 34
        Me.btnReimprimir.Text = a.ag.jec
        'lblBaseDatos
        Me.lblBaseDatos.BackColor = System.Drawing.Color.Transparent
        Me.lblBaseDatos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.lblBaseDatos, a.ag.hsj)
        Me.lblBaseDatos.Font = New System.Drawing.Font(a.ag.hdu, 9.75!)
        Me.lblBaseDatos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseDatos.Location = New System.Drawing.Point(21, 32)
        Me.lblBaseDatos.Name = a.ag.iih
        Me.lblBaseDatos.Size = New System.Drawing.Size(100, 18)
        Me.lblBaseDatos.TabIndex = 0
        Me.lblBaseDatos.Text = a.ag.iii
        'LabelX1
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, a.ag.hsj)
        Me.LabelX1.Font = New System.Drawing.Font(a.ag.hdu, 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(21, 64)
        Me.LabelX1.Name = a.ag.idu
        Me.LabelX1.Size = New System.Drawing.Size(100, 18)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = a.ag.iic
        'txtBaseDatos
        Me.txtBaseDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBaseDatos.AutoSelectAll = True
        Me.txtBaseDatos.BackColor = System.Drawing.Color.White
        Me.txtBaseDatos.Border.Class = a.ag.hdw
        Me.txtBaseDatos.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBaseDatos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBaseDatos.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtBaseDatos, a.ag.hti)
        Me.txtBaseDatos.FocusHighlightEnabled = True
        Me.txtBaseDatos.Font = New System.Drawing.Font(a.ag.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseDatos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtBaseDatos.Location = New System.Drawing.Point(134, 63)
        Me.txtBaseDatos.MaxLength = 100
        Me.txtBaseDatos.Name = a.ag.iia
        Me.txtBaseDatos.PreventEnterBeep = True
        Me.txtBaseDatos.Size = New System.Drawing.Size(294, 25)
        Me.txtBaseDatos.TabIndex = 3
        Me.txtBaseDatos.WatermarkFont = New System.Drawing.Font(a.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseDatos.WatermarkText = a.ag.htw
        'cboBuscarCliente
        Me.cboBuscarCliente.Activo = True
        Me.cboBuscarCliente.AutoSelectAll = True
        Me.cboBuscarCliente.BackColor = System.Drawing.Color.White
        Me.cboBuscarCliente.Border.Class = a.ag.hdw
        Me.cboBuscarCliente.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cboBuscarCliente.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.cboBuscarCliente.ButtonCustom.Visible = True
        Me.cboBuscarCliente.CanBeEmpty = False
        Me.cboBuscarCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboBuscarCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.cboBuscarCliente, a.ag.hti)
        Me.cboBuscarCliente.FocusHighlightEnabled = True
        Me.cboBuscarCliente.Font = New System.Drawing.Font(a.ag.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBuscarCliente.ForeColor = System.Drawing.Color.Black
        Me.cboBuscarCliente.HelpId = a.ag.ihd
        Me.cboBuscarCliente.Location = New System.Drawing.Point(134, 32)
        Me.cboBuscarCliente.MaxLength = 10
        Me.cboBuscarCliente.Name = a.ag.ihi
        Me.cboBuscarCliente.PreventEnterBeep = True
        Me.cboBuscarCliente.RegistroSeleccionado = Nothing
        Me.cboBuscarCliente.Size = New System.Drawing.Size(120, 25)
        Me.cboBuscarCliente.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.cboBuscarCliente.SuperToolTipControl = Nothing
        Me.cboBuscarCliente.SuperToolTipField = a.ag.hen
        Me.cboBuscarCliente.SuperToolTipHeader = a.ag.ihj
        Me.cboBuscarCliente.TabIndex = 1
        Me.cboBuscarCliente.WatermarkFont = New System.Drawing.Font(a.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBuscarCliente.WatermarkText = a.ag.htv
        'AdvTree1
        Me.AdvTree1.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.AdvTree1.AllowExternalDrop = False
        Me.AdvTree1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AdvTree1.BackColor = System.Drawing.Color.White
        Me.AdvTree1.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.AdvTree1.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.AdvTree1.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.Tile
        Me.AdvTree1.BackgroundStyle.Class = a.ag.hgn
        Me.AdvTree1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdvTree1.Columns.Add(Me.ColumnHeader1)
        Me.AdvTree1.Columns.Add(Me.ColumnHeader2)
        Me.AdvTree1.Columns.Add(Me.ColumnHeader4)
        Me.AdvTree1.Columns.Add(Me.ColumnHeader5)
        Me.AdvTree1.DoubleClickTogglesNode = False
        Me.AdvTree1.DragDropEnabled = False
        Me.AdvTree1.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.AdvTree1, a.ag.imk)
        Me.AdvTree1.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.AdvTree1.ForeColor = System.Drawing.Color.Black
        Me.AdvTree1.GridColumnLineResizeEnabled = True
        Me.AdvTree1.GridColumnLines = False
        Me.AdvTree1.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.AdvTree1.LicenseKey = a.ag.hgp
        Me.AdvTree1.Location = New System.Drawing.Point(26, 129)
        Me.AdvTree1.Name = a.ag.iml
        Me.AdvTree1.NodesConnector = Me.NodeConnector1
        Me.AdvTree1.NodeStyle = Me.ElementStyle1
        Me.AdvTree1.PathSeparator = a.ag.hgr
        Me.AdvTree1.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.AdvTree1.Size = New System.Drawing.Size(526, 278)
        Me.AdvTree1.Styles.Add(Me.ElementStyle1)
        Me.AdvTree1.TabIndex = 33
        'ColumnHeader1
        Me.ColumnHeader1.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ColumnHeader1, Nothing)
        Me.ColumnHeader1.Name = a.ag.jed
        Me.ColumnHeader1.Text = a.ag.jee
        Me.ColumnHeader1.Width.Absolute = 120
        'ColumnHeader2
        Me.ColumnHeader2.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ColumnHeader2, Nothing)
        Me.ColumnHeader2.Name = a.ag.jef
        Me.ColumnHeader2.Text = a.ag.ikq
        Me.ColumnHeader2.Width.Absolute = 50
        'ColumnHeader4
        Me.ColumnHeader4.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ColumnHeader4, Nothing)
        Me.ColumnHeader4.Name = a.ag.jeg
        Me.ColumnHeader4.StretchToFill = True
        Me.ColumnHeader4.Text = a.ag.hte
        Me.ColumnHeader4.Width.Absolute = 120
        'ColumnHeader5
        Me.ColumnHeader5.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ColumnHeader5, Nothing)
        Me.ColumnHeader5.Name = a.ag.jeh
        Me.ColumnHeader5.Text = a.ag.isc
        Me.ColumnHeader5.Width.Absolute = 100
        'NodeConnector1
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector1, Nothing)
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        Me.NodeConnector1.LineWidth = 0
        'ElementStyle1
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = a.ag.hgs
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        'LabelX4
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, a.ag.hsj)
        Me.LabelX4.Location = New System.Drawing.Point(21, 97)
        Me.LabelX4.Name = a.ag.jei
        Me.LabelX4.Size = New System.Drawing.Size(100, 20)
        Me.LabelX4.TabIndex = 30
        Me.LabelX4.Text = "Fecha inicio:"
        'txtFechaFin
        Me.txtFechaFin.AutoAdvance = True
        Me.txtFechaFin.BackgroundStyle.Class = a.ag.hdr
        Me.txtFechaFin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFechaFin.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.txtFechaFin.ButtonDropDown.Visible = True
        Me.txtFechaFin.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtFechaFin, a.ag.htc)
        Me.txtFechaFin.FocusHighlightEnabled = True
        Me.txtFechaFin.IsPopupCalendarOpen = False
        Me.txtFechaFin.Location = New System.Drawing.Point(234, 94)
        Me.txtFechaFin.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFechaFin.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.txtFechaFin.MonthCalendar.ClearButtonVisible = True
        Me.txtFechaFin.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.txtFechaFin.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.txtFechaFin.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.txtFechaFin.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.txtFechaFin.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.txtFechaFin.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.txtFechaFin.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFechaFin.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.txtFechaFin.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.txtFechaFin.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.txtFechaFin.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.txtFechaFin.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFechaFin.MonthCalendar.TodayButtonVisible = True
        Me.txtFechaFin.Name = a.ag.jek
        Me.txtFechaFin.Size = New System.Drawing.Size(94, 25)
        Me.txtFechaFin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.txtFechaFin.TabIndex = 32
        Me.txtFechaFin.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.txtFechaFin.WatermarkText = a.ag.hte
        'txtFechaInicio
        Me.txtFechaInicio.AutoAdvance = True
        Me.txtFechaInicio.BackgroundStyle.Class = a.ag.hdr
        Me.txtFechaInicio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFechaInicio.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.txtFechaInicio.ButtonDropDown.Visible = True
        Me.txtFechaInicio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtFechaInicio, a.ag.htc)
        Me.txtFechaInicio.FocusHighlightEnabled = True
        Me.txtFechaInicio.IsPopupCalendarOpen = False
        Me.txtFechaInicio.Location = New System.Drawing.Point(134, 94)
        Me.txtFechaInicio.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFechaInicio.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.txtFechaInicio.MonthCalendar.ClearButtonVisible = True
        Me.txtFechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.txtFechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.txtFechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.txtFechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.txtFechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.txtFechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.txtFechaInicio.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFechaInicio.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.txtFechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.txtFechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.txtFechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.txtFechaInicio.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFechaInicio.MonthCalendar.TodayButtonVisible = True
        Me.txtFechaInicio.Name = a.ag.jel
        Me.txtFechaInicio.Size = New System.Drawing.Size(94, 25)
        Me.txtFechaInicio.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.txtFechaInicio.TabIndex = 31
        Me.txtFechaInicio.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.txtFechaInicio.WatermarkText = a.ag.hte
        'ExpandablePanel1
        Me.ExpandablePanel1.AutoScroll = True
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.PanelEx1)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ctrEstiloProvider.SetEstilo(Me.ExpandablePanel1, a.ag.jem)
        Me.ExpandablePanel1.Font = New System.Drawing.Font(a.ag.hgl, 10.5!)
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(11, 11)
        Me.ExpandablePanel1.Name = a.ag.jen
        Me.ExpandablePanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.ExpandablePanel1.Size = New System.Drawing.Size(260, 481)
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Right
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabIndex = 0
        Me.ExpandablePanel1.TitleHeight = 32
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ExpandablePanel1.TitleStyle.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.BorderSide = DevComponents.DotNetBar.eBorderSide.Right
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "Resultados"
        'PanelEx1
        Me.PanelEx1.AutoScroll = True
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btnAgregarConcepto)
        Me.PanelEx1.Controls.Add(Me.btnEditarPersona)
        Me.PanelEx1.Controls.Add(Me.btnEliminarConcepto)
        Me.PanelEx1.Controls.Add(Me.tbtAgregar)
        Me.PanelEx1.Controls.Add(Me.LabelItem1)
        Me.PanelEx1.Controls.Add(Me.LabelItem2)
        Me.PanelEx1.Controls.Add(Me.btneliminar)
        Me.PanelEx1.Controls.Add(Me.LabelItem3)
        Me.PanelEx1.Controls.Add(Me.btnFiltros)
        Me.PanelEx1.Controls.Add(Me.btnCuentasXNombre)
        Me.PanelEx1.Controls.Add(Me.LabelItem4)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.PanelEx1, Nothing)
        Me.PanelEx1.Font = New System.Drawing.Font(a.ag.hdu, 9.75!)
        Me.PanelEx1.Location = New System.Drawing.Point(1, 33)
        Me.PanelEx1.Name = a.ag.jep
        Me.PanelEx1.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelEx1.Size = New System.Drawing.Size(258, 447)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Alpha = CType(0, Byte)
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.PanelEx1.Style.BackColor2.Alpha = CType(0, Byte)
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 47
        'btnAgregarConcepto
        Me.btnAgregarConcepto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAgregarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.btnAgregarConcepto.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnAgregarConcepto.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.btnAgregarConcepto, a.ag.jeq)
        Me.btnAgregarConcepto.ImageTextSpacing = 10
        Me.btnAgregarConcepto.Location = New System.Drawing.Point(5, 176)
        Me.btnAgregarConcepto.Name = a.ag.jer
        Me.btnAgregarConcepto.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F5)
        Me.btnAgregarConcepto.Size = New System.Drawing.Size(248, 40)
        Me.btnAgregarConcepto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnAgregarConcepto.Symbol = a.ag.jbh
        Me.btnAgregarConcepto.SymbolSize = 14.0!
        Me.btnAgregarConcepto.TabIndex = 5
        Me.btnAgregarConcepto.Text = a.ag.jes
        Me.btnAgregarConcepto.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'btnEditarPersona
        Me.btnEditarPersona.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnEditarPersona.AutoExpandOnClick = True
        Me.btnEditarPersona.BackColor = System.Drawing.Color.Transparent
        Me.btnEditarPersona.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnEditarPersona.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.btnEditarPersona, a.ag.jeq)
        Me.btnEditarPersona.ImageTextSpacing = 10
        Me.btnEditarPersona.Location = New System.Drawing.Point(5, 136)
        Me.btnEditarPersona.Name = a.ag.jet
        Me.btnEditarPersona.PopupSide = DevComponents.DotNetBar.ePopupSide.Right
        Me.btnEditarPersona.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.btnEditarPersona.Size = New System.Drawing.Size(248, 40)
        Me.btnEditarPersona.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnEditarPersona.SubItemsExpandWidth = 20
        Me.btnEditarPersona.Symbol = a.ag.jbh
        Me.btnEditarPersona.SymbolSize = 14.0!
        Me.btnEditarPersona.TabIndex = 19
        Me.btnEditarPersona.Text = a.ag.jeu
        Me.btnEditarPersona.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'btnEliminarConcepto
        Me.btnEliminarConcepto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnEliminarConcepto.AutoExpandOnClick = True
        Me.btnEliminarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.btnEliminarConcepto.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnEliminarConcepto.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.btnEliminarConcepto, a.ag.jeq)
        Me.btnEliminarConcepto.ImageTextSpacing = 10
        Me.btnEliminarConcepto.Location = New System.Drawing.Point(5, 96)
        Me.btnEliminarConcepto.Name = a.ag.jev
        Me.btnEliminarConcepto.PopupSide = DevComponents.DotNetBar.ePopupSide.Right
        Me.btnEliminarConcepto.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.btnEliminarConcepto.Size = New System.Drawing.Size(248, 40)
        Me.btnEliminarConcepto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnEliminarConcepto.SubItemsExpandWidth = 20
        Me.btnEliminarConcepto.Symbol = a.ag.jbh
        Me.btnEliminarConcepto.SymbolSize = 14.0!
        Me.btnEliminarConcepto.TabIndex = 4
        Me.btnEliminarConcepto.Text = a.ag.jew
        Me.btnEliminarConcepto.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'tbtAgregar
        Me.tbtAgregar.BackColor = System.Drawing.Color.DimGray
        Me.tbtAgregar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tbtAgregar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.tbtAgregar, a.ag.jex)
        Me.tbtAgregar.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.tbtAgregar.Location = New System.Drawing.Point(5, 95)
        Me.tbtAgregar.Name = a.ag.jey
        Me.tbtAgregar.Size = New System.Drawing.Size(248, 1)
        Me.tbtAgregar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.tbtAgregar.TabIndex = 18
        Me.tbtAgregar.TextAlignment = System.Drawing.StringAlignment.Center
        'LabelItem1
        Me.LabelItem1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelItem1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.LabelItem1, a.ag.jez)
        Me.LabelItem1.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.LabelItem1.Location = New System.Drawing.Point(5, 93)
        Me.LabelItem1.Name = a.ag.ids
        Me.LabelItem1.Size = New System.Drawing.Size(248, 2)
        Me.LabelItem1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelItem1.TabIndex = 17
        Me.LabelItem1.TextAlignment = System.Drawing.StringAlignment.Center
        'LabelItem2
        Me.LabelItem2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelItem2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.LabelItem2, a.ag.jez)
        Me.LabelItem2.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.LabelItem2.Location = New System.Drawing.Point(5, 91)
        Me.LabelItem2.Name = a.ag.hij
        Me.LabelItem2.Size = New System.Drawing.Size(248, 2)
        Me.LabelItem2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelItem2.TabIndex = 13
        Me.LabelItem2.TextAlignment = System.Drawing.StringAlignment.Center
        'btneliminar
        Me.btneliminar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btneliminar.BackColor = System.Drawing.Color.Transparent
        Me.btneliminar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btneliminar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.btneliminar, a.ag.jeq)
        Me.btneliminar.ImageTextSpacing = 10
        Me.btneliminar.Location = New System.Drawing.Point(5, 51)
        Me.btneliminar.Name = a.ag.jfa
        Me.btneliminar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.btneliminar.Size = New System.Drawing.Size(248, 40)
        Me.btneliminar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btneliminar.Symbol = a.ag.iyr
        Me.btneliminar.SymbolSize = 14.0!
        Me.btneliminar.TabIndex = 3
        Me.btneliminar.Text = a.ag.jfb
        Me.btneliminar.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'LabelItem3
        Me.LabelItem3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelItem3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.LabelItem3, a.ag.jez)
        Me.LabelItem3.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.LabelItem3.Location = New System.Drawing.Point(5, 49)
        Me.LabelItem3.Name = a.ag.hxc
        Me.LabelItem3.Size = New System.Drawing.Size(248, 2)
        Me.LabelItem3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelItem3.TabIndex = 11
        Me.LabelItem3.TextAlignment = System.Drawing.StringAlignment.Center
        'btnFiltros
        Me.btnFiltros.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnFiltros.BackColor = System.Drawing.Color.Transparent
        Me.btnFiltros.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.btnFiltros, a.ag.jeq)
        Me.btnFiltros.ImageTextSpacing = 10
        Me.btnFiltros.Location = New System.Drawing.Point(5, 9)
        Me.btnFiltros.Name = a.ag.jfc
        Me.btnFiltros.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.btnFiltros.Size = New System.Drawing.Size(248, 40)
        Me.btnFiltros.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnFiltros.Symbol = a.ag.ivq
        Me.btnFiltros.SymbolSize = 14.0!
        Me.btnFiltros.TabIndex = 2
        Me.btnFiltros.Text = a.ag.jfd
        Me.btnFiltros.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        'btnCuentasXNombre
        Me.btnCuentasXNombre.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.btnCuentasXNombre.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.btnCuentasXNombre, a.ag.jez)
        Me.btnCuentasXNombre.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.btnCuentasXNombre.Location = New System.Drawing.Point(5, 7)
        Me.btnCuentasXNombre.Name = a.ag.hic
        Me.btnCuentasXNombre.Size = New System.Drawing.Size(248, 2)
        Me.btnCuentasXNombre.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCuentasXNombre.TabIndex = 7
        Me.btnCuentasXNombre.TextAlignment = System.Drawing.StringAlignment.Center
        'LabelItem4
        Me.LabelItem4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelItem4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.LabelItem4, a.ag.jez)
        Me.LabelItem4.Font = New System.Drawing.Font(a.ag.hgl, 9.75!)
        Me.LabelItem4.Location = New System.Drawing.Point(5, 5)
        Me.LabelItem4.Name = a.ag.hvk
        Me.LabelItem4.Size = New System.Drawing.Size(248, 2)
        Me.LabelItem4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelItem4.TabIndex = 1
        Me.LabelItem4.TextAlignment = System.Drawing.StringAlignment.Center
        'BackgroundWorker1
        Me.ctrEstiloProvider.SetEstilo(Me.BackgroundWorker1, Nothing)
        Me.BackgroundWorker1.UsarMismoProceso = True
        'Transacciones
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(862, 621)
        Me.Controls.Add(Me.Panel1)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.HelpId = a.ag.hen
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = a.ag.jfe
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ShadowPanel1.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        CType(Me.AdvTree1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFechaFin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFechaInicio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
