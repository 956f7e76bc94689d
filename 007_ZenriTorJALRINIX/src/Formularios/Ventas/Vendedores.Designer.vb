Namespace Formularios.Ventas
Partial Public Class Vendedores
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Vendedores))
        Me.ctrPanelFormPrincipal = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAceptarControlesTextBoxX = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelarButtonX = New DevComponents.DotNetBar.ButtonX()
        Me.sp1 = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrContraseñaPasswordTextBox = New ZenriTor.Core.Forms.Controles.PasswordTextBoxX()
        Me.ctrCorreoElectrónicoLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombreCortoTextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrNombreCortoLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrCorreoElectrónicoLabelTextBox = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombreSearchTextBox = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrTeléfono3TextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrGeneralesLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrTeléfono2TextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTeléfono1TextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrCódigoPostalTextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrCódigoPostalLabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrMunicipioDelegaciónLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrTeléfono2PhoneControl = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.ctrNotasTextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTeléfono1PhoneControl = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.ctrNotasLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrDomicilioLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrMunicipioDelegaciónLabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombreAutorizacionLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrClaveBuscar = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrIdLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrIdTextBox = New DevComponents.DotNetBar.LabelX()
        Me.ctrCódigoPostalControl = New ZenriTor.Core.Forms.Controles.CódigoPostalControl()
        Me.ctrCiudadTextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrEstadoRegiónEstadoTextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrColoniaTextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrColoniaLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelFormPrincipal.SuspendLayout()
        Me.sp1.SuspendLayout()
        CType(Me.ctrCódigoPostalControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, My.MyGlobal.Branding.ActivityStyle())
        Me.ctrToolBar.Size = New System.Drawing.Size(694, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, My.MyGlobal.Branding.DescriptionStyle())
        Me.ctrToolItemDescription.Text = My.Resources.Resources.Vendedores
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, My.MyGlobal.Branding.ActivityItemStyle())
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, My.MyGlobal.Branding.ActivityItemStyle())
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, My.MyGlobal.Branding.ActivityItemStyle())
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, My.MyGlobal.Branding.ActivityItemStyle())
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, My.MyGlobal.Branding.ActivityItemStyle())
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, My.MyGlobal.Branding.ActivityItemStyle())
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, My.MyGlobal.Branding.ActivityItemStyle())
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, My.MyGlobal.Branding.StatusBarStyle())
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 537)
        Me.ctrStatusBar.Size = New System.Drawing.Size(694, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, My.MyGlobal.Branding.StatusBarPanelStlye())
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, My.MyGlobal.Branding.StatusBarPanelStlye())
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, My.MyGlobal.Branding.StatusBarProgressBarStyle())
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, My.MyGlobal.Branding.StatusBarPanelStlye())
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, My.MyGlobal.Branding.StatusBarPanelStlye())
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, My.MyGlobal.Branding.StatusBarPanelStlye())
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, My.MyGlobal.Branding.StatusBarPanelStlye())
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, My.MyGlobal.Branding.StatusBarPanelStlye())
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, My.MyGlobal.Branding.StatusBarPanelStlye())
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, My.MyGlobal.Branding.InformationBarStyle())
        Me.ctrInformationBar.Size = New System.Drawing.Size(694, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.sp1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, My.MyGlobal.Branding.WorkAreaStyle())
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
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, My.MyGlobal.Branding.SuperTooltipStyle())
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, My.MyGlobal.Branding.InformationTitleStyle())
        Me.ctrInformationItemTítulo.Symbol = My.Resources.Resources.Checklist
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.Resources.Vendedores
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, My.MyGlobal.Branding.DescriptionStyle())
        Me.ctrInformationItemDescripción.Image = My.Resources.Resources.Lista24
        '
        'ctrPanelFormPrincipal
        '
        Me.ctrPanelFormPrincipal.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelFormPrincipal.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelFormPrincipal.Controls.Add(Me.ctrAceptarControlesTextBoxX)
        Me.ctrPanelFormPrincipal.Controls.Add(Me.ctrCancelarButtonX)
        Me.ctrPanelFormPrincipal.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelFormPrincipal.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelFormPrincipal, My.MyGlobal.Branding.ControlBarStyle())
        Me.ctrPanelFormPrincipal.Location = New System.Drawing.Point(0, 494)
        Me.ctrPanelFormPrincipal.Name = "ctrPanelFormPrincipal"
        Me.ctrPanelFormPrincipal.Size = New System.Drawing.Size(694, 43)
        Me.ctrPanelFormPrincipal.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelFormPrincipal.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelFormPrincipal.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelFormPrincipal.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelFormPrincipal.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelFormPrincipal.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelFormPrincipal.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelFormPrincipal.Style.GradientAngle = 90
        Me.ctrPanelFormPrincipal.TabIndex = 1
        '
        'ctrAceptarControlesTextBoxX
        '
        Me.ctrAceptarControlesTextBoxX.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptarControlesTextBoxX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptarControlesTextBoxX.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrAceptarControlesTextBoxX.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptarControlesTextBoxX, My.MyGlobal.Branding.CancelAcceptControlsStyle())
        Me.ctrAceptarControlesTextBoxX.Location = New System.Drawing.Point(597, 11)
        Me.ctrAceptarControlesTextBoxX.Name = "ctrAceptarControlesTextBoxX"
        Me.ctrAceptarControlesTextBoxX.Size = New System.Drawing.Size(85, 23)
        Me.ctrAceptarControlesTextBoxX.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptarControlesTextBoxX.Symbol = ""
        Me.ctrAceptarControlesTextBoxX.SymbolSize = 10.0!
        Me.ctrAceptarControlesTextBoxX.TabIndex = 2
        Me.ctrAceptarControlesTextBoxX.Text = "&OK"
        '
        'ctrCancelarButtonX
        '
        Me.ctrCancelarButtonX.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelarButtonX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelarButtonX.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelarButtonX.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelarButtonX, My.MyGlobal.Branding.CancelAcceptControlsStyle())
        Me.ctrCancelarButtonX.Location = New System.Drawing.Point(496, 11)
        Me.ctrCancelarButtonX.Name = "ctrCancelarButtonX"
        Me.ctrCancelarButtonX.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrCancelarButtonX.Size = New System.Drawing.Size(95, 23)
        Me.ctrCancelarButtonX.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelarButtonX.Symbol = ""
        Me.ctrCancelarButtonX.SymbolSize = 10.0!
        Me.ctrCancelarButtonX.TabIndex = 1
        Me.ctrCancelarButtonX.Text = "&Cancel"
        '
        'sp1
        '
        Me.sp1.Controls.Add(Me.ctrContraseñaPasswordTextBox)
        Me.sp1.Controls.Add(Me.ctrCorreoElectrónicoLabelX)
        Me.sp1.Controls.Add(Me.ctrNombreCortoTextBox)
        Me.sp1.Controls.Add(Me.ctrNombreCortoLabelX)
        Me.sp1.Controls.Add(Me.ctrCorreoElectrónicoLabelTextBox)
        Me.sp1.Controls.Add(Me.ctrNombreSearchTextBox)
        Me.sp1.Controls.Add(Me.ctrTeléfono3TextBox)
        Me.sp1.Controls.Add(Me.ctrGeneralesLabelX)
        Me.sp1.Controls.Add(Me.ctrTeléfono2TextBox)
        Me.sp1.Controls.Add(Me.ctrTeléfono1TextBox)
        Me.sp1.Controls.Add(Me.ctrCódigoPostalTextBox1)
        Me.sp1.Controls.Add(Me.ctrCódigoPostalLabelX1)
        Me.sp1.Controls.Add(Me.ctrMunicipioDelegaciónLabelX)
        Me.sp1.Controls.Add(Me.ctrTeléfono2PhoneControl)
        Me.sp1.Controls.Add(Me.ctrNotasTextBox)
        Me.sp1.Controls.Add(Me.ctrTeléfono1PhoneControl)
        Me.sp1.Controls.Add(Me.ctrNotasLabelX)
        Me.sp1.Controls.Add(Me.ctrDomicilioLabelX)
        Me.sp1.Controls.Add(Me.ctrMunicipioDelegaciónLabelX1)
        Me.sp1.Controls.Add(Me.ctrNombreAutorizacionLabelX)
        Me.sp1.Controls.Add(Me.ctrClaveBuscar)
        Me.sp1.Controls.Add(Me.ctrIdLabelX)
        Me.sp1.Controls.Add(Me.ctrIdTextBox)
        Me.sp1.Controls.Add(Me.ctrCódigoPostalControl)
        Me.sp1.Controls.Add(Me.ctrCiudadTextBox)
        Me.sp1.Controls.Add(Me.ctrEstadoRegiónEstadoTextBox)
        Me.sp1.Controls.Add(Me.ctrColoniaTextBox)
        Me.sp1.Controls.Add(Me.ctrColoniaLabelX)
        Me.sp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sp1.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Border
        Me.sp1.EfectoBorderColor = System.Drawing.Color.Silver
        Me.sp1.EfectoCentralColor = System.Drawing.Color.White
        Me.sp1.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.sp1, My.MyGlobal.Branding.ShadowPanelStyle())
        Me.sp1.Location = New System.Drawing.Point(5, 5)
        Me.sp1.Name = "sp1"
        Me.sp1.Padding = New System.Windows.Forms.Padding(10)
        Me.sp1.Size = New System.Drawing.Size(684, 388)
        Me.sp1.TabIndex = 0
        '
        'ctrContraseñaPasswordTextBox
        '
        Me.ctrContraseñaPasswordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrContraseñaPasswordTextBox.AutoSelectAll = True
        Me.ctrContraseñaPasswordTextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrContraseñaPasswordTextBox.Border.Class = "TextBoxBorder"
        Me.ctrContraseñaPasswordTextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrContraseñaPasswordTextBox.ButtonCustom.Image = CType(resources.GetObject("ctrContraseñaPasswordTextBox.ButtonCustom.Image"), System.Drawing.Image)
        Me.ctrContraseñaPasswordTextBox.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.CtrlM
        Me.ctrContraseñaPasswordTextBox.ButtonCustom.Visible = True
        Me.ctrContraseñaPasswordTextBox.CanShowPassword = True
        Me.ctrContraseñaPasswordTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstiloProvider.SetEstilo(Me.ctrContraseñaPasswordTextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrContraseñaPasswordTextBox.FocusHighlightEnabled = True
        Me.ctrContraseñaPasswordTextBox.ForeColor = System.Drawing.Color.Black
        Me.ctrContraseñaPasswordTextBox.Location = New System.Drawing.Point(451, 327)
        Me.ctrContraseñaPasswordTextBox.MaxLength = 10
        Me.ctrContraseñaPasswordTextBox.Name = "ctrContraseñaPasswordTextBox"
        Me.ctrContraseñaPasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.ctrContraseñaPasswordTextBox.PreventEnterBeep = True
        Me.ctrContraseñaPasswordTextBox.Size = New System.Drawing.Size(120, 25)
        Me.ctrContraseñaPasswordTextBox.TabIndex = 39
        Me.ctrContraseñaPasswordTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrContraseñaPasswordTextBox.TiempoEspera = CType(1000, Long)
        '
        '
        '
        Me.ctrContraseñaPasswordTextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrContraseñaPasswordTextBox.WatermarkText = My.Resources.Resources.Contraseña
        '
        'ctrCorreoElectrónicoLabelX
        '
        Me.ctrCorreoElectrónicoLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrCorreoElectrónicoLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCorreoElectrónicoLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrCorreoElectrónicoLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrCorreoElectrónicoLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCorreoElectrónicoLabelX.Location = New System.Drawing.Point(308, 332)
        Me.ctrCorreoElectrónicoLabelX.Name = "ctrCorreoElectrónicoLabelX"
        Me.ctrCorreoElectrónicoLabelX.Size = New System.Drawing.Size(152, 18)
        Me.ctrCorreoElectrónicoLabelX.TabIndex = 38
        Me.ctrCorreoElectrónicoLabelX.Text = "Contraseña API :"
        '
        'ctrNombreCortoTextBox
        '
        Me.ctrNombreCortoTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombreCortoTextBox.AutoSelectAll = True
        Me.ctrNombreCortoTextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNombreCortoTextBox.Border.Class = "TextBoxBorder"
        Me.ctrNombreCortoTextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrNombreCortoTextBox.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrNombreCortoTextBox.ButtonCustom.Visible = True
        Me.ctrNombreCortoTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombreCortoTextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreCortoTextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrNombreCortoTextBox.FocusHighlightEnabled = True
        Me.ctrNombreCortoTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreCortoTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombreCortoTextBox.Location = New System.Drawing.Point(182, 327)
        Me.ctrNombreCortoTextBox.MaxLength = 10
        Me.ctrNombreCortoTextBox.Name = "ctrNombreCortoTextBox"
        Me.ctrNombreCortoTextBox.PreventEnterBeep = True
        Me.ctrNombreCortoTextBox.Size = New System.Drawing.Size(120, 25)
        Me.ctrNombreCortoTextBox.TabIndex = 37
        '
        '
        '
        Me.ctrNombreCortoTextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreCortoTextBox.WatermarkText = My.Resources.Resources.Id
        '
        'ctrNombreCortoLabelX
        '
        Me.ctrNombreCortoLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrNombreCortoLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreCortoLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrNombreCortoLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrNombreCortoLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombreCortoLabelX.Location = New System.Drawing.Point(22, 308)
        Me.ctrNombreCortoLabelX.Name = "ctrNombreCortoLabelX"
        Me.ctrNombreCortoLabelX.Size = New System.Drawing.Size(163, 18)
        Me.ctrNombreCortoLabelX.Symbol = ""
        Me.ctrNombreCortoLabelX.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrNombreCortoLabelX.SymbolSize = 15.0!
        Me.ctrNombreCortoLabelX.TabIndex = 36
        Me.ctrNombreCortoLabelX.Tag = ""
        Me.ctrNombreCortoLabelX.Text = "Config. API :"
        '
        'ctrCorreoElectrónicoLabelTextBox
        '
        Me.ctrCorreoElectrónicoLabelTextBox.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrCorreoElectrónicoLabelTextBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCorreoElectrónicoLabelTextBox, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrCorreoElectrónicoLabelTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrCorreoElectrónicoLabelTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCorreoElectrónicoLabelTextBox.Location = New System.Drawing.Point(40, 332)
        Me.ctrCorreoElectrónicoLabelTextBox.Name = "ctrCorreoElectrónicoLabelTextBox"
        Me.ctrCorreoElectrónicoLabelTextBox.Size = New System.Drawing.Size(130, 18)
        Me.ctrCorreoElectrónicoLabelTextBox.TabIndex = 35
        Me.ctrCorreoElectrónicoLabelTextBox.Text = "Alias Contraseña:"
        '
        'ctrNombreSearchTextBox
        '
        Me.ctrNombreSearchTextBox.Activo = True
        Me.ctrNombreSearchTextBox.AutoSelectAll = True
        Me.ctrNombreSearchTextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNombreSearchTextBox.Border.Class = "TextBoxBorder"
        Me.ctrNombreSearchTextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrNombreSearchTextBox.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrNombreSearchTextBox.ButtonCustom.Visible = True
        Me.ctrNombreSearchTextBox.CanBeEmpty = False
        Me.ctrNombreSearchTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombreSearchTextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreSearchTextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrNombreSearchTextBox.FocusHighlightEnabled = True
        Me.ctrNombreSearchTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreSearchTextBox.ForeColor = System.Drawing.Color.Black
        Me.ctrNombreSearchTextBox.HelpId = My.Resources.Resources.NombreHelp
        Me.ctrNombreSearchTextBox.Location = New System.Drawing.Point(182, 45)
        Me.ctrNombreSearchTextBox.MaxLength = 10
        Me.ctrNombreSearchTextBox.Name = "ctrNombreSearchTextBox"
        Me.ctrNombreSearchTextBox.PreventEnterBeep = True
        Me.ctrNombreSearchTextBox.RegistroSeleccionado = Nothing
        Me.ctrNombreSearchTextBox.Size = New System.Drawing.Size(120, 25)
        Me.ctrNombreSearchTextBox.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrNombreSearchTextBox.SuperToolTipControl = Nothing
        Me.ctrNombreSearchTextBox.SuperToolTipField = "Nombre"
        Me.ctrNombreSearchTextBox.SuperToolTipHeader = My.Resources.Resources.NombreHelp
        Me.ctrNombreSearchTextBox.TabIndex = 1
        '
        '
        '
        Me.ctrNombreSearchTextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreSearchTextBox.WatermarkText = My.Resources.Resources.Id
        '
        'ctrTeléfono3TextBox
        '
        Me.ctrTeléfono3TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTeléfono3TextBox.AutoSelectAll = True
        Me.ctrTeléfono3TextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrTeléfono3TextBox.Border.Class = "TextBoxBorder"
        Me.ctrTeléfono3TextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono3TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrTeléfono3TextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono3TextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrTeléfono3TextBox.FocusHighlightEnabled = True
        Me.ctrTeléfono3TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTeléfono3TextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono3TextBox.Location = New System.Drawing.Point(460, 224)
        Me.ctrTeléfono3TextBox.MaxLength = 50
        Me.ctrTeléfono3TextBox.Name = "ctrTeléfono3TextBox"
        Me.ctrTeléfono3TextBox.PreventEnterBeep = True
        Me.ctrTeléfono3TextBox.Size = New System.Drawing.Size(202, 25)
        Me.ctrTeléfono3TextBox.TabIndex = 19
        '
        '
        '
        Me.ctrTeléfono3TextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTeléfono3TextBox.WatermarkText = My.Resources.Resources.Teléfono
        '
        'ctrGeneralesLabelX
        '
        Me.ctrGeneralesLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrGeneralesLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGeneralesLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrGeneralesLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrGeneralesLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrGeneralesLabelX.Location = New System.Drawing.Point(22, 21)
        Me.ctrGeneralesLabelX.Name = "ctrGeneralesLabelX"
        Me.ctrGeneralesLabelX.Size = New System.Drawing.Size(163, 18)
        Me.ctrGeneralesLabelX.Symbol = ""
        Me.ctrGeneralesLabelX.SymbolSize = 15.0!
        Me.ctrGeneralesLabelX.TabIndex = 30
        Me.ctrGeneralesLabelX.Tag = ""
        Me.ctrGeneralesLabelX.Text = "Generales :"
        '
        'ctrTeléfono2TextBox
        '
        Me.ctrTeléfono2TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTeléfono2TextBox.AutoSelectAll = True
        Me.ctrTeléfono2TextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrTeléfono2TextBox.Border.Class = "TextBoxBorder"
        Me.ctrTeléfono2TextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono2TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrTeléfono2TextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono2TextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrTeléfono2TextBox.FocusHighlightEnabled = True
        Me.ctrTeléfono2TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTeléfono2TextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono2TextBox.Location = New System.Drawing.Point(575, 130)
        Me.ctrTeléfono2TextBox.MaxLength = 10
        Me.ctrTeléfono2TextBox.Name = "ctrTeléfono2TextBox"
        Me.ctrTeléfono2TextBox.PreventEnterBeep = True
        Me.ctrTeléfono2TextBox.Size = New System.Drawing.Size(87, 25)
        Me.ctrTeléfono2TextBox.TabIndex = 10
        '
        '
        '
        Me.ctrTeléfono2TextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTeléfono2TextBox.WatermarkText = My.Resources.Resources.Fax
        '
        'ctrTeléfono1TextBox
        '
        Me.ctrTeléfono1TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTeléfono1TextBox.AutoSelectAll = True
        Me.ctrTeléfono1TextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrTeléfono1TextBox.Border.Class = "TextBoxBorder"
        Me.ctrTeléfono1TextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono1TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrTeléfono1TextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono1TextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrTeléfono1TextBox.FocusHighlightEnabled = True
        Me.ctrTeléfono1TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTeléfono1TextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono1TextBox.Location = New System.Drawing.Point(482, 130)
        Me.ctrTeléfono1TextBox.MaxLength = 10
        Me.ctrTeléfono1TextBox.Name = "ctrTeléfono1TextBox"
        Me.ctrTeléfono1TextBox.PreventEnterBeep = True
        Me.ctrTeléfono1TextBox.Size = New System.Drawing.Size(87, 25)
        Me.ctrTeléfono1TextBox.TabIndex = 9
        '
        '
        '
        Me.ctrTeléfono1TextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTeléfono1TextBox.WatermarkText = My.Resources.Resources.Telefono
        '
        'ctrCódigoPostalTextBox1
        '
        Me.ctrCódigoPostalTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCódigoPostalTextBox1.AutoSelectAll = True
        Me.ctrCódigoPostalTextBox1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrCódigoPostalTextBox1.Border.Class = "TextBoxBorder"
        Me.ctrCódigoPostalTextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCódigoPostalTextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCódigoPostalTextBox1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoPostalTextBox1, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrCódigoPostalTextBox1.FocusHighlightEnabled = True
        Me.ctrCódigoPostalTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCódigoPostalTextBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCódigoPostalTextBox1.Location = New System.Drawing.Point(182, 130)
        Me.ctrCódigoPostalTextBox1.MaxLength = 100
        Me.ctrCódigoPostalTextBox1.Name = "ctrCódigoPostalTextBox1"
        Me.ctrCódigoPostalTextBox1.PreventEnterBeep = True
        Me.ctrCódigoPostalTextBox1.Size = New System.Drawing.Size(294, 25)
        Me.ctrCódigoPostalTextBox1.TabIndex = 8
        '
        '
        '
        Me.ctrCódigoPostalTextBox1.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCódigoPostalTextBox1.WatermarkText = My.Resources.Resources.Email
        '
        'ctrCódigoPostalLabelX1
        '
        Me.ctrCódigoPostalLabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrCódigoPostalLabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoPostalLabelX1, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrCódigoPostalLabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrCódigoPostalLabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCódigoPostalLabelX1.Location = New System.Drawing.Point(40, 130)
        Me.ctrCódigoPostalLabelX1.Name = "ctrCódigoPostalLabelX1"
        Me.ctrCódigoPostalLabelX1.Size = New System.Drawing.Size(130, 18)
        Me.ctrCódigoPostalLabelX1.TabIndex = 7
        Me.ctrCódigoPostalLabelX1.Text = "Correo electrónico:"
        '
        'ctrMunicipioDelegaciónLabelX
        '
        Me.ctrMunicipioDelegaciónLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrMunicipioDelegaciónLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMunicipioDelegaciónLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrMunicipioDelegaciónLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrMunicipioDelegaciónLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrMunicipioDelegaciónLabelX.Location = New System.Drawing.Point(22, 106)
        Me.ctrMunicipioDelegaciónLabelX.Name = "ctrMunicipioDelegaciónLabelX"
        Me.ctrMunicipioDelegaciónLabelX.Size = New System.Drawing.Size(163, 18)
        Me.ctrMunicipioDelegaciónLabelX.Symbol = ""
        Me.ctrMunicipioDelegaciónLabelX.SymbolSize = 15.0!
        Me.ctrMunicipioDelegaciónLabelX.TabIndex = 6
        Me.ctrMunicipioDelegaciónLabelX.Tag = ""
        Me.ctrMunicipioDelegaciónLabelX.Text = "Dirección :"
        '
        'ctrTeléfono2PhoneControl
        '
        Me.ctrTeléfono2PhoneControl.AutoValidar = True
        '
        '
        '
        Me.ctrTeléfono2PhoneControl.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrTeléfono2PhoneControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono2PhoneControl.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono2PhoneControl, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrTeléfono2PhoneControl.FocusHighlightEnabled = True
        Me.ctrTeléfono2PhoneControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono2PhoneControl.Location = New System.Drawing.Point(288, 278)
        Me.ctrTeléfono2PhoneControl.Mask = My.Resources.Resources.DomicilioMask
        Me.ctrTeléfono2PhoneControl.Name = "ctrTeléfono2PhoneControl"
        Me.ctrTeléfono2PhoneControl.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctrTeléfono2PhoneControl.Size = New System.Drawing.Size(100, 24)
        Me.ctrTeléfono2PhoneControl.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTeléfono2PhoneControl.TabIndex = 23
        Me.ctrTeléfono2PhoneControl.Tag = ""
        Me.ctrTeléfono2PhoneControl.Text = ""
        Me.ctrTeléfono2PhoneControl.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        '
        '
        Me.ctrTeléfono2PhoneControl.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrNotasTextBox
        '
        Me.ctrNotasTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNotasTextBox.AutoSelectAll = True
        Me.ctrNotasTextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNotasTextBox.Border.Class = "TextBoxBorder"
        Me.ctrNotasTextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNotasTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNotasTextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNotasTextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrNotasTextBox.FocusHighlightEnabled = True
        Me.ctrNotasTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNotasTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNotasTextBox.Location = New System.Drawing.Point(182, 76)
        Me.ctrNotasTextBox.MaxLength = 100
        Me.ctrNotasTextBox.Name = "ctrNotasTextBox"
        Me.ctrNotasTextBox.PreventEnterBeep = True
        Me.ctrNotasTextBox.Size = New System.Drawing.Size(480, 25)
        Me.ctrNotasTextBox.TabIndex = 5
        '
        '
        '
        Me.ctrNotasTextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNotasTextBox.WatermarkText = My.Resources.Resources.Nombre
        '
        'ctrTeléfono1PhoneControl
        '
        Me.ctrTeléfono1PhoneControl.AutoValidar = True
        '
        '
        '
        Me.ctrTeléfono1PhoneControl.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrTeléfono1PhoneControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono1PhoneControl.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono1PhoneControl, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrTeléfono1PhoneControl.FocusHighlightEnabled = True
        Me.ctrTeléfono1PhoneControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono1PhoneControl.Location = New System.Drawing.Point(182, 278)
        Me.ctrTeléfono1PhoneControl.Mask = My.Resources.Resources.DomicilioMask
        Me.ctrTeléfono1PhoneControl.Name = "ctrTeléfono1PhoneControl"
        Me.ctrTeléfono1PhoneControl.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctrTeléfono1PhoneControl.Size = New System.Drawing.Size(100, 24)
        Me.ctrTeléfono1PhoneControl.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTeléfono1PhoneControl.TabIndex = 22
        Me.ctrTeléfono1PhoneControl.Tag = ""
        Me.ctrTeléfono1PhoneControl.Text = ""
        Me.ctrTeléfono1PhoneControl.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        '
        '
        Me.ctrTeléfono1PhoneControl.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrNotasLabelX
        '
        Me.ctrNotasLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrNotasLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNotasLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrNotasLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrNotasLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNotasLabelX.Location = New System.Drawing.Point(40, 76)
        Me.ctrNotasLabelX.Name = "ctrNotasLabelX"
        Me.ctrNotasLabelX.Size = New System.Drawing.Size(130, 18)
        Me.ctrNotasLabelX.TabIndex = 4
        Me.ctrNotasLabelX.Text = "Sistema"
        '
        'ctrDomicilioLabelX
        '
        Me.ctrDomicilioLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrDomicilioLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDomicilioLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrDomicilioLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrDomicilioLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrDomicilioLabelX.Location = New System.Drawing.Point(40, 278)
        Me.ctrDomicilioLabelX.Name = "ctrDomicilioLabelX"
        Me.ctrDomicilioLabelX.Size = New System.Drawing.Size(130, 18)
        Me.ctrDomicilioLabelX.TabIndex = 21
        Me.ctrDomicilioLabelX.Text = "Domicilio:"
        '
        'ctrMunicipioDelegaciónLabelX1
        '
        Me.ctrMunicipioDelegaciónLabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrMunicipioDelegaciónLabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMunicipioDelegaciónLabelX1, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrMunicipioDelegaciónLabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrMunicipioDelegaciónLabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrMunicipioDelegaciónLabelX1.Location = New System.Drawing.Point(22, 254)
        Me.ctrMunicipioDelegaciónLabelX1.Name = "ctrMunicipioDelegaciónLabelX1"
        Me.ctrMunicipioDelegaciónLabelX1.Size = New System.Drawing.Size(163, 18)
        Me.ctrMunicipioDelegaciónLabelX1.Symbol = ""
        Me.ctrMunicipioDelegaciónLabelX1.SymbolSize = 15.0!
        Me.ctrMunicipioDelegaciónLabelX1.TabIndex = 20
        Me.ctrMunicipioDelegaciónLabelX1.Tag = ""
        Me.ctrMunicipioDelegaciónLabelX1.Text = ""
        '
        'ctrNombreAutorizacionLabelX
        '
        Me.ctrNombreAutorizacionLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrNombreAutorizacionLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreAutorizacionLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrNombreAutorizacionLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrNombreAutorizacionLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombreAutorizacionLabelX.Location = New System.Drawing.Point(40, 45)
        Me.ctrNombreAutorizacionLabelX.Name = "ctrNombreAutorizacionLabelX"
        Me.ctrNombreAutorizacionLabelX.Size = New System.Drawing.Size(130, 18)
        Me.ctrNombreAutorizacionLabelX.TabIndex = 0
        Me.ctrNombreAutorizacionLabelX.Text = "Usuario:"
        '
        'ctrClaveBuscar
        '
        Me.ctrClaveBuscar.AutoSelectAll = True
        Me.ctrClaveBuscar.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrClaveBuscar.Border.Class = "TextBoxBorder"
        Me.ctrClaveBuscar.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrClaveBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrClaveBuscar.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrClaveBuscar, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrClaveBuscar.FocusHighlightEnabled = True
        Me.ctrClaveBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClaveBuscar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrClaveBuscar.Location = New System.Drawing.Point(182, 224)
        Me.ctrClaveBuscar.MaxLength = 50
        Me.ctrClaveBuscar.Name = "ctrClaveBuscar"
        Me.ctrClaveBuscar.PreventEnterBeep = True
        Me.ctrClaveBuscar.Size = New System.Drawing.Size(272, 25)
        Me.ctrClaveBuscar.TabIndex = 18
        '
        '
        '
        Me.ctrClaveBuscar.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClaveBuscar.WatermarkText = My.Resources.Resources.Clave
        '
        'ctrIdLabelX
        '
        Me.ctrIdLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrIdLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIdLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrIdLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrIdLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrIdLabelX.Location = New System.Drawing.Point(40, 162)
        Me.ctrIdLabelX.Name = "ctrIdLabelX"
        Me.ctrIdLabelX.Size = New System.Drawing.Size(130, 18)
        Me.ctrIdLabelX.TabIndex = 11
        Me.ctrIdLabelX.Text = "Teléfonos:"
        '
        'ctrIdTextBox
        '
        Me.ctrIdTextBox.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrIdTextBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIdTextBox, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrIdTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrIdTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrIdTextBox.Location = New System.Drawing.Point(40, 224)
        Me.ctrIdTextBox.Name = "ctrIdTextBox"
        Me.ctrIdTextBox.Size = New System.Drawing.Size(130, 18)
        Me.ctrIdTextBox.TabIndex = 17
        Me.ctrIdTextBox.Text = "Sitio Web:"
        '
        'ctrCódigoPostalControl
        '
        '
        '
        '
        Me.ctrCódigoPostalControl.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrCódigoPostalControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCódigoPostalControl.ButtonCustom.Enabled = False
        Me.ctrCódigoPostalControl.ButtonCustom.Visible = True
        Me.ctrCódigoPostalControl.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrCódigoPostalControl.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrCódigoPostalControl.DisplayFormat = My.Resources.Resources.AbreviaturaPrefijo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoPostalControl, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrCódigoPostalControl.FocusHighlightEnabled = True
        Me.ctrCódigoPostalControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCódigoPostalControl.Location = New System.Drawing.Point(182, 162)
        Me.ctrCódigoPostalControl.MaxValue = 99999
        Me.ctrCódigoPostalControl.MinValue = 0
        Me.ctrCódigoPostalControl.Name = "ctrCódigoPostalControl"
        Me.ctrCódigoPostalControl.País = Nothing
        Me.ctrCódigoPostalControl.Size = New System.Drawing.Size(75, 25)
        Me.ctrCódigoPostalControl.TabIndex = 12
        Me.ctrCódigoPostalControl.Usuario = Nothing
        Me.ctrCódigoPostalControl.Verificado = False
        '
        '
        '
        Me.ctrCódigoPostalControl.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrCódigoPostalControl.WatermarkText = My.Resources.Resources.CódigoPostal
        '
        'ctrCiudadTextBox
        '
        Me.ctrCiudadTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCiudadTextBox.AutoSelectAll = True
        Me.ctrCiudadTextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrCiudadTextBox.Border.Class = "TextBoxBorder"
        Me.ctrCiudadTextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCiudadTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCiudadTextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCiudadTextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrCiudadTextBox.FocusHighlightEnabled = True
        Me.ctrCiudadTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCiudadTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCiudadTextBox.Location = New System.Drawing.Point(460, 193)
        Me.ctrCiudadTextBox.MaxLength = 50
        Me.ctrCiudadTextBox.Name = "ctrCiudadTextBox"
        Me.ctrCiudadTextBox.PreventEnterBeep = True
        Me.ctrCiudadTextBox.Size = New System.Drawing.Size(202, 25)
        Me.ctrCiudadTextBox.TabIndex = 16
        '
        '
        '
        Me.ctrCiudadTextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCiudadTextBox.WatermarkText = My.Resources.Resources.Email
        '
        'ctrEstadoRegiónEstadoTextBox
        '
        Me.ctrEstadoRegiónEstadoTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEstadoRegiónEstadoTextBox.AutoSelectAll = True
        Me.ctrEstadoRegiónEstadoTextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrEstadoRegiónEstadoTextBox.Border.Class = "TextBoxBorder"
        Me.ctrEstadoRegiónEstadoTextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstadoRegiónEstadoTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstadoRegiónEstadoTextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEstadoRegiónEstadoTextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrEstadoRegiónEstadoTextBox.FocusHighlightEnabled = True
        Me.ctrEstadoRegiónEstadoTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrEstadoRegiónEstadoTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEstadoRegiónEstadoTextBox.Location = New System.Drawing.Point(263, 162)
        Me.ctrEstadoRegiónEstadoTextBox.MaxLength = 50
        Me.ctrEstadoRegiónEstadoTextBox.Name = "ctrEstadoRegiónEstadoTextBox"
        Me.ctrEstadoRegiónEstadoTextBox.PreventEnterBeep = True
        Me.ctrEstadoRegiónEstadoTextBox.Size = New System.Drawing.Size(399, 25)
        Me.ctrEstadoRegiónEstadoTextBox.TabIndex = 13
        '
        '
        '
        Me.ctrEstadoRegiónEstadoTextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrEstadoRegiónEstadoTextBox.WatermarkText = My.Resources.Resources.Región
        '
        'ctrColoniaTextBox
        '
        Me.ctrColoniaTextBox.AutoSelectAll = True
        Me.ctrColoniaTextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrColoniaTextBox.Border.Class = "TextBoxBorder"
        Me.ctrColoniaTextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrColoniaTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrColoniaTextBox.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColoniaTextBox, My.MyGlobal.Branding.ActivityStyleOptions())
        Me.ctrColoniaTextBox.FocusHighlightEnabled = True
        Me.ctrColoniaTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrColoniaTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrColoniaTextBox.Location = New System.Drawing.Point(182, 193)
        Me.ctrColoniaTextBox.MaxLength = 50
        Me.ctrColoniaTextBox.Name = "ctrColoniaTextBox"
        Me.ctrColoniaTextBox.PreventEnterBeep = True
        Me.ctrColoniaTextBox.Size = New System.Drawing.Size(272, 25)
        Me.ctrColoniaTextBox.TabIndex = 15
        '
        '
        '
        Me.ctrColoniaTextBox.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrColoniaTextBox.WatermarkText = My.Resources.Resources.ColoniaDelegaciónMunicipio
        '
        'ctrColoniaLabelX
        '
        Me.ctrColoniaLabelX.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrColoniaLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColoniaLabelX, My.MyGlobal.Branding.DatosGeneralesReportes())
        Me.ctrColoniaLabelX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrColoniaLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrColoniaLabelX.Location = New System.Drawing.Point(40, 193)
        Me.ctrColoniaLabelX.Name = "ctrColoniaLabelX"
        Me.ctrColoniaLabelX.Size = New System.Drawing.Size(130, 18)
        Me.ctrColoniaLabelX.TabIndex = 14
        Me.ctrColoniaLabelX.Text = "Coloniao :"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Vendedores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(694, 562)
        Me.Controls.Add(Me.ctrPanelFormPrincipal)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrCancelarButtonX
        Me.HelpButton = False
        Me.HelpId = My.Resources.Resources.NombreHelp
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = My.Resources.Resources.Vendedores
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelFormPrincipal, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelFormPrincipal.ResumeLayout(False)
        Me.sp1.ResumeLayout(False)
        CType(Me.ctrCódigoPostalControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
