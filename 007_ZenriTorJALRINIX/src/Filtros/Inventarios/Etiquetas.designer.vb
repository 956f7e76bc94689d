Namespace Filtros.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Etiquetas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Etiquetas))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.ctrIniciarEtiqueta = New DevComponents.Editors.DoubleInput()
        Me.ctrPanelDocumentos = New DevComponents.DotNetBar.PanelEx()
        Me.ctrDelFolio = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrTipo = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPanelArtículos = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrAlArtículo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrDelClasificación = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelArtículo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrAlClasificación = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrOrigen = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrOrdenación = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrIniciarEtiqueta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelDocumentos.SuspendLayout()
        Me.ctrPanelArtículos.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolBar.Size = New System.Drawing.Size(684, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Configurar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.LitleStatusBar)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(684, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrInformationBar.Size = New System.Drawing.Size(684, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(684, 297)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.NegritasDobleBarra)
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Tamaño
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Iconos.Etiquetas32
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.PanelInferior)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(684, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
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
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrCancelar.Location = New System.Drawing.Point(587, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Botones_Cerrar
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrAceptar.Location = New System.Drawing.Point(486, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = ""
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Botones_Generar
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX10.Location = New System.Drawing.Point(24, 66)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(132, 20)
        Me.LabelX10.TabIndex = 2
        Me.LabelX10.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Generar
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX11.Location = New System.Drawing.Point(312, 0)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(71, 20)
        Me.LabelX11.TabIndex = 4
        Me.LabelX11.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Ordenar
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.LabelX8)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.ctrIniciarEtiqueta)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelDocumentos)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelArtículos)
        Me.ctrShadowPanel.Controls.Add(Me.ctrOrigen)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrOrdenación)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX10)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.InferiorIzquierda
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorSolidShadowPanel)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(674, 287)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX8.Location = New System.Drawing.Point(243, 210)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(61, 20)
        Me.LabelX8.TabIndex = 14
        Me.LabelX8.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_EtiquetasPor
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX7.Location = New System.Drawing.Point(24, 210)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(170, 20)
        Me.LabelX7.TabIndex = 13
        Me.LabelX7.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_PorLosPrimeros48
        '
        'ctrIniciarEtiqueta
        '
        '
        '
        '
        Me.ctrIniciarEtiqueta.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrIniciarEtiqueta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrIniciarEtiqueta.ButtonCustom.Enabled = False
        Me.ctrIniciarEtiqueta.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrIniciarEtiqueta.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrIniciarEtiqueta.DisplayFormat = Global.ZenriTor.JALRINIX.My.Resources.Tipos.Entero
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIniciarEtiqueta, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrIniciarEtiqueta.FocusHighlightEnabled = True
        Me.ctrIniciarEtiqueta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrIniciarEtiqueta.Increment = 1.0R
        Me.ctrIniciarEtiqueta.Location = New System.Drawing.Point(200, 210)
        Me.ctrIniciarEtiqueta.MaxValue = 100.0R
        Me.ctrIniciarEtiqueta.MinValue = 1.0R
        Me.ctrIniciarEtiqueta.Name = "ctrIniciarEtiqueta"
        Me.ctrIniciarEtiqueta.Size = New System.Drawing.Size(37, 25)
        Me.ctrIniciarEtiqueta.TabIndex = 12
        Me.ctrIniciarEtiqueta.Value = 1.0R
        Me.ctrIniciarEtiqueta.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrIniciarEtiqueta.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_IniciandoPor
        '
        'ctrPanelDocumentos
        '
        Me.ctrPanelDocumentos.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelDocumentos.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelDocumentos.Controls.Add(Me.ctrDelFolio)
        Me.ctrPanelDocumentos.Controls.Add(Me.ctrTipo)
        Me.ctrPanelDocumentos.Controls.Add(Me.LabelX3)
        Me.ctrPanelDocumentos.Controls.Add(Me.LabelX6)
        Me.ctrPanelDocumentos.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelDocumentos, Nothing)
        Me.ctrPanelDocumentos.Location = New System.Drawing.Point(24, 172)
        Me.ctrPanelDocumentos.Name = "ctrPanelDocumentos"
        Me.ctrPanelDocumentos.Size = New System.Drawing.Size(620, 32)
        Me.ctrPanelDocumentos.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelDocumentos.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelDocumentos.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelDocumentos.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelDocumentos.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelDocumentos.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrPanelDocumentos.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelDocumentos.Style.GradientAngle = 90
        Me.ctrPanelDocumentos.TabIndex = 5
        Me.ctrPanelDocumentos.Visible = False
        '
        'ctrDelFolio
        '
        Me.ctrDelFolio.Activo = False
        Me.ctrDelFolio.AutoSelectAll = True
        Me.ctrDelFolio.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrDelFolio.Border.Class = "TextBoxBorder"
        Me.ctrDelFolio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFolio.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrDelFolio.ButtonCustom.Visible = True
        Me.ctrDelFolio.CanBeEmpty = True
        Me.ctrDelFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrDelFolio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelFolio, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrDelFolio.FocusHighlightEnabled = True
        Me.ctrDelFolio.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelFolio.ForeColor = System.Drawing.Color.Black
        Me.ctrDelFolio.HelpId = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelFolio.Location = New System.Drawing.Point(414, 0)
        Me.ctrDelFolio.MaxLength = 10
        Me.ctrDelFolio.Name = "ctrDelFolio"
        Me.ctrDelFolio.PreventEnterBeep = True
        Me.ctrDelFolio.RegistroSeleccionado = Nothing
        Me.ctrDelFolio.Size = New System.Drawing.Size(130, 25)
        Me.ctrDelFolio.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDelFolio.SuperToolTipControl = Nothing
        Me.ctrDelFolio.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelFolio.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelFolio.TabIndex = 3
        Me.ctrDelFolio.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelFolio.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_IniciandoEn
        '
        'ctrTipo
        '
        Me.ctrTipo.AutoExpandOnFocus = False
        Me.ctrTipo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipo.DisplayMember = "Text"
        Me.ctrTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipo, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorFocus3DIlumined)
        Me.ctrTipo.FormattingEnabled = True
        Me.ctrTipo.ItemHeight = 20
        Me.ctrTipo.Location = New System.Drawing.Point(138, 0)
        Me.ctrTipo.Name = "ctrTipo"
        Me.ctrTipo.Size = New System.Drawing.Size(130, 26)
        Me.ctrTipo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTipo.TabIndex = 1
        Me.ctrTipo.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTipo.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Tipo
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX3.Location = New System.Drawing.Point(0, 0)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(31, 20)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_DesdeLaEtiquetaNúmero
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX6.Location = New System.Drawing.Point(312, 0)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(54, 20)
        Me.LabelX6.TabIndex = 2
        Me.LabelX6.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Folio
        '
        'ctrPanelArtículos
        '
        Me.ctrPanelArtículos.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelArtículos.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelArtículos.Controls.Add(Me.LabelX1)
        Me.ctrPanelArtículos.Controls.Add(Me.ctrAlArtículo)
        Me.ctrPanelArtículos.Controls.Add(Me.LabelX11)
        Me.ctrPanelArtículos.Controls.Add(Me.ctrDelClasificación)
        Me.ctrPanelArtículos.Controls.Add(Me.LabelX5)
        Me.ctrPanelArtículos.Controls.Add(Me.ctrDelArtículo)
        Me.ctrPanelArtículos.Controls.Add(Me.LabelX2)
        Me.ctrPanelArtículos.Controls.Add(Me.ctrAlClasificación)
        Me.ctrPanelArtículos.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelArtículos, Nothing)
        Me.ctrPanelArtículos.Location = New System.Drawing.Point(24, 108)
        Me.ctrPanelArtículos.Name = "ctrPanelArtículos"
        Me.ctrPanelArtículos.Size = New System.Drawing.Size(620, 58)
        Me.ctrPanelArtículos.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelArtículos.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelArtículos.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelArtículos.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelArtículos.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelArtículos.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrPanelArtículos.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelArtículos.Style.GradientAngle = 90
        Me.ctrPanelArtículos.TabIndex = 4
        Me.ctrPanelArtículos.Visible = False
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX1.Location = New System.Drawing.Point(0, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(107, 20)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_EtiquetasAl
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlArtículo, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrAlArtículo.FocusHighlightEnabled = True
        Me.ctrAlArtículo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlArtículo.ForeColor = System.Drawing.Color.Black
        Me.ctrAlArtículo.HelpId = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrAlArtículo.Location = New System.Drawing.Point(414, 30)
        Me.ctrAlArtículo.MaxLength = 20
        Me.ctrAlArtículo.Name = "ctrAlArtículo"
        Me.ctrAlArtículo.PreventEnterBeep = True
        Me.ctrAlArtículo.RegistroSeleccionado = Nothing
        Me.ctrAlArtículo.Size = New System.Drawing.Size(189, 25)
        Me.ctrAlArtículo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrAlArtículo.SuperToolTipControl = Nothing
        Me.ctrAlArtículo.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrAlArtículo.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrAlArtículo.TabIndex = 7
        Me.ctrAlArtículo.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlArtículo.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_IniciandoEn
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelClasificación, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrDelClasificación.FocusHighlightEnabled = True
        Me.ctrDelClasificación.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelClasificación.ForeColor = System.Drawing.Color.Black
        Me.ctrDelClasificación.HelpId = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelClasificación.Location = New System.Drawing.Point(138, 0)
        Me.ctrDelClasificación.MaxLength = 10
        Me.ctrDelClasificación.Name = "ctrDelClasificación"
        Me.ctrDelClasificación.PreventEnterBeep = True
        Me.ctrDelClasificación.RegistroSeleccionado = Nothing
        Me.ctrDelClasificación.Size = New System.Drawing.Size(130, 25)
        Me.ctrDelClasificación.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDelClasificación.SuperToolTipControl = Nothing
        Me.ctrDelClasificación.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelClasificación.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelClasificación.TabIndex = 1
        Me.ctrDelClasificación.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelClasificación.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_IniciandoEn
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX5.Location = New System.Drawing.Point(0, 31)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(99, 20)
        Me.LabelX5.TabIndex = 2
        Me.LabelX5.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_EtiquetasAl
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelArtículo, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrDelArtículo.FocusHighlightEnabled = True
        Me.ctrDelArtículo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelArtículo.ForeColor = System.Drawing.Color.Black
        Me.ctrDelArtículo.HelpId = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelArtículo.Location = New System.Drawing.Point(414, 0)
        Me.ctrDelArtículo.MaxLength = 20
        Me.ctrDelArtículo.Name = "ctrDelArtículo"
        Me.ctrDelArtículo.PreventEnterBeep = True
        Me.ctrDelArtículo.RegistroSeleccionado = Nothing
        Me.ctrDelArtículo.Size = New System.Drawing.Size(189, 25)
        Me.ctrDelArtículo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDelArtículo.SuperToolTipControl = Nothing
        Me.ctrDelArtículo.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelArtículo.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrDelArtículo.TabIndex = 5
        Me.ctrDelArtículo.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelArtículo.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_IniciandoEn
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX2.Location = New System.Drawing.Point(312, 30)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(63, 20)
        Me.LabelX2.TabIndex = 6
        Me.LabelX2.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_HastaLa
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlClasificación, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTor)
        Me.ctrAlClasificación.FocusHighlightEnabled = True
        Me.ctrAlClasificación.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlClasificación.ForeColor = System.Drawing.Color.Black
        Me.ctrAlClasificación.HelpId = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrAlClasificación.Location = New System.Drawing.Point(138, 31)
        Me.ctrAlClasificación.MaxLength = 10
        Me.ctrAlClasificación.Name = "ctrAlClasificación"
        Me.ctrAlClasificación.PreventEnterBeep = True
        Me.ctrAlClasificación.RegistroSeleccionado = Nothing
        Me.ctrAlClasificación.Size = New System.Drawing.Size(130, 25)
        Me.ctrAlClasificación.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrAlClasificación.SuperToolTipControl = Nothing
        Me.ctrAlClasificación.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrAlClasificación.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.ctrAlClasificación.TabIndex = 3
        Me.ctrAlClasificación.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlClasificación.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_IniciandoEn
        '
        'ctrOrigen
        '
        Me.ctrOrigen.AutoExpandOnFocus = False
        Me.ctrOrigen.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrOrigen.DisplayMember = "Text"
        Me.ctrOrigen.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOrigen, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorFocus3DIlumined)
        Me.ctrOrigen.FormattingEnabled = True
        Me.ctrOrigen.ItemHeight = 20
        Me.ctrOrigen.Location = New System.Drawing.Point(162, 24)
        Me.ctrOrigen.Name = "ctrOrigen"
        Me.ctrOrigen.Size = New System.Drawing.Size(237, 26)
        Me.ctrOrigen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrOrigen.TabIndex = 1
        Me.ctrOrigen.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrOrigen.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Origen
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorNegritas)
        Me.LabelX4.Location = New System.Drawing.Point(24, 24)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(123, 20)
        Me.LabelX4.TabIndex = 0
        Me.LabelX4.Text = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Etiquetar
        '
        'ctrOrdenación
        '
        Me.ctrOrdenación.AutoExpandOnFocus = False
        Me.ctrOrdenación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrOrdenación.DisplayMember = "Text"
        Me.ctrOrdenación.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrOrdenación.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOrdenación, Global.ZenriTor.JALRINIX.My.Resources.Multimedios.EstiloZenriTorFocus3DIlumined)
        Me.ctrOrdenación.FormattingEnabled = True
        Me.ctrOrdenación.ItemHeight = 20
        Me.ctrOrdenación.Location = New System.Drawing.Point(162, 66)
        Me.ctrOrdenación.Name = "ctrOrdenación"
        Me.ctrOrdenación.Size = New System.Drawing.Size(130, 26)
        Me.ctrOrdenación.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrOrdenación.TabIndex = 3
        Me.ctrOrdenación.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrOrdenación.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Textos.Etiquetas_Ordenación
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Etiquetas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.HelpID_StrEmpty
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Etiquetas"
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
        CType(Me.ctrIniciarEtiqueta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelDocumentos.ResumeLayout(False)
        Me.ctrPanelDocumentos.PerformLayout()
        Me.ctrPanelArtículos.ResumeLayout(False)
        Me.ctrPanelArtículos.PerformLayout()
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
    Friend WithEvents ctrDelClasificación As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAlClasificación As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrOrigen As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPanelArtículos As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrPanelDocumentos As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrDelFolio As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrTipo As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrIniciarEtiqueta As DevComponents.Editors.DoubleInput
End Class
End Namespace
