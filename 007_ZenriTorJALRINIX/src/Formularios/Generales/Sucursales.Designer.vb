Namespace Formularios.Generales
Partial Class Sucursales
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sucursales))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnNo = New DevComponents.DotNetBar.ButtonX()
        Me.btnSi = New DevComponents.DotNetBar.ButtonX()
        Me.gbTipo = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrColonia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.txtCiudad = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.txtCalle = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCalle = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblCalle = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNúmero = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.ctrContacto = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrNúmero1 = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.txtDescripcion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCódigoPostal = New ZenriTor.Core.Forms.Controles.CódigoPostalControl()
        Me.txtPais = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEstado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.BackgroundWorker1 = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.gbTipo.SuspendLayout()
        CType(Me.ctrCódigoPostal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, My.Resources.Idioma.hrp)
        Me.ctrToolBar.Size = New System.Drawing.Size(694, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, My.Resources.Idioma.hrq)
        Me.ctrToolItemDescription.Text = My.Resources.Idioma.jya
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, My.Resources.Idioma.hrs)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, My.Resources.Idioma.hrs)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, My.Resources.Idioma.hrs)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, My.Resources.Idioma.hrs)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, My.Resources.Idioma.hrs)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, My.Resources.Idioma.hrs)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, My.Resources.Idioma.hrs)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, My.Resources.Idioma.hrt)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 537)
        Me.ctrStatusBar.Size = New System.Drawing.Size(694, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, My.Resources.Idioma.hru)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, My.Resources.Idioma.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, My.Resources.Idioma.hrv)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, My.Resources.Idioma.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, My.Resources.Idioma.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, My.Resources.Idioma.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, My.Resources.Idioma.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, My.Resources.Idioma.hru)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, My.Resources.Idioma.hru)
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, My.Resources.Idioma.hrw)
        Me.ctrInformationBar.Size = New System.Drawing.Size(694, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.gbTipo)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, My.Resources.Idioma.hrx)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(694, 398)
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
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, My.Resources.Idioma.hry)
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, My.Resources.Idioma.hrz)
        Me.ctrInformationItemTítulo.Symbol = My.Resources.Idioma.jyb
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.Idioma.jyc
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, My.Resources.Idioma.hrq)
        Me.ctrInformationItemDescripción.Image = My.Resources.Iconos.i16_Information
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btnNo)
        Me.PanelEx1.Controls.Add(Me.btnSi)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.PanelEx1, My.Resources.Idioma.hsc)
        Me.PanelEx1.Location = New System.Drawing.Point(0, 494)
        Me.PanelEx1.Name = My.Resources.Idioma.hsd
        Me.PanelEx1.Size = New System.Drawing.Size(694, 43)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 1
        '
        'btnNo
        '
        Me.btnNo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNo.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnNo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.btnNo, My.Resources.Idioma.hse)
        Me.btnNo.Location = New System.Drawing.Point(597, 11)
        Me.btnNo.Name = My.Resources.Idioma.hsf
        Me.btnNo.Size = New System.Drawing.Size(85, 23)
        Me.btnNo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnNo.Symbol = My.Resources.Idioma.hek
        Me.btnNo.SymbolSize = 10.0!
        Me.btnNo.TabIndex = 2
        Me.btnNo.Text = My.Resources.Idioma.hsg
        '
        'btnSi
        '
        Me.btnSi.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSi.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnSi.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.btnSi, My.Resources.Idioma.hse)
        Me.btnSi.Location = New System.Drawing.Point(496, 11)
        Me.btnSi.Name = My.Resources.Idioma.iha
        Me.btnSi.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.btnSi.Size = New System.Drawing.Size(95, 23)
        Me.btnSi.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSi.Symbol = My.Resources.Idioma.ihb
        Me.btnSi.SymbolSize = 10.0!
        Me.btnSi.TabIndex = 1
        Me.btnSi.Text = My.Resources.Idioma.ihc
        '
        'gbTipo
        '
        Me.gbTipo.Controls.Add(Me.TextBoxX1)
        Me.gbTipo.Controls.Add(Me.LabelX7)
        Me.gbTipo.Controls.Add(Me.LabelX8)
        Me.gbTipo.Controls.Add(Me.txtCiudad)
        Me.gbTipo.Controls.Add(Me.txtPais)
        Me.gbTipo.Controls.Add(Me.LabelX16)
        Me.gbTipo.Controls.Add(Me.txtCalle)
        Me.gbTipo.Controls.Add(Me.lblCalle)
        Me.gbTipo.Controls.Add(Me.ctrCalle)
        Me.gbTipo.Controls.Add(Me.LabelX5)
        Me.gbTipo.Controls.Add(Me.LabelX6)
        Me.gbTipo.Controls.Add(Me.ctrNúmero1)
        Me.gbTipo.Controls.Add(Me.txtDescripcion)
        Me.gbTipo.Controls.Add(Me.ctrNúmero)
        Me.gbTipo.Controls.Add(Me.LabelX18)
        Me.gbTipo.Controls.Add(Me.LabelX3)
        Me.gbTipo.Controls.Add(Me.LabelX10)
        Me.gbTipo.Controls.Add(Me.LabelX11)
        Me.gbTipo.Controls.Add(Me.ctrContacto)
        Me.gbTipo.Controls.Add(Me.LabelX4)
        Me.gbTipo.Controls.Add(Me.LabelX15)
        Me.gbTipo.Controls.Add(Me.ctrCódigoPostal)
        Me.gbTipo.Controls.Add(Me.txtEstado)
        Me.gbTipo.Controls.Add(Me.ctrColonia)
        Me.gbTipo.Controls.Add(Me.TextBoxX2)
        Me.gbTipo.Controls.Add(Me.LabelX1)
        Me.gbTipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbTipo.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.BorderGlowShadow
        Me.gbTipo.EfectoBorderColor = System.Drawing.Color.Silver
        Me.gbTipo.EfectoCentralColor = System.Drawing.Color.White
        Me.gbTipo.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.gbTipo, My.Resources.Idioma.hsm)
        Me.gbTipo.Location = New System.Drawing.Point(5, 5)
        Me.gbTipo.Name = My.Resources.Idioma.him
        Me.gbTipo.Padding = New System.Windows.Forms.Padding(10)
        Me.gbTipo.Size = New System.Drawing.Size(684, 388)
        Me.gbTipo.TabIndex = 1
        '
        'TextBoxX1
        '
        Me.TextBoxX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxX1.AutoSelectAll = True
        Me.TextBoxX1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxX1.Border.Class = My.Resources.Idioma.hdw
        Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.TextBoxX1.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.TextBoxX1.ButtonCustom.Visible = True
        Me.TextBoxX1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX1, My.Resources.Idioma.hti)
        Me.TextBoxX1.FocusHighlightEnabled = True
        Me.TextBoxX1.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX1.Location = New System.Drawing.Point(182, 327)
        Me.TextBoxX1.MaxLength = 10
        Me.TextBoxX1.Name = My.Resources.Idioma.jde
        Me.TextBoxX1.PreventEnterBeep = True
        Me.TextBoxX1.Size = New System.Drawing.Size(120, 25)
        Me.TextBoxX1.TabIndex = 34
        Me.TextBoxX1.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX1.WatermarkText = My.Resources.Idioma.htv
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, My.Resources.Idioma.ihm)
        Me.LabelX7.Font = New System.Drawing.Font(My.Resources.Idioma.hgl, 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(22, 308)
        Me.LabelX7.Name = My.Resources.Idioma.hij
        Me.LabelX7.Size = New System.Drawing.Size(307, 18)
        Me.LabelX7.Symbol = My.Resources.Idioma.jyd
        Me.LabelX7.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.LabelX7.SymbolSize = 15.0!
        Me.LabelX7.TabIndex = 33
        Me.LabelX7.Tag = My.Resources.Idioma.hen
        Me.LabelX7.Text = My.Resources.Idioma.jye
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, My.Resources.Idioma.hsj)
        Me.LabelX8.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!)
        Me.LabelX8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX8.Location = New System.Drawing.Point(40, 332)
        Me.LabelX8.Name = My.Resources.Idioma.hic
        Me.LabelX8.Size = New System.Drawing.Size(130, 18)
        Me.LabelX8.TabIndex = 31
        Me.LabelX8.Text = My.Resources.Idioma.jyf
        '
        'txtCiudad
        '
        Me.txtCiudad.Activo = True
        Me.txtCiudad.AutoSelectAll = True
        Me.txtCiudad.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtCiudad.Border.Class = My.Resources.Idioma.hdw
        Me.txtCiudad.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.txtCiudad.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.txtCiudad.ButtonCustom.Visible = True
        Me.txtCiudad.CanBeEmpty = False
        Me.txtCiudad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCiudad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtCiudad, My.Resources.Idioma.hti)
        Me.txtCiudad.FocusHighlightEnabled = True
        Me.txtCiudad.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCiudad.ForeColor = System.Drawing.Color.Black
        Me.txtCiudad.HelpId = My.Resources.Idioma.ihd
        Me.txtCiudad.Location = New System.Drawing.Point(182, 45)
        Me.txtCiudad.MaxLength = 10
        Me.txtCiudad.Name = My.Resources.Idioma.ihi
        Me.txtCiudad.PreventEnterBeep = True
        Me.txtCiudad.RegistroSeleccionado = Nothing
        Me.txtCiudad.Size = New System.Drawing.Size(120, 25)
        Me.txtCiudad.StartShortCut = Global.System.Windows.Forms.Shortcut.None
        Me.txtCiudad.SuperToolTipControl = Nothing
        Me.txtCiudad.SuperToolTipField = My.Resources.Idioma.hen
        Me.txtCiudad.SuperToolTipHeader = My.Resources.Idioma.ihj
        Me.txtCiudad.TabIndex = 1
        Me.txtCiudad.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCiudad.WatermarkText = My.Resources.Idioma.htv
        '
        'txtPais
        '
        Me.txtPais.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPais.AutoSelectAll = True
        Me.txtPais.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtPais.Border.Class = My.Resources.Idioma.hdw
        Me.txtPais.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPais.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPais.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtPais, My.Resources.Idioma.hti)
        Me.txtPais.FocusHighlightEnabled = True
        Me.txtPais.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPais.Location = New System.Drawing.Point(460, 224)
        Me.txtPais.MaxLength = 50
        Me.txtPais.Name = My.Resources.Idioma.ihk
        Me.txtPais.PreventEnterBeep = True
        Me.txtPais.Size = New System.Drawing.Size(202, 25)
        Me.txtPais.TabIndex = 17
        Me.txtPais.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPais.WatermarkText = My.Resources.Idioma.ihl
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX16, My.Resources.Idioma.ihm)
        Me.LabelX16.Font = New System.Drawing.Font(My.Resources.Idioma.hgl, 9.75!)
        Me.LabelX16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX16.Location = New System.Drawing.Point(22, 21)
        Me.LabelX16.Name = My.Resources.Idioma.hhv
        Me.LabelX16.Size = New System.Drawing.Size(163, 18)
        Me.LabelX16.Symbol = My.Resources.Idioma.ihn
        Me.LabelX16.SymbolSize = 15.0!
        Me.LabelX16.TabIndex = 30
        Me.LabelX16.Tag = My.Resources.Idioma.hen
        Me.LabelX16.Text = My.Resources.Idioma.iho
        '
        'txtCalle
        '
        Me.txtCalle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCalle.AutoSelectAll = True
        Me.txtCalle.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtCalle.Border.Class = My.Resources.Idioma.hdw
        Me.txtCalle.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCalle.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtCalle, My.Resources.Idioma.hti)
        Me.txtCalle.FocusHighlightEnabled = True
        Me.txtCalle.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCalle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCalle.Location = New System.Drawing.Point(575, 130)
        Me.txtCalle.MaxLength = 10
        Me.txtCalle.Name = My.Resources.Idioma.ihp
        Me.txtCalle.PreventEnterBeep = True
        Me.txtCalle.Size = New System.Drawing.Size(87, 25)
        Me.txtCalle.TabIndex = 8
        Me.txtCalle.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCalle.WatermarkText = My.Resources.Idioma.ihq
        '
        'lblCalle
        '
        Me.lblCalle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCalle.AutoSelectAll = True
        Me.lblCalle.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblCalle.Border.Class = My.Resources.Idioma.hdw
        Me.lblCalle.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.lblCalle.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.lblCalle, My.Resources.Idioma.hti)
        Me.lblCalle.FocusHighlightEnabled = True
        Me.lblCalle.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCalle.Location = New System.Drawing.Point(482, 130)
        Me.lblCalle.MaxLength = 10
        Me.lblCalle.Name = My.Resources.Idioma.ihr
        Me.lblCalle.PreventEnterBeep = True
        Me.lblCalle.Size = New System.Drawing.Size(87, 25)
        Me.lblCalle.TabIndex = 7
        Me.lblCalle.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalle.WatermarkText = My.Resources.Idioma.ihs
        '
        'ctrCalle
        '
        Me.ctrCalle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCalle.AutoSelectAll = True
        Me.ctrCalle.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrCalle.Border.Class = My.Resources.Idioma.hdw
        Me.ctrCalle.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCalle.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCalle, My.Resources.Idioma.hti)
        Me.ctrCalle.FocusHighlightEnabled = True
        Me.ctrCalle.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCalle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCalle.Location = New System.Drawing.Point(182, 130)
        Me.ctrCalle.MaxLength = 100
        Me.ctrCalle.Name = My.Resources.Idioma.iht
        Me.ctrCalle.PreventEnterBeep = True
        Me.ctrCalle.Size = New System.Drawing.Size(294, 25)
        Me.ctrCalle.TabIndex = 6
        Me.ctrCalle.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCalle.WatermarkText = My.Resources.Idioma.ihu
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, My.Resources.Idioma.hsj)
        Me.LabelX5.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!)
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Location = New System.Drawing.Point(40, 130)
        Me.LabelX5.Name = My.Resources.Idioma.hxc
        Me.LabelX5.Size = New System.Drawing.Size(130, 18)
        Me.LabelX5.TabIndex = 5
        Me.LabelX5.Text = My.Resources.Idioma.ihv
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, My.Resources.Idioma.ihm)
        Me.LabelX6.Font = New System.Drawing.Font(My.Resources.Idioma.hgl, 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Location = New System.Drawing.Point(22, 106)
        Me.LabelX6.Name = My.Resources.Idioma.hvk
        Me.LabelX6.Size = New System.Drawing.Size(163, 18)
        Me.LabelX6.Symbol = My.Resources.Idioma.ihw
        Me.LabelX6.SymbolSize = 15.0!
        Me.LabelX6.TabIndex = 4
        Me.LabelX6.Tag = My.Resources.Idioma.hen
        Me.LabelX6.Text = My.Resources.Idioma.ihx
        '
        'ctrNúmero1
        '
        Me.ctrNúmero1.AutoValidar = True
        '
        '
        '
        Me.ctrNúmero1.BackgroundStyle.Class = My.Resources.Idioma.hdw
        Me.ctrNúmero1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNúmero1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmero1, My.Resources.Idioma.hti)
        Me.ctrNúmero1.FocusHighlightEnabled = True
        Me.ctrNúmero1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNúmero1.Location = New System.Drawing.Point(288, 278)
        Me.ctrNúmero1.Mask = My.Resources.Idioma.ihy
        Me.ctrNúmero1.Name = My.Resources.Idioma.ihz
        Me.ctrNúmero1.PromptChar = " "c
        Me.ctrNúmero1.Size = New System.Drawing.Size(100, 24)
        Me.ctrNúmero1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrNúmero1.TabIndex = 21
        Me.ctrNúmero1.Tag = My.Resources.Idioma.hen
        Me.ctrNúmero1.Text = My.Resources.Idioma.hen
        Me.ctrNúmero1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ctrNúmero1.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion.AutoSelectAll = True
        Me.txtDescripcion.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtDescripcion.Border.Class = My.Resources.Idioma.hdw
        Me.txtDescripcion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescripcion.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtDescripcion, My.Resources.Idioma.hti)
        Me.txtDescripcion.FocusHighlightEnabled = True
        Me.txtDescripcion.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDescripcion.Location = New System.Drawing.Point(182, 76)
        Me.txtDescripcion.MaxLength = 100
        Me.txtDescripcion.Name = My.Resources.Idioma.iia
        Me.txtDescripcion.PreventEnterBeep = True
        Me.txtDescripcion.Size = New System.Drawing.Size(480, 25)
        Me.txtDescripcion.TabIndex = 3
        Me.txtDescripcion.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.WatermarkText = My.Resources.Idioma.htw
        '
        'ctrNúmero
        '
        Me.ctrNúmero.AutoValidar = True
        '
        '
        '
        Me.ctrNúmero.BackgroundStyle.Class = My.Resources.Idioma.hdw
        Me.ctrNúmero.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNúmero.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmero, My.Resources.Idioma.hti)
        Me.ctrNúmero.FocusHighlightEnabled = True
        Me.ctrNúmero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNúmero.Location = New System.Drawing.Point(182, 278)
        Me.ctrNúmero.Mask = My.Resources.Idioma.ihy
        Me.ctrNúmero.Name = My.Resources.Idioma.iib
        Me.ctrNúmero.PromptChar = " "c
        Me.ctrNúmero.Size = New System.Drawing.Size(100, 24)
        Me.ctrNúmero.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrNúmero.TabIndex = 20
        Me.ctrNúmero.Tag = My.Resources.Idioma.hen
        Me.ctrNúmero.Text = My.Resources.Idioma.hen
        Me.ctrNúmero.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ctrNúmero.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX18, My.Resources.Idioma.hsj)
        Me.LabelX18.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!)
        Me.LabelX18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX18.Location = New System.Drawing.Point(40, 76)
        Me.LabelX18.Name = My.Resources.Idioma.idu
        Me.LabelX18.Size = New System.Drawing.Size(130, 18)
        Me.LabelX18.TabIndex = 2
        Me.LabelX18.Text = My.Resources.Idioma.iic
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, My.Resources.Idioma.hsj)
        Me.LabelX3.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(40, 278)
        Me.LabelX3.Name = My.Resources.Idioma.iid
        Me.LabelX3.Size = New System.Drawing.Size(130, 18)
        Me.LabelX3.TabIndex = 19
        Me.LabelX3.Text = My.Resources.Idioma.iie
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, My.Resources.Idioma.ihm)
        Me.LabelX10.Font = New System.Drawing.Font(My.Resources.Idioma.hgl, 9.75!)
        Me.LabelX10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX10.Location = New System.Drawing.Point(22, 254)
        Me.LabelX10.Name = My.Resources.Idioma.ids
        Me.LabelX10.Size = New System.Drawing.Size(163, 18)
        Me.LabelX10.Symbol = My.Resources.Idioma.iif
        Me.LabelX10.SymbolSize = 15.0!
        Me.LabelX10.TabIndex = 18
        Me.LabelX10.Tag = My.Resources.Idioma.hen
        Me.LabelX10.Text = My.Resources.Idioma.iig
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, My.Resources.Idioma.hsj)
        Me.LabelX11.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!)
        Me.LabelX11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX11.Location = New System.Drawing.Point(40, 45)
        Me.LabelX11.Name = My.Resources.Idioma.iih
        Me.LabelX11.Size = New System.Drawing.Size(130, 18)
        Me.LabelX11.TabIndex = 0
        Me.LabelX11.Text = My.Resources.Idioma.iii
        '
        'ctrContacto
        '
        Me.ctrContacto.AutoSelectAll = True
        Me.ctrContacto.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrContacto.Border.Class = My.Resources.Idioma.hdw
        Me.ctrContacto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrContacto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrContacto.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrContacto, My.Resources.Idioma.hti)
        Me.ctrContacto.FocusHighlightEnabled = True
        Me.ctrContacto.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrContacto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrContacto.Location = New System.Drawing.Point(182, 224)
        Me.ctrContacto.MaxLength = 50
        Me.ctrContacto.Name = My.Resources.Idioma.iij
        Me.ctrContacto.PreventEnterBeep = True
        Me.ctrContacto.Size = New System.Drawing.Size(272, 25)
        Me.ctrContacto.TabIndex = 16
        Me.ctrContacto.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrContacto.WatermarkText = My.Resources.Idioma.iik
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, My.Resources.Idioma.hsj)
        Me.LabelX4.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(40, 162)
        Me.LabelX4.Name = My.Resources.Idioma.iil
        Me.LabelX4.Size = New System.Drawing.Size(130, 18)
        Me.LabelX4.TabIndex = 9
        Me.LabelX4.Text = My.Resources.Idioma.iim
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX15, My.Resources.Idioma.hsj)
        Me.LabelX15.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!)
        Me.LabelX15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX15.Location = New System.Drawing.Point(40, 224)
        Me.LabelX15.Name = My.Resources.Idioma.iin
        Me.LabelX15.Size = New System.Drawing.Size(130, 18)
        Me.LabelX15.TabIndex = 15
        Me.LabelX15.Text = My.Resources.Idioma.iio
        '
        'ctrCódigoPostal
        '
        '
        '
        '
        Me.ctrCódigoPostal.BackgroundStyle.Class = My.Resources.Idioma.hdr
        Me.ctrCódigoPostal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCódigoPostal.ButtonCustom.Enabled = False
        Me.ctrCódigoPostal.ButtonCustom.Visible = True
        Me.ctrCódigoPostal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrCódigoPostal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrCódigoPostal.DisplayFormat = My.Resources.Idioma.iip
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoPostal, My.Resources.Idioma.idx)
        Me.ctrCódigoPostal.FocusHighlightEnabled = True
        Me.ctrCódigoPostal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCódigoPostal.Location = New System.Drawing.Point(182, 162)
        Me.ctrCódigoPostal.MaxValue = 99999
        Me.ctrCódigoPostal.MinValue = 0
        Me.ctrCódigoPostal.Name = My.Resources.Idioma.iiq
        Me.ctrCódigoPostal.País = My.Resources.Idioma.iir
        Me.ctrCódigoPostal.Size = New System.Drawing.Size(75, 25)
        Me.ctrCódigoPostal.TabIndex = 10
        Me.ctrCódigoPostal.Usuario = Nothing
        Me.ctrCódigoPostal.Verificado = False
        Me.ctrCódigoPostal.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrCódigoPostal.WatermarkText = My.Resources.Idioma.iis
        '
        'txtEstado
        '
        Me.txtEstado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEstado.AutoSelectAll = True
        Me.txtEstado.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtEstado.Border.Class = My.Resources.Idioma.hdw
        Me.txtEstado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtEstado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEstado.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtEstado, My.Resources.Idioma.hti)
        Me.txtEstado.FocusHighlightEnabled = True
        Me.txtEstado.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtEstado.Location = New System.Drawing.Point(460, 193)
        Me.txtEstado.MaxLength = 50
        Me.txtEstado.Name = My.Resources.Idioma.iit
        Me.txtEstado.PreventEnterBeep = True
        Me.txtEstado.Size = New System.Drawing.Size(202, 25)
        Me.txtEstado.TabIndex = 14
        Me.txtEstado.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstado.WatermarkText = My.Resources.Idioma.iiu
        '
        'ctrColonia
        '
        Me.ctrColonia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrColonia.AutoSelectAll = True
        Me.ctrColonia.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrColonia.Border.Class = My.Resources.Idioma.hdw
        Me.ctrColonia.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrColonia.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColonia, My.Resources.Idioma.hti)
        Me.ctrColonia.FocusHighlightEnabled = True
        Me.ctrColonia.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrColonia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrColonia.Location = New System.Drawing.Point(263, 162)
        Me.ctrColonia.MaxLength = 50
        Me.ctrColonia.Name = My.Resources.Idioma.iiv
        Me.ctrColonia.PreventEnterBeep = True
        Me.ctrColonia.Size = New System.Drawing.Size(399, 25)
        Me.ctrColonia.TabIndex = 11
        Me.ctrColonia.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrColonia.WatermarkText = My.Resources.Idioma.iiw
        '
        'TextBoxX2
        '
        Me.TextBoxX2.AutoSelectAll = True
        Me.TextBoxX2.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxX2.Border.Class = My.Resources.Idioma.hdw
        Me.TextBoxX2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX2, My.Resources.Idioma.hti)
        Me.TextBoxX2.FocusHighlightEnabled = True
        Me.TextBoxX2.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX2.Location = New System.Drawing.Point(182, 193)
        Me.TextBoxX2.MaxLength = 50
        Me.TextBoxX2.Name = My.Resources.Idioma.iix
        Me.TextBoxX2.PreventEnterBeep = True
        Me.TextBoxX2.Size = New System.Drawing.Size(272, 25)
        Me.TextBoxX2.TabIndex = 13
        Me.TextBoxX2.WatermarkFont = New System.Drawing.Font(My.Resources.Idioma.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX2.WatermarkText = My.Resources.Idioma.iiy
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, My.Resources.Idioma.hsj)
        Me.LabelX1.Font = New System.Drawing.Font(My.Resources.Idioma.hdu, 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(40, 193)
        Me.LabelX1.Name = My.Resources.Idioma.iiz
        Me.LabelX1.Size = New System.Drawing.Size(130, 18)
        Me.LabelX1.TabIndex = 12
        Me.LabelX1.Text = My.Resources.Idioma.ija
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.BackgroundWorker1, Nothing)
        Me.BackgroundWorker1.UsarMismoProceso = True
        '
        'Sucursales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(My.Resources.Idioma.htm), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(694, 562)
        Me.Controls.Add(Me.PanelEx1)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.btnSi
        Me.HelpButton = False
        Me.HelpId = My.Resources.Idioma.hen
        Me.Icon = CType(resources.GetObject(My.Resources.Idioma.htn), System.Drawing.Icon)
        Me.Name = My.Resources.Idioma.jyg
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.PanelEx1, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.gbTipo.ResumeLayout(False)
        CType(Me.ctrCódigoPostal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
