Namespace Formularios.Generales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Empresa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Empresa))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrRégimenFiscal = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPaís = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPáginaWeb = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrNúmeroInterior = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNúmeroExterior = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrRFC = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrCalle = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTeléfono2 = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.ctrNombreComercial = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTeléfono1 = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombreFiscal = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.ctrEstado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCódigoPostal = New ZenriTor.Core.Forms.Controles.CódigoPostalControl()
        Me.ctrMunicipio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrColonia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrCiudad = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrCódigoPostal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(694, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = "Compañía"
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
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 557)
        Me.ctrStatusBar.Size = New System.Drawing.Size(694, 25)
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
        Me.ctrInformationBar.Size = New System.Drawing.Size(694, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(694, 418)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Mantenimiento a Compañía"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources._16__Project__Steel__Blue_AllBlue
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 514)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(694, 43)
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
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(597, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cerrar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(496, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Guardar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrRégimenFiscal)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPaís)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPáginaWeb)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNúmeroInterior)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX13)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNúmeroExterior)
        Me.ctrShadowPanel.Controls.Add(Me.ctrRFC)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCalle)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX12)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTeléfono2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombreComercial)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTeléfono1)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX9)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombreFiscal)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX8)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX14)
        Me.ctrShadowPanel.Controls.Add(Me.ctrEstado)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX15)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX16)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCódigoPostal)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMunicipio)
        Me.ctrShadowPanel.Controls.Add(Me.ctrColonia)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCiudad)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX17)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Caja
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(684, 408)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrRégimenFiscal
        '
        Me.ctrRégimenFiscal.Activo = True
        Me.ctrRégimenFiscal.AutoSelectAll = True
        Me.ctrRégimenFiscal.BackColor = System.Drawing.Color.White
        Me.ctrRégimenFiscal.Border.Class = "TextBoxBorder"
        Me.ctrRégimenFiscal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRégimenFiscal.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrRégimenFiscal.ButtonCustom.Visible = True
        Me.ctrRégimenFiscal.CanBeEmpty = False
        Me.ctrRégimenFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrRégimenFiscal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRégimenFiscal, resources.GetString("ctrRégimenFiscal.Estilo"))
        Me.ctrRégimenFiscal.FocusHighlightEnabled = True
        Me.ctrRégimenFiscal.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRégimenFiscal.ForeColor = System.Drawing.Color.Black
        Me.ctrRégimenFiscal.HelpId = ""
        Me.ctrRégimenFiscal.Location = New System.Drawing.Point(410, 361)
        Me.ctrRégimenFiscal.MaxLength = 3
        Me.ctrRégimenFiscal.Name = "ctrRégimenFiscal"
        Me.ctrRégimenFiscal.PreventEnterBeep = True
        Me.ctrRégimenFiscal.RegistroSeleccionado = Nothing
        Me.ctrRégimenFiscal.Size = New System.Drawing.Size(60, 25)
        Me.ctrRégimenFiscal.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrRégimenFiscal.SuperToolTipControl = Me.ctrSuperTooltip
        Me.ctrRégimenFiscal.SuperToolTipField = "ClaveCliente"
        Me.ctrRégimenFiscal.SuperToolTipHeader = "Cliente Seleccionado"
        Me.ctrRégimenFiscal.TabIndex = 28
        Me.ctrRégimenFiscal.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRégimenFiscal.WatermarkText = "<Click aquí para Seleccionar>"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
        Me.LabelX2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX2.Location = New System.Drawing.Point(314, 362)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(90, 20)
        Me.LabelX2.TabIndex = 27
        Me.LabelX2.Text = "Régimen Fiscal"
        '
        'ctrPaís
        '
        Me.ctrPaís.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPaís.AutoSelectAll = True
        Me.ctrPaís.BackColor = System.Drawing.Color.White
        Me.ctrPaís.Border.Class = "TextBoxBorder"
        Me.ctrPaís.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPaís.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrPaís.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPaís, resources.GetString("ctrPaís.Estilo"))
        Me.ctrPaís.FocusHighlightEnabled = True
        Me.ctrPaís.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrPaís.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPaís.Location = New System.Drawing.Point(460, 224)
        Me.ctrPaís.MaxLength = 50
        Me.ctrPaís.Name = "ctrPaís"
        Me.ctrPaís.PreventEnterBeep = True
        Me.ctrPaís.Size = New System.Drawing.Size(202, 25)
        Me.ctrPaís.TabIndex = 17
        Me.ctrPaís.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrPaís.WatermarkText = "<ingrese página web>"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Font = New System.Drawing.Font("Trebuchet MS Negrita", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(22, 21)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(163, 18)
        Me.LabelX3.Symbol = ""
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 30
        Me.LabelX3.Tag = ""
        Me.LabelX3.Text = "Datos de la Compañía"
        '
        'ctrPáginaWeb
        '
        Me.ctrPáginaWeb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPáginaWeb.AutoSelectAll = True
        Me.ctrPáginaWeb.BackColor = System.Drawing.Color.White
        Me.ctrPáginaWeb.Border.Class = "TextBoxBorder"
        Me.ctrPáginaWeb.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPáginaWeb.ButtonCustom.Enabled = False
        Me.ctrPáginaWeb.ButtonCustom.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.Buscar
        Me.ctrPáginaWeb.ButtonCustom.Visible = True
        Me.ctrPáginaWeb.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctrPáginaWeb.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPáginaWeb, resources.GetString("ctrPáginaWeb.Estilo"))
        Me.ctrPáginaWeb.FocusHighlightEnabled = True
        Me.ctrPáginaWeb.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrPáginaWeb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPáginaWeb.Location = New System.Drawing.Point(182, 308)
        Me.ctrPáginaWeb.MaxLength = 50
        Me.ctrPáginaWeb.Name = "ctrPáginaWeb"
        Me.ctrPáginaWeb.PreventEnterBeep = True
        Me.ctrPáginaWeb.Size = New System.Drawing.Size(480, 25)
        Me.ctrPáginaWeb.TabIndex = 23
        Me.ctrPáginaWeb.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrPáginaWeb.WatermarkText = "<Ingrese la página web de la compañía>"
        '
        'ctrNúmeroInterior
        '
        Me.ctrNúmeroInterior.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNúmeroInterior.AutoSelectAll = True
        Me.ctrNúmeroInterior.BackColor = System.Drawing.Color.White
        Me.ctrNúmeroInterior.Border.Class = "TextBoxBorder"
        Me.ctrNúmeroInterior.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNúmeroInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNúmeroInterior.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmeroInterior, resources.GetString("ctrNúmeroInterior.Estilo"))
        Me.ctrNúmeroInterior.FocusHighlightEnabled = True
        Me.ctrNúmeroInterior.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNúmeroInterior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNúmeroInterior.Location = New System.Drawing.Point(575, 130)
        Me.ctrNúmeroInterior.MaxLength = 10
        Me.ctrNúmeroInterior.Name = "ctrNúmeroInterior"
        Me.ctrNúmeroInterior.PreventEnterBeep = True
        Me.ctrNúmeroInterior.Size = New System.Drawing.Size(87, 25)
        Me.ctrNúmeroInterior.TabIndex = 8
        Me.ctrNúmeroInterior.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNúmeroInterior.WatermarkText = "N.Int."
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX13, resources.GetString("LabelX13.Estilo"))
        Me.LabelX13.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX13.Location = New System.Drawing.Point(40, 308)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(130, 18)
        Me.LabelX13.TabIndex = 22
        Me.LabelX13.Text = "Ciudad"
        '
        'ctrNúmeroExterior
        '
        Me.ctrNúmeroExterior.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNúmeroExterior.AutoSelectAll = True
        Me.ctrNúmeroExterior.BackColor = System.Drawing.Color.White
        Me.ctrNúmeroExterior.Border.Class = "TextBoxBorder"
        Me.ctrNúmeroExterior.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNúmeroExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNúmeroExterior.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmeroExterior, resources.GetString("ctrNúmeroExterior.Estilo"))
        Me.ctrNúmeroExterior.FocusHighlightEnabled = True
        Me.ctrNúmeroExterior.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNúmeroExterior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNúmeroExterior.Location = New System.Drawing.Point(482, 130)
        Me.ctrNúmeroExterior.MaxLength = 10
        Me.ctrNúmeroExterior.Name = "ctrNúmeroExterior"
        Me.ctrNúmeroExterior.PreventEnterBeep = True
        Me.ctrNúmeroExterior.Size = New System.Drawing.Size(87, 25)
        Me.ctrNúmeroExterior.TabIndex = 7
        Me.ctrNúmeroExterior.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNúmeroExterior.WatermarkText = "N.Ext."
        '
        'ctrRFC
        '
        Me.ctrRFC.AutoSelectAll = True
        Me.ctrRFC.BackColor = System.Drawing.Color.White
        Me.ctrRFC.Border.Class = "TextBoxBorder"
        Me.ctrRFC.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrRFC.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRFC, resources.GetString("ctrRFC.Estilo"))
        Me.ctrRFC.FocusHighlightEnabled = True
        Me.ctrRFC.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRFC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrRFC.Location = New System.Drawing.Point(182, 362)
        Me.ctrRFC.MaxLength = 13
        Me.ctrRFC.Name = "ctrRFC"
        Me.ctrRFC.PreventEnterBeep = True
        Me.ctrRFC.Size = New System.Drawing.Size(117, 25)
        Me.ctrRFC.TabIndex = 26
        Me.ctrRFC.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRFC.WatermarkText = "<Ingrese RFC>"
        '
        'ctrCalle
        '
        Me.ctrCalle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCalle.AutoSelectAll = True
        Me.ctrCalle.BackColor = System.Drawing.Color.White
        Me.ctrCalle.Border.Class = "TextBoxBorder"
        Me.ctrCalle.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCalle.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCalle, resources.GetString("ctrCalle.Estilo"))
        Me.ctrCalle.FocusHighlightEnabled = True
        Me.ctrCalle.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCalle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCalle.Location = New System.Drawing.Point(182, 130)
        Me.ctrCalle.MaxLength = 100
        Me.ctrCalle.Name = "ctrCalle"
        Me.ctrCalle.PreventEnterBeep = True
        Me.ctrCalle.Size = New System.Drawing.Size(294, 25)
        Me.ctrCalle.TabIndex = 6
        Me.ctrCalle.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCalle.WatermarkText = "<Ingrese calle y altura>"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.Estilo"))
        Me.LabelX4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(40, 362)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(130, 18)
        Me.LabelX4.TabIndex = 25
        Me.LabelX4.Text = "RFC"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, resources.GetString("LabelX6.Estilo"))
        Me.LabelX6.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Location = New System.Drawing.Point(40, 130)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(130, 18)
        Me.LabelX6.TabIndex = 5
        Me.LabelX6.Text = "Calle y Número"
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX12, resources.GetString("LabelX12.Estilo"))
        Me.LabelX12.Font = New System.Drawing.Font("Trebuchet MS Negrita", 9.75!)
        Me.LabelX12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX12.Location = New System.Drawing.Point(22, 338)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(163, 18)
        Me.LabelX12.Symbol = ""
        Me.LabelX12.SymbolSize = 15.0!
        Me.LabelX12.TabIndex = 24
        Me.LabelX12.Tag = ""
        Me.LabelX12.Text = "Datos Fiscales"
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, resources.GetString("LabelX5.Estilo"))
        Me.LabelX5.Font = New System.Drawing.Font("Trebuchet MS Negrita", 9.75!)
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Location = New System.Drawing.Point(22, 106)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(163, 18)
        Me.LabelX5.Symbol = ""
        Me.LabelX5.SymbolSize = 15.0!
        Me.LabelX5.TabIndex = 4
        Me.LabelX5.Tag = ""
        Me.LabelX5.Text = "Dirección de la Compañía"
        '
        'ctrTeléfono2
        '
        Me.ctrTeléfono2.AutoValidar = True
        Me.ctrTeléfono2.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrTeléfono2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono2, resources.GetString("ctrTeléfono2.Estilo"))
        Me.ctrTeléfono2.FocusHighlightEnabled = True
        Me.ctrTeléfono2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono2.Location = New System.Drawing.Point(288, 278)
        Me.ctrTeléfono2.Mask = "00000"
        Me.ctrTeléfono2.Name = "ctrTeléfono2"
        Me.ctrTeléfono2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctrTeléfono2.Size = New System.Drawing.Size(100, 24)
        Me.ctrTeléfono2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTeléfono2.TabIndex = 21
        Me.ctrTeléfono2.Tag = ""
        Me.ctrTeléfono2.Text = ""
        Me.ctrTeléfono2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ctrTeléfono2.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrNombreComercial
        '
        Me.ctrNombreComercial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombreComercial.AutoSelectAll = True
        Me.ctrNombreComercial.BackColor = System.Drawing.Color.White
        Me.ctrNombreComercial.Border.Class = "TextBoxBorder"
        Me.ctrNombreComercial.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombreComercial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombreComercial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreComercial, resources.GetString("ctrNombreComercial.Estilo"))
        Me.ctrNombreComercial.FocusHighlightEnabled = True
        Me.ctrNombreComercial.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreComercial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombreComercial.Location = New System.Drawing.Point(182, 76)
        Me.ctrNombreComercial.MaxLength = 100
        Me.ctrNombreComercial.Name = "ctrNombreComercial"
        Me.ctrNombreComercial.PreventEnterBeep = True
        Me.ctrNombreComercial.Size = New System.Drawing.Size(480, 25)
        Me.ctrNombreComercial.TabIndex = 3
        Me.ctrNombreComercial.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreComercial.WatermarkText = "<Ingrese nombre comercial de compañía>"
        '
        'ctrTeléfono1
        '
        Me.ctrTeléfono1.AutoValidar = True
        Me.ctrTeléfono1.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrTeléfono1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTeléfono1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTeléfono1, resources.GetString("ctrTeléfono1.Estilo"))
        Me.ctrTeléfono1.FocusHighlightEnabled = True
        Me.ctrTeléfono1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTeléfono1.Location = New System.Drawing.Point(182, 278)
        Me.ctrTeléfono1.Mask = "00000"
        Me.ctrTeléfono1.Name = "ctrTeléfono1"
        Me.ctrTeléfono1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctrTeléfono1.Size = New System.Drawing.Size(100, 24)
        Me.ctrTeléfono1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTeléfono1.TabIndex = 20
        Me.ctrTeléfono1.Tag = ""
        Me.ctrTeléfono1.Text = ""
        Me.ctrTeléfono1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ctrTeléfono1.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.Estilo"))
        Me.LabelX7.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(40, 76)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(130, 18)
        Me.LabelX7.TabIndex = 2
        Me.LabelX7.Text = "Nombre Comercial"
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX9, resources.GetString("LabelX9.Estilo"))
        Me.LabelX9.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX9.Location = New System.Drawing.Point(40, 278)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(130, 18)
        Me.LabelX9.TabIndex = 19
        Me.LabelX9.Text = "Teléfonos"
        '
        'ctrNombreFiscal
        '
        Me.ctrNombreFiscal.AutoSelectAll = True
        Me.ctrNombreFiscal.BackColor = System.Drawing.Color.White
        Me.ctrNombreFiscal.Border.Class = "TextBoxBorder"
        Me.ctrNombreFiscal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombreFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombreFiscal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreFiscal, resources.GetString("ctrNombreFiscal.Estilo"))
        Me.ctrNombreFiscal.FocusHighlightEnabled = True
        Me.ctrNombreFiscal.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreFiscal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombreFiscal.Location = New System.Drawing.Point(182, 45)
        Me.ctrNombreFiscal.MaxLength = 100
        Me.ctrNombreFiscal.Name = "ctrNombreFiscal"
        Me.ctrNombreFiscal.PreventEnterBeep = True
        Me.ctrNombreFiscal.Size = New System.Drawing.Size(480, 25)
        Me.ctrNombreFiscal.TabIndex = 1
        Me.ctrNombreFiscal.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreFiscal.WatermarkText = "<Ingrese nombre fiscal de compañía>"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, resources.GetString("LabelX8.Estilo"))
        Me.LabelX8.Font = New System.Drawing.Font("Trebuchet MS Negrita", 9.75!)
        Me.LabelX8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX8.Location = New System.Drawing.Point(22, 254)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(163, 18)
        Me.LabelX8.Symbol = ""
        Me.LabelX8.SymbolSize = 15.0!
        Me.LabelX8.TabIndex = 18
        Me.LabelX8.Tag = ""
        Me.LabelX8.Text = "Contacto de la Compañía"
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX14, resources.GetString("LabelX14.Estilo"))
        Me.LabelX14.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX14.Location = New System.Drawing.Point(40, 45)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(130, 18)
        Me.LabelX14.TabIndex = 0
        Me.LabelX14.Text = "Nombre Fiscal"
        '
        'ctrEstado
        '
        Me.ctrEstado.AutoSelectAll = True
        Me.ctrEstado.BackColor = System.Drawing.Color.White
        Me.ctrEstado.Border.Class = "TextBoxBorder"
        Me.ctrEstado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstado.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEstado, resources.GetString("ctrEstado.Estilo"))
        Me.ctrEstado.FocusHighlightEnabled = True
        Me.ctrEstado.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEstado.Location = New System.Drawing.Point(182, 224)
        Me.ctrEstado.MaxLength = 50
        Me.ctrEstado.Name = "ctrEstado"
        Me.ctrEstado.PreventEnterBeep = True
        Me.ctrEstado.Size = New System.Drawing.Size(272, 25)
        Me.ctrEstado.TabIndex = 16
        Me.ctrEstado.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrEstado.WatermarkText = "<Ingrese estado>"
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX15, resources.GetString("LabelX15.Estilo"))
        Me.LabelX15.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX15.Location = New System.Drawing.Point(40, 162)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(130, 18)
        Me.LabelX15.TabIndex = 9
        Me.LabelX15.Text = "Teléfono 2"
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX16, resources.GetString("LabelX16.Estilo"))
        Me.LabelX16.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX16.Location = New System.Drawing.Point(40, 224)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(130, 18)
        Me.LabelX16.TabIndex = 15
        Me.LabelX16.Text = "Estado / País"
        '
        'ctrCódigoPostal
        '
        Me.ctrCódigoPostal.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrCódigoPostal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCódigoPostal.ButtonCustom.Enabled = False
        Me.ctrCódigoPostal.ButtonCustom.Visible = True
        Me.ctrCódigoPostal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrCódigoPostal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrCódigoPostal.DisplayFormat = ZenriTor.JALRINIX.Módulos.Constantes.FormatoCódigoPostal
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoPostal, resources.GetString("ctrCódigoPostal.Estilo"))
        Me.ctrCódigoPostal.FocusHighlightEnabled = True
        Me.ctrCódigoPostal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCódigoPostal.Location = New System.Drawing.Point(182, 162)
        Me.ctrCódigoPostal.MaxValue = 99999
        Me.ctrCódigoPostal.MinValue = 0
        Me.ctrCódigoPostal.Name = "ctrCódigoPostal"
        Me.ctrCódigoPostal.País = "MEX"
        Me.ctrCódigoPostal.Size = New System.Drawing.Size(75, 25)
        Me.ctrCódigoPostal.TabIndex = 10
        Me.ctrCódigoPostal.Usuario = Nothing
        Me.ctrCódigoPostal.Verificado = False
        Me.ctrCódigoPostal.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrCódigoPostal.WatermarkText = "<C.P.>"
        '
        'ctrMunicipio
        '
        Me.ctrMunicipio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMunicipio.AutoSelectAll = True
        Me.ctrMunicipio.BackColor = System.Drawing.Color.White
        Me.ctrMunicipio.Border.Class = "TextBoxBorder"
        Me.ctrMunicipio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMunicipio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrMunicipio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMunicipio, resources.GetString("ctrMunicipio.Estilo"))
        Me.ctrMunicipio.FocusHighlightEnabled = True
        Me.ctrMunicipio.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrMunicipio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrMunicipio.Location = New System.Drawing.Point(460, 193)
        Me.ctrMunicipio.MaxLength = 50
        Me.ctrMunicipio.Name = "ctrMunicipio"
        Me.ctrMunicipio.PreventEnterBeep = True
        Me.ctrMunicipio.Size = New System.Drawing.Size(202, 25)
        Me.ctrMunicipio.TabIndex = 14
        Me.ctrMunicipio.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrMunicipio.WatermarkText = "<Seleccione una colonia...>"
        '
        'ctrColonia
        '
        Me.ctrColonia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrColonia.AutoSelectAll = True
        Me.ctrColonia.BackColor = System.Drawing.Color.White
        Me.ctrColonia.Border.Class = "TextBoxBorder"
        Me.ctrColonia.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrColonia.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColonia, resources.GetString("ctrColonia.Estilo"))
        Me.ctrColonia.FocusHighlightEnabled = True
        Me.ctrColonia.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrColonia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrColonia.Location = New System.Drawing.Point(263, 162)
        Me.ctrColonia.MaxLength = 50
        Me.ctrColonia.Name = "ctrColonia"
        Me.ctrColonia.PreventEnterBeep = True
        Me.ctrColonia.Size = New System.Drawing.Size(399, 25)
        Me.ctrColonia.TabIndex = 11
        Me.ctrColonia.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrColonia.WatermarkText = "<Ingrese RFC>"
        '
        'ctrCiudad
        '
        Me.ctrCiudad.AutoSelectAll = True
        Me.ctrCiudad.BackColor = System.Drawing.Color.White
        Me.ctrCiudad.Border.Class = "TextBoxBorder"
        Me.ctrCiudad.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCiudad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCiudad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCiudad, resources.GetString("ctrCiudad.Estilo"))
        Me.ctrCiudad.FocusHighlightEnabled = True
        Me.ctrCiudad.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCiudad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCiudad.Location = New System.Drawing.Point(182, 193)
        Me.ctrCiudad.MaxLength = 50
        Me.ctrCiudad.Name = "ctrCiudad"
        Me.ctrCiudad.PreventEnterBeep = True
        Me.ctrCiudad.Size = New System.Drawing.Size(272, 25)
        Me.ctrCiudad.TabIndex = 13
        Me.ctrCiudad.WatermarkFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCiudad.WatermarkText = "<Ingrese ciudad>"
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX17, resources.GetString("LabelX17.Estilo"))
        Me.LabelX17.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.LabelX17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX17.Location = New System.Drawing.Point(40, 193)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(130, 18)
        Me.LabelX17.TabIndex = 12
        Me.LabelX17.Text = "Ciudad / Municipio"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'Empresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(694, 582)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Empresa"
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
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ctrShadowPanel.PerformLayout()
        CType(Me.ctrCódigoPostal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPaís As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPáginaWeb As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrNúmeroInterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNúmeroExterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrRFC As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrCalle As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTeléfono2 As Core.Forms.Controles.PhoneControl
    Friend WithEvents ctrNombreComercial As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTeléfono1 As Core.Forms.Controles.PhoneControl
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreFiscal As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEstado As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCódigoPostal As Core.Forms.Controles.CódigoPostalControl
    Friend WithEvents ctrMunicipio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrColonia As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrCiudad As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRégimenFiscal As Core.Forms.Controles.SearchTextBoxX
End Class
End Namespace
