Namespace Filtros.Personalizados
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SQLPersonalizado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SQLPersonalizado))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrParaEstilo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrFiltroSucursal = New ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado()
        Me.ctrFiltroCliente = New ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado()
        Me.ctrFiltroVendedor = New ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado()
        Me.ctrFiltroArtículo = New ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado()
        Me.ctrAño = New DevComponents.DotNetBar.ButtonX()
        Me.ctrMes = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSemana = New DevComponents.DotNetBar.ButtonX()
        Me.ctrDía = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAlFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrAlFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrDelFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(684, 56)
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
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(684, 25)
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
        Me.ctrInformationBar.Size = New System.Drawing.Size(684, 40)
        '
        'ctrPanelWorkArea
        '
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
        Me.ctrInformationItemTítulo.Symbol = Global.Microsoft.VisualBasic.ChrW(59491).ToString()
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = resources.GetString("ctrInformationItemTítulo.Text")
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources._20x20.Escala_del_calendario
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
        Me.ctrCancelar.Text = "&Cancelar"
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
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrParaEstilo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFiltroSucursal)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFiltroCliente)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFiltroVendedor)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFiltroArtículo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAño)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMes)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSemana)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDía)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Centerlight
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10, 10, 10, 20)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(674, 287)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrParaEstilo
        '
        Me.ctrParaEstilo.Activo = False
        Me.ctrParaEstilo.AutoSelectAll = True
        Me.ctrParaEstilo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrParaEstilo.Border.Class = "TextBoxBorder"
        Me.ctrParaEstilo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrParaEstilo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrParaEstilo.ButtonCustom.Visible = True
        Me.ctrParaEstilo.CanBeEmpty = True
        Me.ctrParaEstilo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrParaEstilo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrParaEstilo, resources.GetString("ctrParaEstilo.Estilo"))
        Me.ctrParaEstilo.FocusHighlightEnabled = True
        Me.ctrParaEstilo.Font = New System.Drawing.Font(resources.GetString("ctrParaEstilo.Font"), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrParaEstilo.ForeColor = System.Drawing.Color.Black
        Me.ctrParaEstilo.HelpId = ""
        Me.ctrParaEstilo.Location = New System.Drawing.Point(377, 21)
        Me.ctrParaEstilo.MaxLength = 10
        Me.ctrParaEstilo.Name = "ctrParaEstilo"
        Me.ctrParaEstilo.PreventEnterBeep = True
        Me.ctrParaEstilo.RegistroSeleccionado = Nothing
        Me.ctrParaEstilo.Size = New System.Drawing.Size(100, 25)
        Me.ctrParaEstilo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrParaEstilo.SuperToolTipControl = Nothing
        Me.ctrParaEstilo.SuperToolTipField = ""
        Me.ctrParaEstilo.SuperToolTipHeader = ""
        Me.ctrParaEstilo.TabIndex = 12
        Me.ctrParaEstilo.Visible = False
        Me.ctrParaEstilo.WatermarkFont = New System.Drawing.Font(resources.GetString("ctrParaEstilo.WatermarkFont"), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrParaEstilo.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Cadena_Vacía
        '
        'ctrFiltroSucursal
        '
        Me.ctrFiltroSucursal.BackColor = System.Drawing.Color.Transparent
        Me.ctrFiltroSucursal.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroSucursal, Nothing)
        Me.ctrFiltroSucursal.Font = New System.Drawing.Font(resources.GetString("ctrFiltroSucursal.Font"), 9.75!)
        Me.ctrFiltroSucursal.Location = New System.Drawing.Point(10, 139)
        Me.ctrFiltroSucursal.Name = "ctrFiltroSucursal"
        Me.ctrFiltroSucursal.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ctrFiltroSucursal.Size = New System.Drawing.Size(654, 30)
        Me.ctrFiltroSucursal.TabIndex = 8
        Me.ctrFiltroSucursal.TipoBúsqueda = ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado.TipoBúsquedaEnum.Sucursal
        Me.ctrFiltroSucursal.Visible = False
        '
        'ctrFiltroCliente
        '
        Me.ctrFiltroCliente.BackColor = System.Drawing.Color.Transparent
        Me.ctrFiltroCliente.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroCliente, Nothing)
        Me.ctrFiltroCliente.Font = New System.Drawing.Font(resources.GetString("ctrFiltroCliente.Font"), 9.75!)
        Me.ctrFiltroCliente.Location = New System.Drawing.Point(10, 169)
        Me.ctrFiltroCliente.Name = "ctrFiltroCliente"
        Me.ctrFiltroCliente.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ctrFiltroCliente.Size = New System.Drawing.Size(654, 30)
        Me.ctrFiltroCliente.TabIndex = 9
        Me.ctrFiltroCliente.TipoBúsqueda = ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado.TipoBúsquedaEnum.Cliente
        Me.ctrFiltroCliente.Visible = False
        '
        'ctrFiltroVendedor
        '
        Me.ctrFiltroVendedor.BackColor = System.Drawing.Color.Transparent
        Me.ctrFiltroVendedor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroVendedor, Nothing)
        Me.ctrFiltroVendedor.Font = New System.Drawing.Font(resources.GetString("ctrFiltroVendedor.Font"), 9.75!)
        Me.ctrFiltroVendedor.Location = New System.Drawing.Point(10, 199)
        Me.ctrFiltroVendedor.Name = "ctrFiltroVendedor"
        Me.ctrFiltroVendedor.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ctrFiltroVendedor.Size = New System.Drawing.Size(654, 30)
        Me.ctrFiltroVendedor.TabIndex = 10
        Me.ctrFiltroVendedor.TipoBúsqueda = ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado.TipoBúsquedaEnum.Vendedor
        Me.ctrFiltroVendedor.Visible = False
        '
        'ctrFiltroArtículo
        '
        Me.ctrFiltroArtículo.BackColor = System.Drawing.Color.Transparent
        Me.ctrFiltroArtículo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroArtículo, Nothing)
        Me.ctrFiltroArtículo.Font = New System.Drawing.Font(resources.GetString("ctrFiltroArtículo.Font"), 9.75!)
        Me.ctrFiltroArtículo.Location = New System.Drawing.Point(10, 229)
        Me.ctrFiltroArtículo.Name = "ctrFiltroArtículo"
        Me.ctrFiltroArtículo.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ctrFiltroArtículo.Size = New System.Drawing.Size(654, 38)
        Me.ctrFiltroArtículo.TabIndex = 11
        Me.ctrFiltroArtículo.TipoBúsqueda = ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado.TipoBúsquedaEnum.Artículo
        Me.ctrFiltroArtículo.Visible = False
        '
        'ctrAño
        '
        Me.ctrAño.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAño.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAño, resources.GetString("ctrAño.Estilo"))
        Me.ctrAño.Location = New System.Drawing.Point(532, 110)
        Me.ctrAño.Name = "ctrAño"
        Me.ctrAño.Size = New System.Drawing.Size(118, 23)
        Me.ctrAño.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAño.Symbol = ""
        Me.ctrAño.SymbolSize = 10.0!
        Me.ctrAño.TabIndex = 7
        Me.ctrAño.Text = "Este año"
        Me.ctrAño.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrMes
        '
        Me.ctrMes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMes.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMes, resources.GetString("ctrMes.Estilo"))
        Me.ctrMes.Location = New System.Drawing.Point(532, 81)
        Me.ctrMes.Name = "ctrMes"
        Me.ctrMes.Size = New System.Drawing.Size(118, 23)
        Me.ctrMes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMes.Symbol = ""
        Me.ctrMes.SymbolSize = 10.0!
        Me.ctrMes.TabIndex = 6
        Me.ctrMes.Text = "Este mes"
        Me.ctrMes.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrSemana
        '
        Me.ctrSemana.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSemana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSemana.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSemana, resources.GetString("ctrSemana.Estilo"))
        Me.ctrSemana.Location = New System.Drawing.Point(532, 52)
        Me.ctrSemana.Name = "ctrSemana"
        Me.ctrSemana.Size = New System.Drawing.Size(118, 23)
        Me.ctrSemana.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSemana.Symbol = ""
        Me.ctrSemana.SymbolSize = 10.0!
        Me.ctrSemana.TabIndex = 5
        Me.ctrSemana.Text = "Esta semana"
        Me.ctrSemana.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrDía
        '
        Me.ctrDía.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrDía.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDía.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDía, resources.GetString("ctrDía.Estilo"))
        Me.ctrDía.Location = New System.Drawing.Point(532, 23)
        Me.ctrDía.Name = "ctrDía"
        Me.ctrDía.Size = New System.Drawing.Size(118, 23)
        Me.ctrDía.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDía.Symbol = ""
        Me.ctrDía.SymbolSize = 10.0!
        Me.ctrDía.TabIndex = 4
        Me.ctrDía.Text = "Hoy"
        Me.ctrDía.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrAlFecha
        '
        Me.ctrAlFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrAlFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrAlFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrAlFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrAlFecha.ButtonDropDown.Visible = True
        Me.ctrAlFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlFecha, resources.GetString("ctrAlFecha.Estilo"))
        Me.ctrAlFecha.FocusHighlightEnabled = True
        Me.ctrAlFecha.Font = New System.Drawing.Font(resources.GetString("ctrAlFecha.Font"), 9.75!)
        Me.ctrAlFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.ctrAlFecha.IsPopupCalendarOpen = False
        Me.ctrAlFecha.Location = New System.Drawing.Point(125, 57)
        '
        '
        '
        Me.ctrAlFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrAlFecha.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.MonthCalendar.TodayButtonVisible = True
        Me.ctrAlFecha.Name = "ctrAlFecha"
        Me.ctrAlFecha.Size = New System.Drawing.Size(107, 25)
        Me.ctrAlFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAlFecha.TabIndex = 3
        Me.ctrAlFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrAlFecha.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Cadena_Vacía
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.Estilo"))
        Me.LabelX4.Font = New System.Drawing.Font(resources.GetString("LabelX4.Font"), 9.75!)
        Me.LabelX4.Location = New System.Drawing.Point(25, 57)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(61, 20)
        Me.LabelX4.TabIndex = 2
        Me.LabelX4.Text = "Hasta fecha"
        '
        'ctrDelFecha
        '
        Me.ctrDelFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrDelFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrDelFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrDelFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrDelFecha.ButtonDropDown.Visible = True
        Me.ctrDelFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelFecha, resources.GetString("ctrDelFecha.Estilo"))
        Me.ctrDelFecha.FocusHighlightEnabled = True
        Me.ctrDelFecha.Font = New System.Drawing.Font(resources.GetString("ctrDelFecha.Font"), 9.75!)
        Me.ctrDelFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.ctrDelFecha.IsPopupCalendarOpen = False
        Me.ctrDelFecha.Location = New System.Drawing.Point(125, 26)
        '
        '
        '
        Me.ctrDelFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrDelFecha.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.MonthCalendar.TodayButtonVisible = True
        Me.ctrDelFecha.Name = "ctrDelFecha"
        Me.ctrDelFecha.Size = New System.Drawing.Size(107, 25)
        Me.ctrDelFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDelFecha.TabIndex = 1
        Me.ctrDelFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrDelFecha.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Cadena_Vacía
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Font = New System.Drawing.Font(resources.GetString("LabelX3.Font"), 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(25, 26)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(69, 20)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = "Desde fecha"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'SQLPersonalizado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SQLPersonalizado"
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
        CType(Me.ctrAlFecha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrDelFecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrAlFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDelFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAño As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSemana As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDía As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrFiltroSucursal As ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado
    Friend WithEvents ctrFiltroCliente As ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado
    Friend WithEvents ctrFiltroVendedor As ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado
    Friend WithEvents ctrFiltroArtículo As ZenriTor.JALRINIX.Filtros.Personalizados.FiltroPersonalizado
    Friend WithEvents ctrParaEstilo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
End Class
End Namespace
