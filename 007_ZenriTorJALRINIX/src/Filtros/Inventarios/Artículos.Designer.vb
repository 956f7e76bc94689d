Namespace Filtros.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Artículos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Artículos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrSoloExistencia = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrAlClasificación = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelClasificación = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrAlArtículo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelArtículo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrOrdenación = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.ctrIncluirSeries = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(684, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = resources.GetString("ctrToolItemDescription.Text")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.Estilo"))
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.Estilo"))
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.Estilo"))
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.Estilo"))
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.Estilo"))
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.Estilo"))
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.Estilo"))
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, resources.GetString("ctrToolItemEspeciales.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(684, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.Estilo"))
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.Estilo"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(684, 40)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(684, 297)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Capturar"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Catalogo
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(684, 43)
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
        Me.ctrCancelar.Location = New System.Drawing.Point(587, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cerrar"
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, resources.GetString("ctrAceptar.Estilo"))
        Me.ctrAceptar.Location = New System.Drawing.Point(486, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = ""
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = "&Aceptar"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, resources.GetString("LabelX10.Estilo"))
        Me.LabelX10.Location = New System.Drawing.Point(24, 24)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(132, 20)
        Me.LabelX10.TabIndex = 0
        Me.LabelX10.Text = "Ordenación"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, resources.GetString("LabelX11.Estilo"))
        Me.LabelX11.Location = New System.Drawing.Point(336, 66)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(71, 20)
        Me.LabelX11.TabIndex = 6
        Me.LabelX11.Text = "Del artículo:"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrIncluirSeries)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSoloExistencia)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlClasificación)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelClasificación)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlArtículo)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelArtículo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrOrdenación)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX10)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(674, 287)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrSoloExistencia
        '
        Me.ctrSoloExistencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSoloExistencia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSoloExistencia, resources.GetString("ctrSoloExistencia.Estilo"))
        Me.ctrSoloExistencia.Location = New System.Drawing.Point(162, 138)
        Me.ctrSoloExistencia.Name = "ctrSoloExistencia"
        Me.ctrSoloExistencia.OffText = "No"
        Me.ctrSoloExistencia.OnText = "Si"
        Me.ctrSoloExistencia.Size = New System.Drawing.Size(74, 22)
        Me.ctrSoloExistencia.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSoloExistencia.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrSoloExistencia.TabIndex = 11
        '
        'ctrAlClasificación
        '
        Me.ctrAlClasificación.Activo = False
        Me.ctrAlClasificación.AutoSelectAll = True
        Me.ctrAlClasificación.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrAlClasificación.Border.Class = "TextBoxBorder"
        Me.ctrAlClasificación.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlClasificación.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrAlClasificación.ButtonCustom.Visible = True
        Me.ctrAlClasificación.CanBeEmpty = True
        Me.ctrAlClasificación.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrAlClasificación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlClasificación, resources.GetString("ctrAlClasificación.Estilo"))
        Me.ctrAlClasificación.FocusHighlightEnabled = True
        Me.ctrAlClasificación.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlClasificación.ForeColor = System.Drawing.Color.Black
        Me.ctrAlClasificación.HelpId = "(vacio)"
        Me.ctrAlClasificación.Location = New System.Drawing.Point(162, 97)
        Me.ctrAlClasificación.MaxLength = 10
        Me.ctrAlClasificación.Name = "ctrAlClasificación"
        Me.ctrAlClasificación.PreventEnterBeep = True
        Me.ctrAlClasificación.RegistroSeleccionado = Nothing
        Me.ctrAlClasificación.Size = New System.Drawing.Size(130, 25)
        Me.ctrAlClasificación.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrAlClasificación.SuperToolTipControl = Nothing
        Me.ctrAlClasificación.SuperToolTipField = "(vacio)"
        Me.ctrAlClasificación.SuperToolTipHeader = "(vacio)"
        Me.ctrAlClasificación.TabIndex = 5
        Me.ctrAlClasificación.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlClasificación.WatermarkText = "Nombre del grupo"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, resources.GetString("LabelX5.Estilo"))
        Me.LabelX5.Location = New System.Drawing.Point(24, 97)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(99, 20)
        Me.LabelX5.TabIndex = 4
        Me.LabelX5.Text = "Al grupo:"
        '
        'ctrDelClasificación
        '
        Me.ctrDelClasificación.Activo = False
        Me.ctrDelClasificación.AutoSelectAll = True
        Me.ctrDelClasificación.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrDelClasificación.Border.Class = "TextBoxBorder"
        Me.ctrDelClasificación.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelClasificación.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrDelClasificación.ButtonCustom.Visible = True
        Me.ctrDelClasificación.CanBeEmpty = True
        Me.ctrDelClasificación.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrDelClasificación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelClasificación, resources.GetString("ctrDelClasificación.Estilo"))
        Me.ctrDelClasificación.FocusHighlightEnabled = True
        Me.ctrDelClasificación.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelClasificación.ForeColor = System.Drawing.Color.Black
        Me.ctrDelClasificación.HelpId = "(vacio)"
        Me.ctrDelClasificación.Location = New System.Drawing.Point(162, 66)
        Me.ctrDelClasificación.MaxLength = 10
        Me.ctrDelClasificación.Name = "ctrDelClasificación"
        Me.ctrDelClasificación.PreventEnterBeep = True
        Me.ctrDelClasificación.RegistroSeleccionado = Nothing
        Me.ctrDelClasificación.Size = New System.Drawing.Size(130, 25)
        Me.ctrDelClasificación.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDelClasificación.SuperToolTipControl = Nothing
        Me.ctrDelClasificación.SuperToolTipField = "(vacio)"
        Me.ctrDelClasificación.SuperToolTipHeader = "(vacio)"
        Me.ctrDelClasificación.TabIndex = 3
        Me.ctrDelClasificación.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelClasificación.WatermarkText = "Código"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Location = New System.Drawing.Point(24, 66)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(107, 20)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "Del grupo:"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(24, 138)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(132, 18)
        Me.LabelX3.TabIndex = 10
        Me.LabelX3.Text = "Incluir únicamente existencia"
        '
        'ctrAlArtículo
        '
        Me.ctrAlArtículo.Activo = False
        Me.ctrAlArtículo.AutoSelectAll = True
        Me.ctrAlArtículo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrAlArtículo.Border.Class = "TextBoxBorder"
        Me.ctrAlArtículo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlArtículo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrAlArtículo.ButtonCustom.Visible = True
        Me.ctrAlArtículo.CanBeEmpty = True
        Me.ctrAlArtículo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrAlArtículo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlArtículo, resources.GetString("ctrAlArtículo.Estilo"))
        Me.ctrAlArtículo.FocusHighlightEnabled = True
        Me.ctrAlArtículo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlArtículo.ForeColor = System.Drawing.Color.Black
        Me.ctrAlArtículo.HelpId = "(vacio)"
        Me.ctrAlArtículo.Location = New System.Drawing.Point(438, 96)
        Me.ctrAlArtículo.MaxLength = 20
        Me.ctrAlArtículo.Name = "ctrAlArtículo"
        Me.ctrAlArtículo.PreventEnterBeep = True
        Me.ctrAlArtículo.RegistroSeleccionado = Nothing
        Me.ctrAlArtículo.Size = New System.Drawing.Size(189, 25)
        Me.ctrAlArtículo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrAlArtículo.SuperToolTipControl = Nothing
        Me.ctrAlArtículo.SuperToolTipField = "(vacio)"
        Me.ctrAlArtículo.SuperToolTipHeader = "(vacio)"
        Me.ctrAlArtículo.TabIndex = 9
        Me.ctrAlArtículo.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlArtículo.WatermarkText = "Código del artículo"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
        Me.LabelX2.Location = New System.Drawing.Point(336, 96)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(63, 20)
        Me.LabelX2.TabIndex = 8
        Me.LabelX2.Text = "al artículo:"
        '
        'ctrDelArtículo
        '
        Me.ctrDelArtículo.Activo = False
        Me.ctrDelArtículo.AutoSelectAll = True
        Me.ctrDelArtículo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrDelArtículo.Border.Class = "TextBoxBorder"
        Me.ctrDelArtículo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelArtículo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrDelArtículo.ButtonCustom.Visible = True
        Me.ctrDelArtículo.CanBeEmpty = True
        Me.ctrDelArtículo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrDelArtículo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelArtículo, resources.GetString("ctrDelArtículo.Estilo"))
        Me.ctrDelArtículo.FocusHighlightEnabled = True
        Me.ctrDelArtículo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelArtículo.ForeColor = System.Drawing.Color.Black
        Me.ctrDelArtículo.HelpId = "(vacio)"
        Me.ctrDelArtículo.Location = New System.Drawing.Point(438, 66)
        Me.ctrDelArtículo.MaxLength = 20
        Me.ctrDelArtículo.Name = "ctrDelArtículo"
        Me.ctrDelArtículo.PreventEnterBeep = True
        Me.ctrDelArtículo.RegistroSeleccionado = Nothing
        Me.ctrDelArtículo.Size = New System.Drawing.Size(189, 25)
        Me.ctrDelArtículo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDelArtículo.SuperToolTipControl = Nothing
        Me.ctrDelArtículo.SuperToolTipField = "(vacio)"
        Me.ctrDelArtículo.SuperToolTipHeader = "(vacio)"
        Me.ctrDelArtículo.TabIndex = 7
        Me.ctrDelArtículo.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelArtículo.WatermarkText = "Código"
        '
        'ctrOrdenación
        '
        Me.ctrOrdenación.AutoExpandOnFocus = False
        Me.ctrOrdenación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrOrdenación.DisplayMember = "Text"
        Me.ctrOrdenación.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrOrdenación.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOrdenación, resources.GetString("ctrOrdenación.Estilo"))
        Me.ctrOrdenación.FormattingEnabled = True
        Me.ctrOrdenación.ItemHeight = 20
        Me.ctrOrdenación.Location = New System.Drawing.Point(162, 24)
        Me.ctrOrdenación.Name = "ctrOrdenación"
        Me.ctrOrdenación.Size = New System.Drawing.Size(130, 26)
        Me.ctrOrdenación.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrOrdenación.TabIndex = 1
        Me.ctrOrdenación.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrOrdenación.WatermarkText = "Ordenación"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'ctrIncluirSeries
        '
        Me.ctrIncluirSeries.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIncluirSeries, resources.GetString("ctrIncluirSeries.Estilo"))
        Me.ctrIncluirSeries.Location = New System.Drawing.Point(186, 240)
        Me.ctrIncluirSeries.Name = "ctrIncluirSeries"
        Me.ctrIncluirSeries.OffText = "No"
        Me.ctrIncluirSeries.OnText = "Si"
        Me.ctrIncluirSeries.Size = New System.Drawing.Size(74, 22)
        Me.ctrIncluirSeries.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrIncluirSeries.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrIncluirSeries.TabIndex = 22
        Me.ctrIncluirSeries.Value = True
        Me.ctrIncluirSeries.ValueObject = "Y"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, resources.GetString("LabelX6.Estilo"))
        Me.LabelX6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX6.Location = New System.Drawing.Point(24, 239)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(156, 18)
        Me.LabelX6.TabIndex = 21
        Me.LabelX6.Text = "Incluir listado de números de serie"
        '
        'Artículos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = "(vacio)"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Artículos"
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
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrOrdenación As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrAlArtículo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDelArtículo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDelClasificación As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAlClasificación As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSoloExistencia As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrIncluirSeries As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
