Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Utilities
Imports ZenriTor.JALRINIX.My.Resources

Namespace Formularios.Compras
Partial Public Class Proveedores
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Miembros Partial " 

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Proveedores))
        ctrSeparatorInfoTítulo = New DevComponents.DotNetBar.PanelEx()
        ctrButtonXLocalizarArchivo = New DevComponents.DotNetBar.ButtonX()
        ctrButtonXLocalizarCliente = New DevComponents.DotNetBar.ButtonX()
        ctrButtonXCancelar = New DevComponents.DotNetBar.ButtonX()
        ctrButtonXGuardar = New DevComponents.DotNetBar.ButtonX()
        ctrPanelContactos = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        ctrTextBoxX10 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrLabelX2 = New DevComponents.DotNetBar.LabelX()
        ctrTextBoxX15 = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        ctrLabelX26 = New DevComponents.DotNetBar.LabelX()
        ctrTextBoxX14 = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        ctrLabelX24 = New DevComponents.DotNetBar.LabelX()
        ctrLabel26 = New DevComponents.DotNetBar.LabelX()
        ctrEnteroX2 = New DevComponents.Editors.IntegerInput()
        ctrTextBoxX18 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrLabelX33 = New DevComponents.DotNetBar.LabelX()
        ctrLabel17 = New DevComponents.DotNetBar.LabelX()
        ctrTextBoxX21 = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        ctrLabelX28 = New DevComponents.DotNetBar.LabelX()
        ctrTextBoxX20 = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        ctrTextBoxXPalabrasClave = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrLabel_PalabrasClaves = New DevComponents.DotNetBar.LabelX()
        ctrTextBoxX25 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrTextBoxX24 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrTextBoxX5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrLabelX12 = New DevComponents.DotNetBar.LabelX()
        ctrLabel16 = New DevComponents.DotNetBar.LabelX()
        ctrGuión18 = New ZenriTor.Core.Forms.Controles.PhoneControl()
        ctrTextBoxX11 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrOchoDígitos18 = New ZenriTor.Core.Forms.Controles.PhoneControl()
        ctrLabel24 = New DevComponents.DotNetBar.LabelX()
        ctrLabelX23 = New DevComponents.DotNetBar.LabelX()
        ctrLabel20 = New DevComponents.DotNetBar.LabelX()
        ctrLabel13 = New DevComponents.DotNetBar.LabelX()
        ctrTextBoxXComentarios = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrLabel14 = New DevComponents.DotNetBar.LabelX()
        ctrLabel15 = New DevComponents.DotNetBar.LabelX()
        ctrEnteroXDíasPlazoCrédito = New ZenriTor.Core.Forms.Controles.CódigoPostalControl()
        ctrTextBoxX8 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrTextBoxX7 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrTextBoxX16 = New DevComponents.DotNetBar.Controls.TextBoxX()
        ctrLabel21 = New DevComponents.DotNetBar.LabelX()
        ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        ctrPanelWorkArea.SuspendLayout()
        ctrSeparatorInfoTítulo.SuspendLayout()
        ctrPanelContactos.SuspendLayout()
        CType(ctrEnteroX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ctrEnteroXDíasPlazoCrédito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        ctrEstiloProvider.SetEstilo(ctrToolBar, Estilos.Barra_Herramientas)
        ctrToolBar.Size = New Size(694, 56)

        ctrEstiloProvider.SetEstilo(ctrToolItemSeradorTítuloIzquierdo, Nothing)

        ctrEstiloProvider.SetEstilo(ctrToolItemDescription, Estilos.Descripción_BarraHerramientas)
        ctrToolItemDescription.Text = TextosGlobales.Proveedores

        ctrEstiloProvider.SetEstilo(ctrToolItemSave, Estilos.BarraHerramientas_Botones)
        ctrToolItemSave.Visible = False
        ctrEstiloProvider.SetEstilo(ctrToolItemClose, Estilos.BarraHerramientas_Botones)
        ctrToolItemClose.Visible = False
        ctrEstiloProvider.SetEstilo(ctrToolItemNew, Estilos.BarraHerramientas_Botones)
        ctrEstiloProvider.SetEstilo(ctrToolItemEdit, Estilos.BarraHerramientas_Botones)
        ctrEstiloProvider.SetEstilo(ctrToolItemDelete, Estilos.BarraHerramientas_Botones)
        ctrEstiloProvider.SetEstilo(ctrToolItemSearch, Estilos.BarraHerramientas_Botones)
        ctrToolItemSearch.Visible = False
        ctrEstiloProvider.SetEstilo(ctrToolItemPrint, Estilos.BarraHerramientas_Botones)
        ctrToolItemPrint.Visible = False

        ctrEstiloProvider.SetEstilo(ctrToolItemSeradorTítuloDerecho, Nothing)

        ctrEstiloProvider.SetEstilo(ctrStatusBar, Estilos.Barra_Estado)
        ctrStatusBar.Location = New Point(0, 596)
        ctrStatusBar.Size = New Size(694, 25)
        ctrEstiloProvider.SetEstilo(ctrStatusBarMessage, Estilos.BarraEstado_Texto)
        ctrStatusBarMessage.Image = Nothing
        ctrEstiloProvider.SetEstilo(ctrStatusBarCaracteresDisponibles, Estilos.BarraEstado_Texto)

        ctrEstiloProvider.SetEstilo(ctrStatusBarProgreso, Estilos.BarraEstado_BarraProgreso)
        ctrEstiloProvider.SetEstilo(ctrStatusBarRegistro, Estilos.BarraEstado_Texto)
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea1, Estilos.BarraEstado_Texto)
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea2, Estilos.BarraEstado_Texto)
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea3, Estilos.BarraEstado_Texto)
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea4, Estilos.BarraEstado_Texto)
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea5, Estilos.BarraEstado_Texto)

        ctrEstiloProvider.SetEstilo(ctrInformationBar, Estilos.Barra_Información)
        ctrInformationBar.Size = New Size(694, 40)

        ctrPanelWorkArea.Controls.Add(ctrPanelContactos)
        ctrEstiloProvider.SetEstilo(ctrPanelWorkArea, Estilos.Panel_ÁreaTrabajo)
        ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        ctrPanelWorkArea.Size = New Size(694, 457)
        ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        ctrPanelWorkArea.Style.GradientAngle = 90
        ctrPanelWorkArea.TabIndex = 0

        ctrEstiloProvider.SetEstilo(ctrAviso, Nothing)

        ctrEstiloProvider.SetEstilo(ctrSuperTooltip, Estilos.Globan_ToolTipSúper)

        ctrEstiloProvider.SetEstilo(ctrInformationItemTítulo, Estilos.BarraInfo_Título)
        ctrInformationItemTítulo.Symbol = MaterialDesign.MaterialDesign.MenuAddressBook
        ctrInformationItemTítulo.SymbolSize = 21.0!
        ctrInformationItemTítulo.Text = TextosGlobales.Contactos
        ctrEstiloProvider.SetEstilo(ctrInformationItemDescripción, Estilos.Descripción_BarraHerramientas)
        ctrInformationItemDescripción.Image = My.Resources.AplicacionImágenes16x16.add_user16

        ctrSeparatorInfoTítulo.CanvasColor = System.Drawing.SystemColors.Control
        ctrSeparatorInfoTítulo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        ctrSeparatorInfoTítulo.Controls.Add(ctrButtonXLocalizarArchivo)
        ctrSeparatorInfoTítulo.Controls.Add(ctrButtonXLocalizarCliente)
        ctrSeparatorInfoTítulo.Controls.Add(ctrButtonXCancelar)
        ctrSeparatorInfoTítulo.Controls.Add(ctrButtonXGuardar)
        ctrSeparatorInfoTítulo.DisabledBackColor = System.Drawing.Color.Empty
        ctrSeparatorInfoTítulo.Dock = System.Windows.Forms.DockStyle.Bottom
        ctrEstiloProvider.SetEstilo(ctrSeparatorInfoTítulo, "")
        ctrSeparatorInfoTítulo.Location = New System.Drawing.Point(0, 553)
        ctrSeparatorInfoTítulo.Name = "ctrSeparator_ButtonsBar"
        ctrSeparatorInfoTítulo.Size = New System.Drawing.Size(694, 43)
        ctrSeparatorInfoTítulo.Style.Alignment = System.Drawing.StringAlignment.Center
        ctrSeparatorInfoTítulo.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        ctrSeparatorInfoTítulo.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        ctrSeparatorInfoTítulo.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        ctrSeparatorInfoTítulo.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        ctrSeparatorInfoTítulo.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        ctrSeparatorInfoTítulo.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        ctrSeparatorInfoTítulo.Style.GradientAngle = 90
        ctrSeparatorInfoTítulo.TabIndex = 1

        ctrButtonXLocalizarArchivo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        ctrButtonXLocalizarArchivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        ctrButtonXLocalizarArchivo.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        ctrEstiloProvider.SetEstilo(ctrButtonXLocalizarArchivo, Estilos.Botones)
        ctrButtonXLocalizarArchivo.Location = New System.Drawing.Point(111, 11)
        ctrButtonXLocalizarArchivo.Name = "ctrButtonXLocalizar"
        ctrButtonXLocalizarArchivo.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        ctrButtonXLocalizarArchivo.Size = New System.Drawing.Size(118, 23)
        ctrButtonXLocalizarArchivo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        ctrButtonXLocalizarArchivo.Symbol = "xf0b0"
        ctrButtonXLocalizarArchivo.SymbolSize = 10.0!
        ctrButtonXLocalizarArchivo.TabIndex = 7
        ctrButtonXLocalizarArchivo.Text = "Localizar archivo"

        ctrButtonXLocalizarCliente.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        ctrButtonXLocalizarCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        ctrButtonXLocalizarCliente.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        ctrEstiloProvider.SetEstilo(ctrButtonXLocalizarCliente, Estilos.Botones)
        ctrButtonXLocalizarCliente.Location = New System.Drawing.Point(12, 11)
        ctrButtonXLocalizarCliente.Name = "ctrButtonXLocalizarCliente"
        ctrButtonXLocalizarCliente.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        ctrButtonXLocalizarCliente.Size = New System.Drawing.Size(93, 23)
        ctrButtonXLocalizarCliente.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        ctrButtonXLocalizarCliente.Symbol = MaterialDesign.MaterialDesign.Home
        ctrButtonXLocalizarCliente.SymbolSize = 10.0!
        ctrButtonXLocalizarCliente.TabIndex = 6
        ctrButtonXLocalizarCliente.Text = "Sucursales"

        ctrButtonXCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        ctrButtonXCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrButtonXCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        ctrButtonXCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ctrEstiloProvider.SetEstilo(ctrButtonXCancelar, Estilos.Botones)
        ctrButtonXCancelar.Location = New System.Drawing.Point(597, 11)
        ctrButtonXCancelar.Name = "ctrButtonXCancelar"
        ctrButtonXCancelar.Size = New System.Drawing.Size(85, 23)
        ctrButtonXCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        ctrButtonXCancelar.Symbol = "xeb42"
        ctrButtonXCancelar.SymbolSize = 10.0!
        ctrButtonXCancelar.TabIndex = 2
        ctrButtonXCancelar.Text = "Cancelar"

        ctrButtonXGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        ctrButtonXGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrButtonXGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        ctrButtonXGuardar.Enabled = False
        ctrEstiloProvider.SetEstilo(ctrButtonXGuardar, Estilos.Botones)
        ctrButtonXGuardar.Location = New System.Drawing.Point(496, 11)
        ctrButtonXGuardar.Name = "ctrButtonXGuardar"
        ctrButtonXGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        ctrButtonXGuardar.Size = New System.Drawing.Size(95, 23)
        ctrButtonXGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        ctrButtonXGuardar.Symbol = "xe161"
        ctrButtonXGuardar.SymbolSize = 10.0!
        ctrButtonXGuardar.TabIndex = 1
        ctrButtonXGuardar.Text = "Guardar"

        ctrPanelContactos.Controls.Add(ctrTextBoxX10)
        ctrPanelContactos.Controls.Add(ctrLabelX2)
        ctrPanelContactos.Controls.Add(ctrTextBoxX15)
        ctrPanelContactos.Controls.Add(ctrLabelX26)
        ctrPanelContactos.Controls.Add(ctrTextBoxX14)
        ctrPanelContactos.Controls.Add(ctrLabelX24)
        ctrPanelContactos.Controls.Add(ctrLabel26)
        ctrPanelContactos.Controls.Add(ctrEnteroX2)
        ctrPanelContactos.Controls.Add(ctrTextBoxX18)
        ctrPanelContactos.Controls.Add(ctrLabelX33)
        ctrPanelContactos.Controls.Add(ctrLabel17)
        ctrPanelContactos.Controls.Add(ctrTextBoxX21)
        ctrPanelContactos.Controls.Add(ctrLabelX28)
        ctrPanelContactos.Controls.Add(ctrTextBoxX20)
        ctrPanelContactos.Controls.Add(ctrTextBoxXPalabrasClave)
        ctrPanelContactos.Controls.Add(ctrLabel_PalabrasClaves)
        ctrPanelContactos.Controls.Add(ctrTextBoxX25)
        ctrPanelContactos.Controls.Add(ctrTextBoxX24)
        ctrPanelContactos.Controls.Add(ctrTextBoxX5)
        ctrPanelContactos.Controls.Add(ctrLabelX12)
        ctrPanelContactos.Controls.Add(ctrLabel16)
        ctrPanelContactos.Controls.Add(ctrGuión18)
        ctrPanelContactos.Controls.Add(ctrTextBoxX11)
        ctrPanelContactos.Controls.Add(ctrOchoDígitos18)
        ctrPanelContactos.Controls.Add(ctrLabel24)
        ctrPanelContactos.Controls.Add(ctrLabelX23)
        ctrPanelContactos.Controls.Add(ctrLabel20)
        ctrPanelContactos.Controls.Add(ctrLabel13)
        ctrPanelContactos.Controls.Add(ctrTextBoxXComentarios)
        ctrPanelContactos.Controls.Add(ctrLabel14)
        ctrPanelContactos.Controls.Add(ctrLabel15)
        ctrPanelContactos.Controls.Add(ctrEnteroXDíasPlazoCrédito)
        ctrPanelContactos.Controls.Add(ctrTextBoxX8)
        ctrPanelContactos.Controls.Add(ctrTextBoxX7)
        ctrPanelContactos.Controls.Add(ctrTextBoxX16)
        ctrPanelContactos.Controls.Add(ctrLabel21)

        ctrPanelContactos.Dock = System.Windows.Forms.DockStyle.Fill
        ctrPanelContactos.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Curvo
        ctrPanelContactos.EfectoBorderColor = System.Drawing.Color.Silver
        ctrPanelContactos.EfectoCentralColor = System.Drawing.Color.White
        ctrPanelContactos.EfectoColor = System.Drawing.Color.Gainsboro
        ctrEstiloProvider.SetEstilo(ctrPanelContactos, Estilos.Panel_Contenedor)
        ctrPanelContactos.Location = New System.Drawing.Point(5, 5)
        ctrPanelContactos.Name = "ctrPanelContactos"
        ctrPanelContactos.Padding = New System.Windows.Forms.Padding(10)
        ctrPanelContactos.Size = New System.Drawing.Size(684, 447)
        ctrPanelContactos.TabIndex = 0

        ctrTextBoxX10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrTextBoxX10.AutoSelectAll = True
        ctrTextBoxX10.BackColor = System.Drawing.Color.White
        ctrTextBoxX10.Border.Class = "TextBoxBorder"
        ctrTextBoxX10.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX10.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX10.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX10, Estilos.CTextBoxX)
        ctrTextBoxX10.FocusHighlightEnabled = True
        ctrTextBoxX10.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX10.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX10.Location = New System.Drawing.Point(182, 107)
        ctrTextBoxX10.MaxLength = 100
        ctrTextBoxX10.Name = "ctrTextBoxXContacto"
        ctrTextBoxX10.PreventEnterBeep = True
        ctrTextBoxX10.Size = New System.Drawing.Size(480, 25)
        ctrTextBoxX10.TabIndex = 7
        ctrTextBoxX10.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX10.WatermarkText = "Nombre de una persona o área de contacto..."

        ctrLabelX2.BackColor = System.Drawing.Color.Transparent
        ctrLabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabelX2, Estilos.CLabelX)
        ctrLabelX2.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabelX2.Location = New System.Drawing.Point(40, 107)
        ctrLabelX2.Name = "ctrLabelX2"
        ctrLabelX2.Size = New System.Drawing.Size(130, 18)
        ctrLabelX2.TabIndex = 6
        ctrLabelX2.Text = "Contacto"

        ctrTextBoxX15.Activo = True
        ctrTextBoxX15.AutoSelectAll = True
        ctrTextBoxX15.BackColor = System.Drawing.Color.White
        ctrTextBoxX15.Border.Class = "TextBoxBorder"
        ctrTextBoxX15.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX15.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        ctrTextBoxX15.ButtonCustom.Visible = True
        ctrTextBoxX15.CanBeEmpty = False
        ctrTextBoxX15.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX15.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX15, Estilos.CTextBoxX)
        ctrTextBoxX15.FocusHighlightEnabled = True
        ctrTextBoxX15.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX15.ForeColor = System.Drawing.Color.Black
        ctrTextBoxX15.HelpId = "G0003"
        ctrTextBoxX15.Location = New System.Drawing.Point(445, 395)
        ctrTextBoxX15.MaxLength = 10
        ctrTextBoxX15.Name = "ctrTextBoxXPaís"
        ctrTextBoxX15.PreventEnterBeep = True
        ctrTextBoxX15.RegistroSeleccionado = Nothing
        ctrTextBoxX15.Size = New System.Drawing.Size(120, 25)
        ctrTextBoxX15.StartShortCut = System.Windows.Forms.Shortcut.None
        ctrTextBoxX15.SuperToolTipControl = ctrSuperTooltip
        ctrTextBoxX15.SuperToolTipField = "Descripcion"
        ctrTextBoxX15.SuperToolTipHeader = "Localidad seleccionada"
        ctrTextBoxX15.TabIndex = 34
        ctrTextBoxX15.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX15.WatermarkText = "...?"

        ctrLabelX26.AutoSize = True
        ctrLabelX26.BackColor = System.Drawing.Color.Transparent
        ctrLabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabelX26, Estilos.CLabelX)
        ctrLabelX26.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabelX26.Location = New System.Drawing.Point(405, 395)
        ctrLabelX26.Name = "ctrLabelX26"
        ctrLabelX26.Size = New System.Drawing.Size(30, 20)
        ctrLabelX26.TabIndex = 33
        ctrLabelX26.Text = "País:"

        ctrTextBoxX14.Activo = True
        ctrTextBoxX14.AutoSelectAll = True
        ctrTextBoxX14.BackColor = System.Drawing.Color.White
        ctrTextBoxX14.Border.Class = "TextBoxBorder"
        ctrTextBoxX14.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX14.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        ctrTextBoxX14.ButtonCustom.Visible = True
        ctrTextBoxX14.CanBeEmpty = False
        ctrTextBoxX14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX14.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX14, Estilos.CTextBoxX)
        ctrTextBoxX14.FocusHighlightEnabled = True
        ctrTextBoxX14.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX14.ForeColor = System.Drawing.Color.Black
        ctrTextBoxX14.HelpId = "G0003"
        ctrTextBoxX14.Location = New System.Drawing.Point(182, 395)
        ctrTextBoxX14.MaxLength = 10
        ctrTextBoxX14.Name = "ctrTextBoxXMunicipio"
        ctrTextBoxX14.PreventEnterBeep = True
        ctrTextBoxX14.RegistroSeleccionado = Nothing
        ctrTextBoxX14.Size = New System.Drawing.Size(120, 25)
        ctrTextBoxX14.StartShortCut = System.Windows.Forms.Shortcut.None
        ctrTextBoxX14.SuperToolTipControl = ctrSuperTooltip
        ctrTextBoxX14.SuperToolTipField = "Descripcion"
        ctrTextBoxX14.SuperToolTipHeader = "Municipio seleccionado"
        ctrTextBoxX14.TabIndex = 32
        ctrTextBoxX14.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX14.WatermarkText = "..."

        ctrLabelX24.AutoSize = True
        ctrLabelX24.BackColor = System.Drawing.Color.Transparent
        ctrLabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabelX24, Estilos.CLabelX)
        ctrLabelX24.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabelX24.Location = New System.Drawing.Point(40, 395)
        ctrLabelX24.Name = "ctrLabelX24"
        ctrLabelX24.Size = New System.Drawing.Size(31, 20)
        ctrLabelX24.TabIndex = 31
        ctrLabelX24.Text = "Ciudad:"

        ctrLabel26.BackColor = System.Drawing.Color.Transparent
        ctrLabel26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel26, Estilos.CLabelX)
        ctrLabel26.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabel26.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel26.Location = New System.Drawing.Point(331, 364)
        ctrLabel26.Name = "ctrLabel26"
        ctrLabel26.Size = New System.Drawing.Size(105, 18)
        ctrLabel26.TabIndex = 29
        ctrLabel26.Text = "Código postal:"
        ctrLabel26.TextAlignment = System.Drawing.StringAlignment.Far

        ctrEnteroX2.BackgroundStyle.Class = "DateTimeInputBackground"
        ctrEnteroX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEnteroX2.ButtonCustom.Enabled = False
        ctrEnteroX2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        ctrEnteroX2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrEnteroX2, Estilos.CEnteroX)
        ctrEnteroX2.FocusHighlightEnabled = True
        ctrEnteroX2.ForeColor = System.Drawing.SystemColors.ControlText
        ctrEnteroX2.Location = New System.Drawing.Point(445, 364)
        ctrEnteroX2.MaxValue = 999
        ctrEnteroX2.MinValue = 0
        ctrEnteroX2.Name = "ctrEnteroX2Plazo_de_crédito"
        ctrEnteroX2.Size = New System.Drawing.Size(41, 25)
        ctrEnteroX2.TabIndex = 30
        ctrEnteroX2.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic)
        ctrEnteroX2.WatermarkText = "..."

        ctrTextBoxX18.AutoSelectAll = True
        ctrTextBoxX18.BackColor = System.Drawing.Color.White
        ctrTextBoxX18.Border.Class = "TextBoxBorder"
        ctrTextBoxX18.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX18.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX18.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX18, Estilos.CTextBoxX)
        ctrTextBoxX18.FocusHighlightEnabled = True
        ctrTextBoxX18.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX18.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX18.Location = New System.Drawing.Point(182, 364)
        ctrTextBoxX18.MaxLength = 13
        ctrTextBoxX18.Name = "ctrTextBoxX20"
        ctrTextBoxX18.PreventEnterBeep = True
        ctrTextBoxX18.Size = New System.Drawing.Size(117, 25)
        ctrTextBoxX18.TabIndex = 28
        ctrTextBoxX18.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX18.WatermarkText = "Sin guiones, puntos o espacios..."

        ctrLabelX33.BackColor = System.Drawing.Color.Transparent
        ctrLabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabelX33, Estilos.CLabelX)
        ctrLabelX33.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabelX33.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabelX33.Location = New System.Drawing.Point(40, 364)
        ctrLabelX33.Name = "ctrLabelX33"
        ctrLabelX33.Size = New System.Drawing.Size(130, 18)
        ctrLabelX33.TabIndex = 27
        ctrLabelX33.Text = "Registro Federal Contribu.:"

        ctrLabel17.BackColor = System.Drawing.Color.Transparent
        ctrLabel17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel17, "")
        ctrLabel17.Font = New System.Drawing.Font("", 9.75!)
        ctrLabel17.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel17.Location = New System.Drawing.Point(22, 340)
        ctrLabel17.Name = "ctrLabel17"
        ctrLabel17.Size = New System.Drawing.Size(163, 18)
        ctrLabel17.Symbol = CuentasPorPagar_Proveedores.Página_Fiscal
        ctrLabel17.SymbolSize = 15.0!
        ctrLabel17.TabIndex = 26
        ctrLabel17.Tag = "G0003xC"
        ctrLabel17.Text = "Datos fiscales"

        ctrTextBoxX21.Activo = True
        ctrTextBoxX21.AutoSelectAll = True
        ctrTextBoxX21.BackColor = System.Drawing.Color.White
        ctrTextBoxX21.Border.Class = "TextBoxBorder"
        ctrTextBoxX21.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX21.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        ctrTextBoxX21.ButtonCustom.Visible = True
        ctrTextBoxX21.CanBeEmpty = False
        ctrTextBoxX21.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX21.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX21, Estilos.CTextBoxX)
        ctrTextBoxX21.FocusHighlightEnabled = True
        ctrTextBoxX21.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX21.ForeColor = System.Drawing.Color.Black
        ctrTextBoxX21.HelpId = "G0003"
        ctrTextBoxX21.Location = New System.Drawing.Point(370, 45)
        ctrTextBoxX21.MaxLength = 10
        ctrTextBoxX21.Name = "ctrTextBoxX21"
        ctrTextBoxX21.PreventEnterBeep = True
        ctrTextBoxX21.RegistroSeleccionado = Nothing
        ctrTextBoxX21.Size = New System.Drawing.Size(120, 25)
        ctrTextBoxX21.StartShortCut = System.Windows.Forms.Shortcut.None
        ctrTextBoxX21.SuperToolTipControl = ctrSuperTooltip
        ctrTextBoxX21.SuperToolTipField = "Descripcion"
        ctrTextBoxX21.SuperToolTipHeader = ""
        ctrTextBoxX21.TabIndex = 3
        ctrTextBoxX21.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX21.WatermarkText = ""

        ctrLabelX28.AutoSize = True
        ctrLabelX28.BackColor = System.Drawing.Color.Transparent
        ctrLabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabelX28, Estilos.CLabelX)
        ctrLabelX28.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabelX28.Location = New System.Drawing.Point(324, 45)
        ctrLabelX28.Name = "ctrLabelX28"
        ctrLabelX28.Size = New System.Drawing.Size(40, 20)
        ctrLabelX28.TabIndex = 2
        ctrLabelX28.Text = ""

        ctrTextBoxX20.Activo = True
        ctrTextBoxX20.AutoSelectAll = True
        ctrTextBoxX20.BackColor = System.Drawing.Color.White
        ctrTextBoxX20.Border.Class = "TextBoxBorder"
        ctrTextBoxX20.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX20.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        ctrTextBoxX20.ButtonCustom.Visible = True
        ctrTextBoxX20.CanBeEmpty = False
        ctrTextBoxX20.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX20.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX20, Estilos.CTextBoxX)
        ctrTextBoxX20.FocusHighlightEnabled = True
        ctrTextBoxX20.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX20.ForeColor = System.Drawing.Color.Black
        ctrTextBoxX20.HelpId = "G0003"
        ctrTextBoxX20.Location = New System.Drawing.Point(182, 45)
        ctrTextBoxX20.MaxLength = 10
        ctrTextBoxX20.Name = "ctrTextBoxXClaveFiscal"
        ctrTextBoxX20.PreventEnterBeep = True
        ctrTextBoxX20.RegistroSeleccionado = Nothing
        ctrTextBoxX20.Size = New System.Drawing.Size(120, 25)
        ctrTextBoxX20.StartShortCut = System.Windows.Forms.Shortcut.None
        ctrTextBoxX20.SuperToolTipControl = Nothing
        ctrTextBoxX20.SuperToolTipField = "G0003xC"
        ctrTextBoxX20.SuperToolTipHeader = "Elementos de catálogo"
        ctrTextBoxX20.TabIndex = 1
        ctrTextBoxX20.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX20.WatermarkText = "..."

        ctrTextBoxXPalabrasClave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrTextBoxXPalabrasClave.AutoSelectAll = True
        ctrTextBoxXPalabrasClave.BackColor = System.Drawing.Color.White
        ctrTextBoxXPalabrasClave.Border.Class = "TextBoxBorder"
        ctrTextBoxXPalabrasClave.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxXPalabrasClave.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxXPalabrasClave.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxXPalabrasClave, Estilos.CTextBoxX)
        ctrTextBoxXPalabrasClave.FocusHighlightEnabled = True
        ctrTextBoxXPalabrasClave.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxXPalabrasClave.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxXPalabrasClave.Location = New System.Drawing.Point(460, 256)
        ctrTextBoxXPalabrasClave.MaxLength = 50
        ctrTextBoxXPalabrasClave.Name = "ctrTextBoxXPalabrasClave"
        ctrTextBoxXPalabrasClave.PreventEnterBeep = True
        ctrTextBoxXPalabrasClave.Size = New System.Drawing.Size(202, 25)
        ctrTextBoxXPalabrasClave.TabIndex = 21
        ctrTextBoxXPalabrasClave.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxXPalabrasClave.WatermarkText = "Separadas por coma, punto y coma, espacio o enter..."

        ctrLabel_PalabrasClaves.BackColor = System.Drawing.Color.Transparent
        ctrLabel_PalabrasClaves.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel_PalabrasClaves, "")
        ctrLabel_PalabrasClaves.Font = New System.Drawing.Font("", 9.75!)
        ctrLabel_PalabrasClaves.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel_PalabrasClaves.Location = New System.Drawing.Point(22, 21)
        ctrLabel_PalabrasClaves.Name = "ctrLabel_PalabrasClaves"
        ctrLabel_PalabrasClaves.Size = New System.Drawing.Size(163, 18)
        ctrLabel_PalabrasClaves.Symbol = CuentasPorPagar_Proveedores.EtiquetaPalabrasInteres
        ctrLabel_PalabrasClaves.SymbolSize = 15.0!
        ctrLabel_PalabrasClaves.TabIndex = 30
        ctrLabel_PalabrasClaves.Tag = "G0003xC"
        ctrLabel_PalabrasClaves.Text = "Información adicional"

        ctrTextBoxX25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrTextBoxX25.AutoSelectAll = True
        ctrTextBoxX25.BackColor = System.Drawing.Color.White
        ctrTextBoxX25.Border.Class = "TextBoxBorder"
        ctrTextBoxX25.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX25.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX25.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX25, Estilos.CTextBoxX)
        ctrTextBoxX25.FocusHighlightEnabled = True
        ctrTextBoxX25.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX25.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX25.Location = New System.Drawing.Point(575, 162)
        ctrTextBoxX25.MaxLength = 10
        ctrTextBoxX25.Name = "ctrTextBoxX100"
        ctrTextBoxX25.PreventEnterBeep = True
        ctrTextBoxX25.Size = New System.Drawing.Size(87, 25)
        ctrTextBoxX25.TabIndex = 12
        ctrTextBoxX25.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX25.WatermarkText = "..."

        ctrTextBoxX24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrTextBoxX24.AutoSelectAll = True
        ctrTextBoxX24.BackColor = System.Drawing.Color.White
        ctrTextBoxX24.Border.Class = "TextBoxBorder"
        ctrTextBoxX24.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX24.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX24.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX24, Estilos.CTextBoxX)
        ctrTextBoxX24.FocusHighlightEnabled = True
        ctrTextBoxX24.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX24.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX24.Location = New System.Drawing.Point(482, 162)
        ctrTextBoxX24.MaxLength = 10
        ctrTextBoxX24.Name = "ctrTextBoxX100porc"
        ctrTextBoxX24.PreventEnterBeep = True
        ctrTextBoxX24.Size = New System.Drawing.Size(87, 25)
        ctrTextBoxX24.TabIndex = 11
        ctrTextBoxX24.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX24.WatermarkText = "..."

        ctrTextBoxX5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrTextBoxX5.AutoSelectAll = True
        ctrTextBoxX5.BackColor = System.Drawing.Color.White
        ctrTextBoxX5.Border.Class = "TextBoxBorder"
        ctrTextBoxX5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX5, Estilos.CTextBoxX)
        ctrTextBoxX5.FocusHighlightEnabled = True
        ctrTextBoxX5.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX5.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX5.Location = New System.Drawing.Point(182, 162)
        ctrTextBoxX5.MaxLength = 100
        ctrTextBoxX5.Name = "ctrTextBoxXCondiciones"
        ctrTextBoxX5.PreventEnterBeep = True
        ctrTextBoxX5.Size = New System.Drawing.Size(294, 25)
        ctrTextBoxX5.TabIndex = 10
        ctrTextBoxX5.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX5.WatermarkText = "días hábiles, 20% 10 días, 50% 3 días, 1% mensual..."

        ctrLabelX12.BackColor = System.Drawing.Color.Transparent
        ctrLabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabelX12, Estilos.CLabelX)
        ctrLabelX12.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabelX12.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabelX12.Location = New System.Drawing.Point(40, 162)
        ctrLabelX12.Name = "ctrLabelX12"
        ctrLabelX12.Size = New System.Drawing.Size(130, 18)
        ctrLabelX12.TabIndex = 9
        ctrLabelX12.Text = "Condiciones"

        ctrLabel16.BackColor = System.Drawing.Color.Transparent
        ctrLabel16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel16, "")
        ctrLabel16.Font = New System.Drawing.Font("", 9.75!)
        ctrLabel16.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel16.Location = New System.Drawing.Point(22, 138)
        ctrLabel16.Name = "ctrLabel16"
        ctrLabel16.Size = New System.Drawing.Size(163, 18)
        ctrLabel16.Symbol = CuentasPorPagar_Proveedores.EtiquetaInfoPago
        ctrLabel16.SymbolSize = 15.0!
        ctrLabel16.TabIndex = 8
        ctrLabel16.Tag = "G0003xC"
        ctrLabel16.Text = "Forma de pago"

        ctrGuión18.AutoValidar = True
        ctrGuión18.BackgroundStyle.Class = "TextBoxBorder"
        ctrGuión18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrGuión18.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrGuión18, Estilos.CTextBoxX)
        ctrGuión18.FocusHighlightEnabled = True
        ctrGuión18.ForeColor = System.Drawing.SystemColors.ControlText
        ctrGuión18.Location = New System.Drawing.Point(288, 310)
        ctrGuión18.Mask = "00-00"
        ctrGuión18.Name = "ctrGuion18"
        ctrGuión18.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        ctrGuión18.Size = New System.Drawing.Size(100, 24)
        ctrGuión18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        ctrGuión18.TabIndex = 25
        ctrGuión18.Tag = "G0003xC"
        ctrGuión18.Text = "G0003xC"
        ctrGuión18.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        ctrGuión18.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic)

        ctrTextBoxX11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrTextBoxX11.AutoSelectAll = True
        ctrTextBoxX11.BackColor = System.Drawing.Color.White
        ctrTextBoxX11.Border.Class = "TextBoxBorder"
        ctrTextBoxX11.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX11.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX11, Estilos.CTextBoxX)
        ctrTextBoxX11.FocusHighlightEnabled = True
        ctrTextBoxX11.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX11.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX11.Location = New System.Drawing.Point(182, 76)
        ctrTextBoxX11.MaxLength = 100
        ctrTextBoxX11.Name = "ctrTextBoxXRazón_social"
        ctrTextBoxX11.PreventEnterBeep = True
        ctrTextBoxX11.Size = New System.Drawing.Size(480, 25)
        ctrTextBoxX11.TabIndex = 5
        ctrTextBoxX11.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX11.WatermarkText = "Nombre fiscal legal..."

        ctrOchoDígitos18.AutoValidar = True
        ctrOchoDígitos18.BackgroundStyle.Class = "TextBoxBorder"
        ctrOchoDígitos18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrOchoDígitos18.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrOchoDígitos18, Estilos.CTextBoxX)
        ctrOchoDígitos18.FocusHighlightEnabled = True
        ctrOchoDígitos18.ForeColor = System.Drawing.SystemColors.ControlText
        ctrOchoDígitos18.Location = New System.Drawing.Point(182, 310)
        ctrOchoDígitos18.Mask = "00-00"
        ctrOchoDígitos18.Name = "ctrGuion18"
        ctrOchoDígitos18.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        ctrOchoDígitos18.Size = New System.Drawing.Size(100, 24)
        ctrOchoDígitos18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        ctrOchoDígitos18.TabIndex = 24
        ctrOchoDígitos18.Tag = "G0003xC"
        ctrOchoDígitos18.Text = "G0003xC"
        ctrOchoDígitos18.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        ctrOchoDígitos18.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic)

        ctrLabel24.BackColor = System.Drawing.Color.Transparent
        ctrLabel24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel24, Estilos.CLabelX)
        ctrLabel24.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabel24.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel24.Location = New System.Drawing.Point(40, 76)
        ctrLabel24.Name = "ctrLabel24"
        ctrLabel24.Size = New System.Drawing.Size(130, 18)
        ctrLabel24.TabIndex = 4
        ctrLabel24.Text = "Razón social"

        ctrLabelX23.BackColor = System.Drawing.Color.Transparent
        ctrLabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabelX23, Estilos.CLabelX)
        ctrLabelX23.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabelX23.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabelX23.Location = New System.Drawing.Point(40, 310)
        ctrLabelX23.Name = "ctrLabelX23"
        ctrLabelX23.Size = New System.Drawing.Size(130, 18)
        ctrLabelX23.TabIndex = 23
        ctrLabelX23.Text = "RFC:"

        ctrLabel20.BackColor = System.Drawing.Color.Transparent
        ctrLabel20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel20, "")
        ctrLabel20.Font = New System.Drawing.Font("", 9.75!)
        ctrLabel20.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel20.Location = New System.Drawing.Point(22, 286)
        ctrLabel20.Name = "ctrLabel20"
        ctrLabel20.Size = New System.Drawing.Size(163, 18)
        ctrLabel20.Symbol = CuentasPorPagar_Proveedores.EtiquetaMisProductos
        ctrLabel20.SymbolSize = 15.0!
        ctrLabel20.TabIndex = 22
        ctrLabel20.Tag = "G0003xC"
        ctrLabel20.Text = "Identificación fiscal"

        ctrLabel13.BackColor = System.Drawing.Color.Transparent
        ctrLabel13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel13, Estilos.CLabelX)
        ctrLabel13.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabel13.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel13.Location = New System.Drawing.Point(40, 45)
        ctrLabel13.Name = "ctrLabel13"
        ctrLabel13.Size = New System.Drawing.Size(130, 18)
        ctrLabel13.TabIndex = 0
        ctrLabel13.Text = "Clave fiscal"

        ctrTextBoxXComentarios.AutoSelectAll = True
        ctrTextBoxXComentarios.BackColor = System.Drawing.Color.White
        ctrTextBoxXComentarios.Border.Class = "TextBoxBorder"
        ctrTextBoxXComentarios.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxXComentarios.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxXComentarios.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxXComentarios, Estilos.CTextBoxX)
        ctrTextBoxXComentarios.FocusHighlightEnabled = True
        ctrTextBoxXComentarios.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxXComentarios.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxXComentarios.Location = New System.Drawing.Point(182, 256)
        ctrTextBoxXComentarios.MaxLength = 50
        ctrTextBoxXComentarios.Name = "ctrTextBoxXComentarios"
        ctrTextBoxXComentarios.PreventEnterBeep = True
        ctrTextBoxXComentarios.Size = New System.Drawing.Size(272, 25)
        ctrTextBoxXComentarios.TabIndex = 20
        ctrTextBoxXComentarios.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxXComentarios.WatermarkText = "Datos de interés sobre el(los) contacto(s) o proveedor..."

        ctrLabel14.BackColor = System.Drawing.Color.Transparent
        ctrLabel14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel14, Estilos.CLabelX)
        ctrLabel14.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabel14.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel14.Location = New System.Drawing.Point(40, 194)
        ctrLabel14.Name = "ctrLabel14"
        ctrLabel14.Size = New System.Drawing.Size(130, 18)
        ctrLabel14.TabIndex = 13
        ctrLabel14.Text = "Teléfono"

        ctrLabel15.BackColor = System.Drawing.Color.Transparent
        ctrLabel15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel15, Estilos.CLabelX)
        ctrLabel15.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabel15.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel15.Location = New System.Drawing.Point(40, 256)
        ctrLabel15.Name = "ctrLabel15"
        ctrLabel15.Size = New System.Drawing.Size(130, 18)
        ctrLabel15.TabIndex = 19
        ctrLabel15.Text = "Comentarios:"

        ctrEnteroXDíasPlazoCrédito.BackgroundStyle.Class = "DateTimeInputBackground"
        ctrEnteroXDíasPlazoCrédito.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEnteroXDíasPlazoCrédito.ButtonCustom.Enabled = False
        ctrEnteroXDíasPlazoCrédito.ButtonCustom.Visible = True
        ctrEnteroXDíasPlazoCrédito.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        ctrEnteroXDíasPlazoCrédito.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEnteroXDíasPlazoCrédito.DisplayFormat = ZenriTor.JALRINIX.Módulos.Constantes.FormatoCódigoPostal
        ctrEstiloProvider.SetEstilo(ctrEnteroXDíasPlazoCrédito, Estilos.CEnteroX)
        ctrEnteroXDíasPlazoCrédito.FocusHighlightEnabled = True
        ctrEnteroXDíasPlazoCrédito.ForeColor = System.Drawing.SystemColors.ControlText
        ctrEnteroXDíasPlazoCrédito.Location = New System.Drawing.Point(182, 194)
        ctrEnteroXDíasPlazoCrédito.MaxValue = 99999
        ctrEnteroXDíasPlazoCrédito.MinValue = 0
        ctrEnteroXDíasPlazoCrédito.Name = "ctrEnteroXDíasPlazoCrédito"
        ctrEnteroXDíasPlazoCrédito.País = "MX"
        ctrEnteroXDíasPlazoCrédito.Size = New System.Drawing.Size(75, 25)
        ctrEnteroXDíasPlazoCrédito.TabIndex = 14
        ctrEnteroXDíasPlazoCrédito.Usuario = Nothing
        ctrEnteroXDíasPlazoCrédito.Verificado = False
        ctrEnteroXDíasPlazoCrédito.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic)
        ctrEnteroXDíasPlazoCrédito.WatermarkText = ""

        ctrTextBoxX8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrTextBoxX8.AutoSelectAll = True
        ctrTextBoxX8.BackColor = System.Drawing.Color.White
        ctrTextBoxX8.Border.Class = "TextBoxBorder"
        ctrTextBoxX8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX8.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX8, Estilos.CTextBoxX)
        ctrTextBoxX8.FocusHighlightEnabled = True
        ctrTextBoxX8.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX8.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX8.Location = New System.Drawing.Point(460, 225)
        ctrTextBoxX8.MaxLength = 50
        ctrTextBoxX8.Name = "ctrTextBoxX9"
        ctrTextBoxX8.PreventEnterBeep = True
        ctrTextBoxX8.Size = New System.Drawing.Size(202, 25)
        ctrTextBoxX8.TabIndex = 18
        ctrTextBoxX8.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX8.WatermarkText = "Ingresar 5-10 dígitos. Opcionales..."

        ctrTextBoxX7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ctrTextBoxX7.AutoSelectAll = True
        ctrTextBoxX7.BackColor = System.Drawing.Color.White
        ctrTextBoxX7.Border.Class = "TextBoxBorder"
        ctrTextBoxX7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX7.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX7, Estilos.CTextBoxX)
        ctrTextBoxX7.FocusHighlightEnabled = True
        ctrTextBoxX7.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX7.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX7.Location = New System.Drawing.Point(263, 194)
        ctrTextBoxX7.MaxLength = 50
        ctrTextBoxX7.Name = "ctrTextBoxX_TeléfonoPrincipalEtiqueta"
        ctrTextBoxX7.PreventEnterBeep = True
        ctrTextBoxX7.Size = New System.Drawing.Size(399, 25)
        ctrTextBoxX7.TabIndex = 15
        ctrTextBoxX7.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX7.WatermarkText = "Trabajo oficina Laura, Celular Rosa, Trabajo casa, Móvil, Celular Beto..."

        ctrTextBoxX16.AutoSelectAll = True
        ctrTextBoxX16.BackColor = System.Drawing.Color.White
        ctrTextBoxX16.Border.Class = "TextBoxBorder"
        ctrTextBoxX16.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTextBoxX16.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctrTextBoxX16.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        ctrEstiloProvider.SetEstilo(ctrTextBoxX16, Estilos.CTextBoxX)
        ctrTextBoxX16.FocusHighlightEnabled = True
        ctrTextBoxX16.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX16.ForeColor = System.Drawing.SystemColors.ControlText
        ctrTextBoxX16.Location = New System.Drawing.Point(182, 225)
        ctrTextBoxX16.MaxLength = 50
        ctrTextBoxX16.Name = "ctrTextBoxXDirecciónCorreo"
        ctrTextBoxX16.PreventEnterBeep = True
        ctrTextBoxX16.Size = New System.Drawing.Size(272, 25)
        ctrTextBoxX16.TabIndex = 17
        ctrTextBoxX16.WatermarkFont = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctrTextBoxX16.WatermarkText = "juan@correo.example, ana@correo.example..."

        ctrLabel21.BackColor = System.Drawing.Color.Transparent
        ctrLabel21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrLabel21, Estilos.CLabelX)
        ctrLabel21.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        ctrLabel21.ForeColor = System.Drawing.SystemColors.ControlText
        ctrLabel21.Location = New System.Drawing.Point(40, 225)
        ctrLabel21.Name = "ctrLabel21"
        ctrLabel21.Size = New System.Drawing.Size(130, 18)
        ctrLabel21.TabIndex = 16
        ctrLabel21.Text = "Correo electrónico"

        ctrEstiloProvider.SetEstilo(ctrBackgroundWorker, Nothing)

        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(694, 621)
        Me.Controls.Add(ctrSeparatorInfoTítulo)
        Me.F10Botón = ctrButtonXGuardar
        Me.HelpButton = False
        Me.HelpId = "G0003xC"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Proveedores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(ctrStatusBar, 0)
        Me.Controls.SetChildIndex(ctrSeparatorInfoTítulo, 0)
        Me.Controls.SetChildIndex(ctrAviso, 0)
        Me.Controls.SetChildIndex(ctrInformationBar, 0)
        Me.Controls.SetChildIndex(ctrToolBar, 0)
        Me.Controls.SetChildIndex(ctrPanelWorkArea, 0)
        CType(ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        ctrPanelWorkArea.ResumeLayout(False)
        ctrSeparatorInfoTítulo.ResumeLayout(False)
        ctrPanelContactos.ResumeLayout(False)
        ctrPanelContactos.PerformLayout()
        CType(ctrEnteroX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ctrEnteroXDíasPlazoCrédito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
