Namespace Formularios.Bancos.Configuración
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Movimientos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Movimientos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrReporte = New DevComponents.Editors.IntegerInput()
        Me.ctrCódigo = New DevComponents.DotNetBar.LabelX()
        Me.ctrListado = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ctrColCódigo = New System.Windows.Forms.ColumnHeader()
        Me.ctrColNombre = New System.Windows.Forms.ColumnHeader()
        Me.ctrColAbreviatura = New System.Windows.Forms.ColumnHeader()
        Me.ctrColTipo = New System.Windows.Forms.ColumnHeader()
        Me.ctrColFolio = New System.Windows.Forms.ColumnHeader()
        Me.ctrColReporte = New System.Windows.Forms.ColumnHeader()
        Me.ctrActualizar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrFolio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrAbreviatura = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTipo = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrReporte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolbar, ag.hrp)
        Me.ctrToolBar.Size = New System.Drawing.Size(784, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemseradortítuloizquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemdescription, ag.hrq)
        Me.ctrToolItemDescription.Text = ag.imc
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemsave, ag.hrs)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemclose, ag.hrs)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemnew, ag.hrs)
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemedit, ag.hrs)
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemdelete, ag.hrs)
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemsearch, ag.hrs)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemprint, ag.hrs)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtoolitemseradortítuloderecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrstatusbar, ag.hrt)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 461)
        Me.ctrStatusBar.Size = New System.Drawing.Size(784, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrstatusbarmessage, ag.hru)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrstatusbarcaracteresdisponibles, ag.hru)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrstatusbarprogreso, ag.hrv)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrstatusbarregistro, ag.hru)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrinformationbar, ag.hrw)
        Me.ctrInformationBar.Size = New System.Drawing.Size(784, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrpanelworkarea, ag.hrx)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(784, 322)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctraviso, Nothing)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrsupertooltip, ag.hry)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrinformationitemtítulo, ag.hrz)
        Me.ctrInformationItemTítulo.Symbol = ag.imd
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = ag.ime
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrinformationitemdescripción, ag.hrq)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources._32f
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrbuttonsBar, ag.hsc)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 418)
        Me.ctrButtonsBar.Name = ag.hsd
        Me.ctrButtonsBar.Size = New System.Drawing.Size(784, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.None
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrcancelar, ag.hse)
        Me.ctrCancelar.Location = New System.Drawing.Point(687, 11)
        Me.ctrCancelar.Name = ag.hsf
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = ag.hek
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = ag.hsg
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrguardar, ag.hse)
        Me.ctrGuardar.Location = New System.Drawing.Point(586, 11)
        Me.ctrGuardar.Name = ag.iha
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrGuardar.Symbol = ag.ihb
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = ag.ihc
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrReporte)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Controls.Add(Me.ctrActualizar)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFolio)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAbreviatura)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTipo)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Simulacion
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrshadowpanel, ag.hsm)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = ag.him
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(774, 312)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrReporte
        '
        Me.ctrReporte.BackgroundStyle.Class = ag.hdr
        Me.ctrReporte.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrReporte.ButtonCustom.Enabled = False
        Me.ctrReporte.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrReporte.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrReporte.DisplayFormat = ag.imf
        Me.ctrEstiloProvider.SetEstilo(Me.ctrreporte, ag.idx)
        Me.ctrReporte.FocusHighlightEnabled = True
        Me.ctrReporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrReporte.Location = New System.Drawing.Point(648, 20)
        Me.ctrReporte.MaxValue = 999
        Me.ctrReporte.MinValue = 0
        Me.ctrReporte.Name = ag.img
        Me.ctrReporte.Size = New System.Drawing.Size(74, 25)
        Me.ctrReporte.TabIndex = 13
        Me.ctrReporte.WatermarkFont = New System.Drawing.Font(ag.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrReporte.WatermarkText = ag.imh
        '
        'ctrCódigo
        '
        Me.ctrCódigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrcódigo, ag.hsj)
        Me.ctrCódigo.Location = New System.Drawing.Point(32, 24)
        Me.ctrCódigo.Name = ag.ihi
        Me.ctrCódigo.Size = New System.Drawing.Size(25, 17)
        Me.ctrCódigo.TabIndex = 8
        Me.ctrCódigo.Text = ag.imi
        '
        'ctrListado
        '
        Me.ctrListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListado.BackColor = System.Drawing.Color.White
        Me.ctrListado.Border.Class = ag.imj
        Me.ctrListado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ctrColCódigo, Me.ctrColNombre, Me.ctrColAbreviatura, Me.ctrColTipo, Me.ctrColFolio, Me.ctrColReporte})
        Me.ctrListado.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrlistado, ag.imk)
        Me.ctrListado.FullRowSelect = True
        Me.ctrListado.GridLines = True
        Me.ctrListado.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ctrListado.HideSelection = False
        Me.ctrListado.Location = New System.Drawing.Point(24, 53)
        Me.ctrListado.MultiSelect = False
        Me.ctrListado.Name = ag.iml
        Me.ctrListado.Size = New System.Drawing.Size(726, 237)
        Me.ctrListado.TabIndex = 15
        Me.ctrListado.UseCompatibleStateImageBehavior = False
        Me.ctrListado.View = System.Windows.Forms.View.Details
        '
        'ctrColCódigo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrcolcódigo, Nothing)
        Me.ctrColCódigo.Text = ag.imm
        Me.ctrColCódigo.Width = 41
        '
        'ctrColNombre
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrcolnombre, Nothing)
        Me.ctrColNombre.Text = ag.htw
        Me.ctrColNombre.Width = 177
        '
        'ctrColAbreviatura
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrcolabreviatura, Nothing)
        Me.ctrColAbreviatura.Text = ag.imn
        Me.ctrColAbreviatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColAbreviatura.Width = 52
        '
        'ctrColTipo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrcoltipo, Nothing)
        Me.ctrColTipo.Text = ag.ikq
        Me.ctrColTipo.Width = 253
        '
        'ctrColFolio
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrcolfolio, Nothing)
        Me.ctrColFolio.Text = ag.ieb
        Me.ctrColFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColFolio.Width = 101
        '
        'ctrColReporte
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrcolreporte, Nothing)
        Me.ctrColReporte.Text = ag.ily
        Me.ctrColReporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColReporte.Width = 80
        '
        'ctrActualizar
        '
        Me.ctrActualizar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrActualizar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctractualizar, ag.hse)
        Me.ctrActualizar.Location = New System.Drawing.Point(728, 21)
        Me.ctrActualizar.Name = ag.hgh
        Me.ctrActualizar.Size = New System.Drawing.Size(22, 22)
        Me.ctrActualizar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrActualizar.Symbol = ag.hhc
        Me.ctrActualizar.SymbolSize = 10.0!
        Me.ctrActualizar.TabIndex = 14
        Me.ctrActualizar.Visible = False
        '
        'ctrNombre
        '
        Me.ctrNombre.Border.Class = ag.hdw
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrnombre, ag.hti)
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font(ag.hdu, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.Location = New System.Drawing.Point(67, 21)
        Me.ctrNombre.MaxLength = 25
        Me.ctrNombre.Name = ag.iia
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.Size = New System.Drawing.Size(171, 22)
        Me.ctrNombre.TabIndex = 9
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font(ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = ag.imo
        '
        'ctrFolio
        '
        Me.ctrFolio.Border.Class = ag.hdw
        Me.ctrFolio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFolio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrfolio, ag.hti)
        Me.ctrFolio.FocusHighlightEnabled = True
        Me.ctrFolio.Font = New System.Drawing.Font(ag.hdu, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolio.Location = New System.Drawing.Point(548, 21)
        Me.ctrFolio.MaxLength = 10
        Me.ctrFolio.Name = ag.hdy
        Me.ctrFolio.PreventEnterBeep = True
        Me.ctrFolio.Size = New System.Drawing.Size(94, 22)
        Me.ctrFolio.TabIndex = 12
        Me.ctrFolio.Visible = False
        Me.ctrFolio.WatermarkFont = New System.Drawing.Font(ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolio.WatermarkText = ag.imp
        '
        'ctrAbreviatura
        '
        Me.ctrAbreviatura.Border.Class = ag.hdw
        Me.ctrAbreviatura.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAbreviatura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrAbreviatura.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrabreviatura, ag.hti)
        Me.ctrAbreviatura.FocusHighlightEnabled = True
        Me.ctrAbreviatura.Font = New System.Drawing.Font(ag.hdu, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAbreviatura.Location = New System.Drawing.Point(244, 21)
        Me.ctrAbreviatura.MaxLength = 2
        Me.ctrAbreviatura.Name = ag.imq
        Me.ctrAbreviatura.PreventEnterBeep = True
        Me.ctrAbreviatura.Size = New System.Drawing.Size(46, 22)
        Me.ctrAbreviatura.TabIndex = 10
        Me.ctrAbreviatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrAbreviatura.WatermarkFont = New System.Drawing.Font(ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAbreviatura.WatermarkText = ag.imr
        '
        'ctrTipo
        '
        Me.ctrTipo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipo.DisplayMember = ag.hlh
        Me.ctrTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrtipo, ag.hvq)
        Me.ctrTipo.FormattingEnabled = True
        Me.ctrTipo.ItemHeight = 20
        Me.ctrTipo.Location = New System.Drawing.Point(296, 21)
        Me.ctrTipo.Name = ag.hdz
        Me.ctrTipo.Size = New System.Drawing.Size(246, 26)
        Me.ctrTipo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrTipo.TabIndex = 11
        Me.ctrTipo.Visible = False
        Me.ctrTipo.WatermarkFont = New System.Drawing.Font(ag.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTipo.WatermarkText = ag.ims
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrbackgroundworker, Nothing)
        '
        'Movimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(784, 486)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ag.hen
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = ag.hwe
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctraviso, 0)
        Me.Controls.SetChildIndex(Me.ctrinformationbar, 0)
        Me.Controls.SetChildIndex(Me.ctrtoolbar, 0)
        Me.Controls.SetChildIndex(Me.ctrstatusbar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrpanelworkarea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        CType(Me.ctrReporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrReporte As DevComponents.Editors.IntegerInput
    Friend WithEvents ctrCódigo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrListado As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ctrColCódigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColAbreviatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColFolio As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColReporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrActualizar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrFolio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrAbreviatura As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As ZenriTor.Core.Forms.Controles.SpecialComboBoxX

End Class
End Namespace
