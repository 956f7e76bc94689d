Namespace Filtros.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Paquetes
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Paquetes))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrAlClasificación = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelClasificación = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrAlArtículo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelArtículo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrOrdenación = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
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
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, My.Resources.Idiomas.ag.hrp)
        Me.ctrToolBar.Size = New System.Drawing.Size(684, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, My.Resources.Idiomas.ag.hrq)
        Me.ctrToolItemDescription.Text = My.Resources.Idiomas.ag.hrr
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, My.Resources.Idiomas.ag.hrs)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, My.Resources.Idiomas.ag.hrs)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, My.Resources.Idiomas.ag.hrs)
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, My.Resources.Idiomas.ag.hrs)
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, My.Resources.Idiomas.ag.hrs)
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, My.Resources.Idiomas.ag.hrs)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, My.Resources.Idiomas.ag.hrs)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, My.Resources.Idiomas.ag.hrt)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(684, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, My.Resources.Idiomas.ag.hru)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, My.Resources.Idiomas.ag.hru)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, My.Resources.Idiomas.ag.hrv)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, My.Resources.Idiomas.ag.hru)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, My.Resources.Idiomas.ag.hru)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, My.Resources.Idiomas.ag.hru)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, My.Resources.Idiomas.ag.hru)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, My.Resources.Idiomas.ag.hru)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, My.Resources.Idiomas.ag.hru)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, My.Resources.Idiomas.ag.hrw)
        Me.ctrInformationBar.Size = New System.Drawing.Size(684, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, My.Resources.Idiomas.ag.hrx)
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
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, My.Resources.Idiomas.ag.hry)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, My.Resources.Idiomas.ag.hrz)
        Me.ctrInformationItemTítulo.Symbol = My.Resources.Idiomas.ag.hsa
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.Idiomas.ag.hsb
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, My.Resources.Idiomas.ag.hrq)
        Me.ctrInformationItemDescripción.Image = My.Resources.Imágenes.HechoEnVisualStudio
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, My.Resources.Idiomas.ag.hsc)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = My.Resources.Idiomas.ag.hsd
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
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, My.Resources.Idiomas.ag.hse)
        Me.ctrCancelar.Location = New System.Drawing.Point(587, 11)
        Me.ctrCancelar.Name = My.Resources.Idiomas.ag.hsf
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = My.Resources.Idiomas.ag.hek
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = My.Resources.Idiomas.ag.hsg
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, My.Resources.Idiomas.ag.hse)
        Me.ctrAceptar.Location = New System.Drawing.Point(486, 11)
        Me.ctrAceptar.Name = My.Resources.Idiomas.ag.hsh
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = My.Resources.Idiomas.ag.hhc
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = My.Resources.Idiomas.ag.hsi
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, My.Resources.Idiomas.ag.hsj)
        Me.LabelX10.Location = New System.Drawing.Point(24, 24)
        Me.LabelX10.Name = My.Resources.Idiomas.ag.hsk
        Me.LabelX10.Size = New System.Drawing.Size(132, 20)
        Me.LabelX10.TabIndex = 0
        Me.LabelX10.Text = My.Resources.Idiomas.ag.hxt
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, My.Resources.Idiomas.ag.hsj)
        Me.LabelX11.Location = New System.Drawing.Point(336, 66)
        Me.LabelX11.Name = My.Resources.Idiomas.ag.hvi
        Me.LabelX11.Size = New System.Drawing.Size(71, 20)
        Me.LabelX11.TabIndex = 6
        Me.LabelX11.Text = My.Resources.Idiomas.ag.ibe
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlClasificación)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelClasificación)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, My.Resources.Idiomas.ag.hsm)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = My.Resources.Idiomas.ag.him
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(674, 287)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrAlClasificación
        '
        Me.ctrAlClasificación.Activo = False
        Me.ctrAlClasificación.AutoSelectAll = True
        Me.ctrAlClasificación.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrAlClasificación.Border.Class = My.Resources.Idiomas.ag.hdw
        Me.ctrAlClasificación.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrAlClasificación.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrAlClasificación.ButtonCustom.Visible = True
        Me.ctrAlClasificación.CanBeEmpty = True
        Me.ctrAlClasificación.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrAlClasificación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlClasificación, My.Resources.Idiomas.ag.hti)
        Me.ctrAlClasificación.FocusHighlightEnabled = True
        Me.ctrAlClasificación.Font = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlClasificación.ForeColor = System.Drawing.Color.Black
        Me.ctrAlClasificación.HelpId = My.Resources.Idiomas.ag.hen
        Me.ctrAlClasificación.Location = New System.Drawing.Point(162, 97)
        Me.ctrAlClasificación.MaxLength = 10
        Me.ctrAlClasificación.Name = My.Resources.Idiomas.ag.icd
        Me.ctrAlClasificación.PreventEnterBeep = True
        Me.ctrAlClasificación.RegistroSeleccionado = Nothing
        Me.ctrAlClasificación.Size = New System.Drawing.Size(130, 25)
        Me.ctrAlClasificación.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrAlClasificación.SuperToolTipControl = Nothing
        Me.ctrAlClasificación.SuperToolTipField = My.Resources.Idiomas.ag.hen
        Me.ctrAlClasificación.SuperToolTipHeader = My.Resources.Idiomas.ag.hen
        Me.ctrAlClasificación.TabIndex = 5
        '
        '
        '
        Me.ctrAlClasificación.WatermarkFont = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlClasificación.WatermarkText = My.Resources.Idiomas.ag.ice
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, My.Resources.Idiomas.ag.hsj)
        Me.LabelX5.Location = New System.Drawing.Point(24, 97)
        Me.LabelX5.Name = My.Resources.Idiomas.ag.hvk
        Me.LabelX5.Size = New System.Drawing.Size(99, 20)
        Me.LabelX5.TabIndex = 4
        Me.LabelX5.Text = My.Resources.Idiomas.ag.icf
        '
        'ctrDelClasificación
        '
        Me.ctrDelClasificación.Activo = False
        Me.ctrDelClasificación.AutoSelectAll = True
        Me.ctrDelClasificación.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrDelClasificación.Border.Class = My.Resources.Idiomas.ag.hdw
        Me.ctrDelClasificación.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrDelClasificación.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrDelClasificación.ButtonCustom.Visible = True
        Me.ctrDelClasificación.CanBeEmpty = True
        Me.ctrDelClasificación.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrDelClasificación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelClasificación, My.Resources.Idiomas.ag.hti)
        Me.ctrDelClasificación.FocusHighlightEnabled = True
        Me.ctrDelClasificación.Font = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelClasificación.ForeColor = System.Drawing.Color.Black
        Me.ctrDelClasificación.HelpId = My.Resources.Idiomas.ag.hen
        Me.ctrDelClasificación.Location = New System.Drawing.Point(162, 66)
        Me.ctrDelClasificación.MaxLength = 10
        Me.ctrDelClasificación.Name = My.Resources.Idiomas.ag.icg
        Me.ctrDelClasificación.PreventEnterBeep = True
        Me.ctrDelClasificación.RegistroSeleccionado = Nothing
        Me.ctrDelClasificación.Size = New System.Drawing.Size(130, 25)
        Me.ctrDelClasificación.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDelClasificación.SuperToolTipControl = Nothing
        Me.ctrDelClasificación.SuperToolTipField = My.Resources.Idiomas.ag.hen
        Me.ctrDelClasificación.SuperToolTipHeader = My.Resources.Idiomas.ag.hen
        Me.ctrDelClasificación.TabIndex = 3
        '
        '
        '
        Me.ctrDelClasificación.WatermarkFont = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelClasificación.WatermarkText = My.Resources.Idiomas.ag.ich
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, My.Resources.Idiomas.ag.hsj)
        Me.LabelX1.Location = New System.Drawing.Point(24, 66)
        Me.LabelX1.Name = My.Resources.Idiomas.ag.hij
        Me.LabelX1.Size = New System.Drawing.Size(107, 20)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = My.Resources.Idiomas.ag.ici
        '
        'ctrAlArtículo
        '
        Me.ctrAlArtículo.Activo = False
        Me.ctrAlArtículo.AutoSelectAll = True
        Me.ctrAlArtículo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrAlArtículo.Border.Class = My.Resources.Idiomas.ag.hdw
        Me.ctrAlArtículo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrAlArtículo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrAlArtículo.ButtonCustom.Visible = True
        Me.ctrAlArtículo.CanBeEmpty = True
        Me.ctrAlArtículo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrAlArtículo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlArtículo, My.Resources.Idiomas.ag.hti)
        Me.ctrAlArtículo.FocusHighlightEnabled = True
        Me.ctrAlArtículo.Font = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlArtículo.ForeColor = System.Drawing.Color.Black
        Me.ctrAlArtículo.HelpId = My.Resources.Idiomas.ag.hen
        Me.ctrAlArtículo.Location = New System.Drawing.Point(438, 96)
        Me.ctrAlArtículo.MaxLength = 20
        Me.ctrAlArtículo.Name = My.Resources.Idiomas.ag.ick
        Me.ctrAlArtículo.PreventEnterBeep = True
        Me.ctrAlArtículo.RegistroSeleccionado = Nothing
        Me.ctrAlArtículo.Size = New System.Drawing.Size(189, 25)
        Me.ctrAlArtículo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrAlArtículo.SuperToolTipControl = Nothing
        Me.ctrAlArtículo.SuperToolTipField = My.Resources.Idiomas.ag.hen
        Me.ctrAlArtículo.SuperToolTipHeader = My.Resources.Idiomas.ag.hen
        Me.ctrAlArtículo.TabIndex = 9
        '
        '
        '
        Me.ctrAlArtículo.WatermarkFont = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAlArtículo.WatermarkText = My.Resources.Idiomas.ag.icl
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, My.Resources.Idiomas.ag.hsj)
        Me.LabelX2.Location = New System.Drawing.Point(336, 96)
        Me.LabelX2.Name = My.Resources.Idiomas.ag.hic
        Me.LabelX2.Size = New System.Drawing.Size(63, 20)
        Me.LabelX2.TabIndex = 8
        Me.LabelX2.Text = My.Resources.Idiomas.ag.icm
        '
        'ctrDelArtículo
        '
        Me.ctrDelArtículo.Activo = False
        Me.ctrDelArtículo.AutoSelectAll = True
        Me.ctrDelArtículo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrDelArtículo.Border.Class = My.Resources.Idiomas.ag.hdw
        Me.ctrDelArtículo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrDelArtículo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrDelArtículo.ButtonCustom.Visible = True
        Me.ctrDelArtículo.CanBeEmpty = True
        Me.ctrDelArtículo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrDelArtículo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelArtículo, My.Resources.Idiomas.ag.hti)
        Me.ctrDelArtículo.FocusHighlightEnabled = True
        Me.ctrDelArtículo.Font = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelArtículo.ForeColor = System.Drawing.Color.Black
        Me.ctrDelArtículo.HelpId = My.Resources.Idiomas.ag.hen
        Me.ctrDelArtículo.Location = New System.Drawing.Point(438, 66)
        Me.ctrDelArtículo.MaxLength = 20
        Me.ctrDelArtículo.Name = My.Resources.Idiomas.ag.icn
        Me.ctrDelArtículo.PreventEnterBeep = True
        Me.ctrDelArtículo.RegistroSeleccionado = Nothing
        Me.ctrDelArtículo.Size = New System.Drawing.Size(189, 25)
        Me.ctrDelArtículo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDelArtículo.SuperToolTipControl = Nothing
        Me.ctrDelArtículo.SuperToolTipField = My.Resources.Idiomas.ag.hen
        Me.ctrDelArtículo.SuperToolTipHeader = My.Resources.Idiomas.ag.hen
        Me.ctrDelArtículo.TabIndex = 7
        '
        '
        '
        Me.ctrDelArtículo.WatermarkFont = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelArtículo.WatermarkText = My.Resources.Idiomas.ag.ico
        '
        'ctrOrdenación
        '
        Me.ctrOrdenación.AutoExpandOnFocus = False
        Me.ctrOrdenación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrOrdenación.DisplayMember = My.Resources.Idiomas.ag.hlh
        Me.ctrOrdenación.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrOrdenación.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOrdenación, My.Resources.Idiomas.ag.hvq)
        Me.ctrOrdenación.FormattingEnabled = True
        Me.ctrOrdenación.ItemHeight = 20
        Me.ctrOrdenación.Location = New System.Drawing.Point(162, 24)
        Me.ctrOrdenación.Name = My.Resources.Idiomas.ag.hyb
        Me.ctrOrdenación.Size = New System.Drawing.Size(130, 26)
        Me.ctrOrdenación.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrOrdenación.TabIndex = 1
        '
        '
        '
        Me.ctrOrdenación.WatermarkFont = New System.Drawing.Font(My.Resources.Idiomas.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrOrdenación.WatermarkText = My.Resources.Idiomas.ag.hyc
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Paquetes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(My.Resources.Idiomas.ag.htm), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = My.Resources.Idiomas.ag.hen
        Me.Icon = CType(resources.GetObject(My.Resources.Idiomas.ag.htn), System.Drawing.Icon)
        Me.Name = My.Resources.Idiomas.ag.ifa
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
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrOrdenación As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrAlArtículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDelArtículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrDelClasificación As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAlClasificación As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
