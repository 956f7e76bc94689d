Namespace Formularios.Compras.Configuración
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parámetros
    Inherits Core.Forms.Templates.CatalogForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Parámetros))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New Core.Forms.Controles.ShadowPanel()
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelGenerales = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrModificarCosto = New Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemGenerales = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelFiscales = New DevComponents.DotNetBar.TabControlPanel()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrSolicitarDocumentos = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrTabItemFiscales = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrBackgroundWorker = New Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControl.SuspendLayout()
        Me.ctrTabControlPanelGenerales.SuspendLayout()
        Me.ctrTabControlPanelFiscales.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Nothing)
        Me.ctrToolBar.Size = New System.Drawing.Size(561, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Nothing)
        Me.ctrToolItemDescription.Text = "Modificación de parámetros"
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Nothing)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Nothing)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Nothing)
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Nothing)
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Nothing)
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Nothing)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Nothing)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Nothing)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 495)
        Me.ctrStatusBar.Size = New System.Drawing.Size(561, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Nothing)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Nothing)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Nothing)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Nothing)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Nothing)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Nothing)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Nothing)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Nothing)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Nothing)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Nothing)
        Me.ctrInformationBar.Size = New System.Drawing.Size(561, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Nothing)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(561, 356)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Nothing)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Nothing)
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Parámetros del sistema"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Nothing)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.frāºme_token
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Nothing)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 452)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(561, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "0")
        Me.ctrCancelar.Location = New System.Drawing.Point(464, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, "0")
        Me.ctrGuardar.Location = New System.Drawing.Point(363, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = " &Guardar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.ForwardDiagonal
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Nothing)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(551, 346)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrTabControl
        '
        Me.ctrTabControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrTabControl.CanReorderTabs = False
        Me.ctrTabControl.ColorScheme.TabBackground = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBackground2 = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
        Me.ctrTabControl.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
        Me.ctrTabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelGenerales)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelFiscales)
        Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, "3")
        Me.ctrTabControl.Location = New System.Drawing.Point(15, 15)
        Me.ctrTabControl.Name = "ctrTabControl"
        Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrTabControl.SelectedTabIndex = 0
        Me.ctrTabControl.Size = New System.Drawing.Size(521, 316)
        Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.Office2010Backstage
        Me.ctrTabControl.TabIndex = 1
        Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemGenerales)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemFiscales)
        Me.ctrTabControl.TabStop = False
        '
        'ctrTabControlPanelGenerales
        '
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrModificarCosto)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX1)
        Me.ctrTabControlPanelGenerales.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelGenerales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelGenerales, Nothing)
        Me.ctrTabControlPanelGenerales.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelGenerales.Name = "ctrTabControlPanelGenerales"
        Me.ctrTabControlPanelGenerales.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelGenerales.Size = New System.Drawing.Size(521, 287)
        Me.ctrTabControlPanelGenerales.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelGenerales.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelGenerales.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelGenerales.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelGenerales.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelGenerales.Style.GradientAngle = 90
        Me.ctrTabControlPanelGenerales.TabIndex = 0
        Me.ctrTabControlPanelGenerales.TabItem = Me.ctrTabItemGenerales
        '
        'ctrModificarCosto
        '
        Me.ctrModificarCosto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrModificarCosto.AutoExpandOnFocus = False
        Me.ctrModificarCosto.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrModificarCosto.DisplayMember = "Name"
        Me.ctrModificarCosto.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrModificarCosto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrModificarCosto, "<datagridviewx><datagridviewx-column dataformat=""N2"" dataproperty=""Codigo"" h" &
        "eadertext=""Código"" name=""Codigo"" width=""85""><datagridviewx-column-filter /><d" &
        "atagridviewx-column-group /></datagridviewx-column><datagridviewx-column dataform" &
        "at=""N2"" dataproperty=""Descripcion"" headertext=""Descripción"" name=""Descripcio" &
        "n"" width=""189""><datagridviewx-column-filter /><datagridviewx-column-group /></" &
        "datagridviewx-column></datagridviewx>")
        Me.ctrModificarCosto.FormattingEnabled = True
        Me.ctrModificarCosto.ItemHeight = 20
        Me.ctrModificarCosto.Location = New System.Drawing.Point(339, 10)
        Me.ctrModificarCosto.Name = "ctrModificarCosto"
        Me.ctrModificarCosto.Size = New System.Drawing.Size(163, 26)
        Me.ctrModificarCosto.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrModificarCosto.TabIndex = 38
        Me.ctrModificarCosto.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrModificarCosto.WatermarkText = "Modificar precio"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Nothing)
        Me.LabelX1.Location = New System.Drawing.Point(14, 10)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(226, 20)
        Me.LabelX1.TabIndex = 37
        Me.LabelX1.Text = "Salir de existencia por reducción a 0."
        '
        'ctrTabItemGenerales
        '
        Me.ctrTabItemGenerales.AttachedControl = Me.ctrTabControlPanelGenerales
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemGenerales, Nothing)
        Me.ctrTabItemGenerales.Name = "ctrTabItemGenerales"
        Me.ctrTabItemGenerales.Text = "[F2] Generales"
        '
        'ctrTabControlPanelFiscales
        '
        Me.ctrTabControlPanelFiscales.Controls.Add(Me.LabelX2)
        Me.ctrTabControlPanelFiscales.Controls.Add(Me.ctrSolicitarDocumentos)
        Me.ctrTabControlPanelFiscales.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelFiscales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelFiscales, Nothing)
        Me.ctrTabControlPanelFiscales.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelFiscales.Name = "ctrTabControlPanelFiscales"
        Me.ctrTabControlPanelFiscales.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelFiscales.Size = New System.Drawing.Size(521, 287)
        Me.ctrTabControlPanelFiscales.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelFiscales.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelFiscales.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelFiscales.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelFiscales.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelFiscales.Style.GradientAngle = 90
        Me.ctrTabControlPanelFiscales.TabIndex = 4
        Me.ctrTabControlPanelFiscales.TabItem = Me.ctrTabItemFiscales
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Nothing)
        Me.LabelX2.Location = New System.Drawing.Point(14, 10)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(229, 20)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "Solicitar documentos para operar."
        '
        'ctrSolicitarDocumentos
        '
        Me.ctrSolicitarDocumentos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSolicitarDocumentos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSolicitarDocumentos, "<bindingsource><bindingsourceitem datamember="""" name=""CancelarMovimientos"" t" &
        "rueValue="""" falseValue=""""/></bindingsource>")
        Me.ctrSolicitarDocumentos.Location = New System.Drawing.Point(428, 10)
        Me.ctrSolicitarDocumentos.Name = "ctrSolicitarDocumentos"
        Me.ctrSolicitarDocumentos.OffText = "No"
        Me.ctrSolicitarDocumentos.OnText = "Si"
        Me.ctrSolicitarDocumentos.Size = New System.Drawing.Size(74, 22)
        Me.ctrSolicitarDocumentos.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrSolicitarDocumentos.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrSolicitarDocumentos.TabIndex = 5
        '
        'ctrTabItemFiscales
        '
        Me.ctrTabItemFiscales.AttachedControl = Me.ctrTabControlPanelFiscales
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemFiscales, Nothing)
        Me.ctrTabItemFiscales.Name = "ctrTabItemFiscales"
        Me.ctrTabItemFiscales.Text = "[F3] Fiscales"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'Parámetros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(561, 520)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = "39"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Parámetros"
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
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControl.ResumeLayout(False)
        Me.ctrTabControlPanelGenerales.ResumeLayout(False)
        Me.ctrTabControlPanelGenerales.PerformLayout()
        Me.ctrTabControlPanelFiscales.ResumeLayout(False)
        Me.ctrTabControlPanelFiscales.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelGenerales As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemGenerales As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrModificarCosto As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabControlPanelFiscales As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemFiscales As DevComponents.DotNetBar.TabItem
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSolicitarDocumentos As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
