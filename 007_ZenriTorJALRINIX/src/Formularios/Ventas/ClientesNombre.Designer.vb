Namespace Formularios.Ventas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientesNombre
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientesNombre))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombreMoral = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrTipoCliente = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.ctrPanelNombres = New DevComponents.DotNetBar.PanelEx()
        Me.ctrPanelMoral = New DevComponents.DotNetBar.PanelEx()
        Me.ctrPanelFísica = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAM = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrAP = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.ctrPanelNombres.SuspendLayout()
        Me.ctrPanelMoral.SuspendLayout()
        Me.ctrPanelFísica.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(559, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = resources.GetString("ctrToolItemDescription.Text")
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
        'ctrToolItemEspeciales
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, resources.GetString("ctrToolItemEspeciales.Estilo"))
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 290)
        Me.ctrStatusBar.Size = New System.Drawing.Size(559, 25)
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
        Me.ctrInformationBar.Size = New System.Drawing.Size(559, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(559, 151)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Empresas
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = resources.GetString("ctrInformationItemTítulo.Text")
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.ImagenInformación
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 247)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(559, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(462, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(361, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "Guardar"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.Estilo"))
        Me.LabelX7.Font = New System.Drawing.Font(resources.GetString("LabelX7.Font"), 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(19, 10)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(95, 18)
        Me.LabelX7.TabIndex = 0
        Me.LabelX7.Text = "Nombre"
        '
        'ctrNombreMoral
        '
        Me.ctrNombreMoral.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombreMoral.AutoSelectAll = True
        Me.ctrNombreMoral.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNombreMoral.Border.Class = "TextBoxBorder"
        Me.ctrNombreMoral.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombreMoral.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombreMoral.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreMoral, resources.GetString("ctrNombreMoral.Estilo"))
        Me.ctrNombreMoral.FocusHighlightEnabled = True
        Me.ctrNombreMoral.Font = New System.Drawing.Font(resources.GetString("ctrNombreMoral.Font"), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreMoral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombreMoral.Location = New System.Drawing.Point(129, 10)
        Me.ctrNombreMoral.MaxLength = 100
        Me.ctrNombreMoral.Name = "ctrNombreMoral"
        Me.ctrNombreMoral.PreventEnterBeep = True
        Me.ctrNombreMoral.Size = New System.Drawing.Size(378, 25)
        Me.ctrNombreMoral.TabIndex = 3
        Me.ctrNombreMoral.WatermarkFont = New System.Drawing.Font(resources.GetString("ctrNombreMoral.WatermarkFont"), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreMoral.WatermarkText = "Introduzca la razón social ó nombre completo de la persona física"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrTipoCliente)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelNombres)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(549, 141)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrTipoCliente
        '
        Me.ctrTipoCliente.AutoExpandOnFocus = True
        Me.ctrTipoCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipoCliente.DisplayMember = "Text"
        Me.ctrTipoCliente.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipoCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipoCliente, resources.GetString("ctrTipoCliente.Estilo"))
        Me.ctrTipoCliente.Font = New System.Drawing.Font(resources.GetString("ctrTipoCliente.Font"), 9.75!)
        Me.ctrTipoCliente.ForeColor = System.Drawing.Color.Black
        Me.ctrTipoCliente.FormattingEnabled = True
        Me.ctrTipoCliente.ItemHeight = 20
        Me.ctrTipoCliente.Items.AddRange(New Object() {Me.ComboItem2, Me.ComboItem1})
        Me.ctrTipoCliente.Location = New System.Drawing.Point(118, 18)
        Me.ctrTipoCliente.Name = "ctrTipoCliente"
        Me.ctrTipoCliente.Size = New System.Drawing.Size(223, 26)
        Me.ctrTipoCliente.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrTipoCliente.TabIndex = 1
        Me.ctrTipoCliente.WatermarkFont = New System.Drawing.Font(resources.GetString("ctrTipoCliente.WatermarkFont"), 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTipoCliente.WatermarkText = "Seleccione el tipo de cliente"
        '
        'ComboItem1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ComboItem1, Nothing)
        Me.ComboItem1.Text = "Persona moral"
        '
        'ComboItem2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ComboItem2, Nothing)
        Me.ComboItem2.Text = "Persona física"
        '
        'ctrPanelNombres
        '
        Me.ctrPanelNombres.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ctrPanelNombres.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelNombres.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrPanelNombres.Controls.Add(Me.ctrPanelMoral)
        Me.ctrPanelNombres.Controls.Add(Me.ctrPanelFísica)
        Me.ctrPanelNombres.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelNombres, Nothing)
        Me.ctrPanelNombres.Location = New System.Drawing.Point(17, 50)
        Me.ctrPanelNombres.Name = "ctrPanelNombres"
        Me.ctrPanelNombres.Size = New System.Drawing.Size(519, 78)
        Me.ctrPanelNombres.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelNombres.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelNombres.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelNombres.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrPanelNombres.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelNombres.Style.GradientAngle = 90
        Me.ctrPanelNombres.TabIndex = 6
        '
        'ctrPanelMoral
        '
        Me.ctrPanelMoral.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelMoral.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrPanelMoral.Controls.Add(Me.ctrNombreMoral)
        Me.ctrPanelMoral.Controls.Add(Me.LabelX7)
        Me.ctrPanelMoral.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelMoral.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelMoral, Nothing)
        Me.ctrPanelMoral.Location = New System.Drawing.Point(0, 68)
        Me.ctrPanelMoral.Name = "ctrPanelMoral"
        Me.ctrPanelMoral.Size = New System.Drawing.Size(519, 49)
        Me.ctrPanelMoral.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelMoral.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelMoral.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelMoral.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrPanelMoral.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelMoral.Style.GradientAngle = 90
        Me.ctrPanelMoral.TabIndex = 14
        Me.ctrPanelMoral.Visible = False
        '
        'ctrPanelFísica
        '
        Me.ctrPanelFísica.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelFísica.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrPanelFísica.Controls.Add(Me.LabelX4)
        Me.ctrPanelFísica.Controls.Add(Me.LabelX3)
        Me.ctrPanelFísica.Controls.Add(Me.ctrAM)
        Me.ctrPanelFísica.Controls.Add(Me.ctrAP)
        Me.ctrPanelFísica.Controls.Add(Me.ctrNombre)
        Me.ctrPanelFísica.Controls.Add(Me.LabelX2)
        Me.ctrPanelFísica.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelFísica.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelFísica, Nothing)
        Me.ctrPanelFísica.Location = New System.Drawing.Point(0, 0)
        Me.ctrPanelFísica.Name = "ctrPanelFísica"
        Me.ctrPanelFísica.Size = New System.Drawing.Size(519, 68)
        Me.ctrPanelFísica.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelFísica.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelFísica.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelFísica.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrPanelFísica.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelFísica.Style.GradientAngle = 90
        Me.ctrPanelFísica.TabIndex = 0
        '
        'ctrAM
        '
        Me.ctrAM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAM.AutoSelectAll = True
        Me.ctrAM.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrAM.Border.Class = "TextBoxBorder"
        Me.ctrAM.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAM.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrAM.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAM, resources.GetString("ctrAM.Estilo"))
        Me.ctrAM.FocusHighlightEnabled = True
        Me.ctrAM.Font = New System.Drawing.Font(resources.GetString("ctrAM.Font"), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrAM.Location = New System.Drawing.Point(347, 34)
        Me.ctrAM.MaxLength = 35
        Me.ctrAM.Name = "ctrAM"
        Me.ctrAM.PreventEnterBeep = True
        Me.ctrAM.Size = New System.Drawing.Size(160, 25)
        Me.ctrAM.TabIndex = 6
        Me.ctrAM.WatermarkFont = New System.Drawing.Font(resources.GetString("ctrAM.WatermarkFont"), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAM.WatermarkText = "Apellido Materno"
        '
        'ctrAP
        '
        Me.ctrAP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAP.AutoSelectAll = True
        Me.ctrAP.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrAP.Border.Class = "TextBoxBorder"
        Me.ctrAP.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrAP.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAP, resources.GetString("ctrAP.Estilo"))
        Me.ctrAP.FocusHighlightEnabled = True
        Me.ctrAP.Font = New System.Drawing.Font(resources.GetString("ctrAP.Font"), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrAP.Location = New System.Drawing.Point(185, 34)
        Me.ctrAP.MaxLength = 35
        Me.ctrAP.Name = "ctrAP"
        Me.ctrAP.PreventEnterBeep = True
        Me.ctrAP.Size = New System.Drawing.Size(156, 25)
        Me.ctrAP.TabIndex = 5
        Me.ctrAP.WatermarkFont = New System.Drawing.Font(resources.GetString("ctrAP.WatermarkFont"), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAP.WatermarkText = "Apellido Paterno"
        '
        'ctrNombre
        '
        Me.ctrNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombre.AutoSelectAll = True
        Me.ctrNombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNombre.Border.Class = "TextBoxBorder"
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, resources.GetString("ctrNombre.Estilo"))
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font(resources.GetString("ctrNombre.Font"), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombre.Location = New System.Drawing.Point(19, 34)
        Me.ctrNombre.MaxLength = 30
        Me.ctrNombre.Name = "ctrNombre"
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.Size = New System.Drawing.Size(160, 25)
        Me.ctrNombre.TabIndex = 4
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font(resources.GetString("ctrNombre.WatermarkFont"), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = "Nombre(s)"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
        Me.LabelX2.Font = New System.Drawing.Font(resources.GetString("LabelX2.Font"), 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Location = New System.Drawing.Point(19, 10)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(95, 18)
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "Nombre"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Font = New System.Drawing.Font(resources.GetString("LabelX1.Font"), 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(17, 21)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(95, 18)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = resources.GetString("LabelX1.Text")
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Font = New System.Drawing.Font(resources.GetString("LabelX3.Font"), 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(185, 10)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(139, 18)
        Me.LabelX3.TabIndex = 7
        Me.LabelX3.Text = "Apellido Paterno"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.Estilo"))
        Me.LabelX4.Font = New System.Drawing.Font(resources.GetString("LabelX4.Font"), 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(347, 10)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(139, 18)
        Me.LabelX4.TabIndex = 8
        Me.LabelX4.Text = "Apellido Materno"
        '
        'ClientesNombre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(559, 315)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = "}8Y:Z5ZNET^0;4N81DMcdb\"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ClientesNombre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ctrPanelNombres.ResumeLayout(False)
        Me.ctrPanelMoral.ResumeLayout(False)
        Me.ctrPanelFísica.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrNombreMoral As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPanelNombres As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrPanelMoral As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrPanelFísica As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrAM As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrAP As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTipoCliente As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
