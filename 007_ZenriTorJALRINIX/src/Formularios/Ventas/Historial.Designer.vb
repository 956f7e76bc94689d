Namespace Formularios.Ventas
Partial Class Historial
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Historial))
        Me.ctrPanelFilters = New DevComponents.DotNetBar.PanelEx()
        Me.ctrConsultar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrHeaderPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrMostrarFiltros = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.CódiguSupervisor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.EtiquetaTipoClienteAsignado = New DevComponents.DotNetBar.LabelX()
        Me.EtiquetaRepresentante = New DevComponents.DotNetBar.LabelX()
        Me.TipoCliente = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrkilometrajeFin = New DevComponents.DotNetBar.ButtonX()
        Me.ctrKilometrajeInicio = New DevComponents.DotNetBar.ButtonX()
        Me.AdvTree1 = New DevComponents.AdvTree.AdvTree()
        Me.ColumnHeader1 = New DevComponents.AdvTree.ColumnHeader()
        Me.ColumnHeader2 = New DevComponents.AdvTree.ColumnHeader()
        Me.ColumnHeader3 = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.FechaInicio = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.FechaFin = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.EtiquetaFechaInicio = New DevComponents.DotNetBar.LabelX()
        Me.EtiquetaTecnico = New DevComponents.DotNetBar.LabelX()
        Me.ctrNúmeroCliente = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.AsuntoHistorial = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.EtiquetaEstado = New DevComponents.DotNetBar.LabelX()
        Me.ctrClienteAsignadoSeleccionado = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.CódigoCliente = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.EtiquetaCódigoCliente = New DevComponents.DotNetBar.LabelX()
        Me.ctrNumeroInterior = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrEstado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrNumeroExterior = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ciudad = New DevComponents.DotNetBar.LabelX()
        Me.EtiquetaDomicilio = New DevComponents.DotNetBar.LabelX()
        Me.TelefonoHistorial = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.ContactoAdministrativo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTelefono = New ZenriTor.Core.Forms.Controles.PhoneControl()
        Me.EtiquetaAsunto = New DevComponents.DotNetBar.LabelX()
        Me.EtiquetaPais = New DevComponents.DotNetBar.LabelX()
        Me.EtiquetaTelefono = New DevComponents.DotNetBar.LabelX()
        Me.EtiquetaCliente = New DevComponents.DotNetBar.LabelX()
        Me.Direccion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.EtiquetaCiudad = New DevComponents.DotNetBar.LabelX()
        Me.EtiquetaDireccion = New DevComponents.DotNetBar.LabelX()
        Me.CodigoPostalHistorial = New ZenriTor.Core.Forms.Controles.CódigoPostalControl()
        Me.ctrLocalidad = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Pais = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrCiudad = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.EtiquetaLocalidad = New DevComponents.DotNetBar.LabelX()
        Me.ctrGuardarManDoc = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelFilters.SuspendLayout()
        Me.ctrHeaderPanel.SuspendLayout()
        CType(Me.AdvTree1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FechaInicio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FechaFin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodigoPostalHistorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'ctrToolBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.EstiloEtiqueta"))
        'ctrToolItemSeradorTítuloIzquierdo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        'ctrToolItemDescription
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.EstiloEtiqueta"))
        Me.ctrToolItemDescription.Text = resources.GetString("ctrToolItemDescription.Text")
        'ctrToolItemSave
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.EstiloEtiqueta"))
        Me.ctrToolItemSave.Visible = False
        'ctrToolItemClose
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.EstiloEtiqueta"))
        Me.ctrToolItemClose.Visible = False
        'ctrToolItemNew
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.EstiloEtiqueta"))
        'ctrToolItemEdit
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.EstiloEtiqueta"))
        'ctrToolItemDelete
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.EstiloEtiqueta"))
        'ctrToolItemSearch
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.EstiloEtiqueta"))
        Me.ctrToolItemSearch.Visible = False
        'ctrToolItemPrint
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.EstiloEtiqueta"))
        Me.ctrToolItemPrint.Visible = False
        'ctrToolItemSeradorTítuloDerecho
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        'ctrToolItemEspeciales
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, resources.GetString("ctrToolItemEspeciales.EstiloEtiqueta"))
        'ctrStatusBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.EstiloEtiqueta"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 596)
        Me.ctrStatusBar.Size = New System.Drawing.Size(1117, 25)
        'ctrStatusBarMessage
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.EstiloEtiqueta"))
        Me.ctrStatusBarMessage.Image = Nothing
        'ctrStatusBarCaracteresDisponibles
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.EstiloEtiqueta"))
        'ctrStatusBarProgreso
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.EstiloEtiqueta"))
        'ctrStatusBarRegistro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.EstiloEtiqueta"))
        'ctrStatusBarArea1
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.EstiloEtiqueta"))
        'ctrStatusBarArea2
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.EstiloEtiqueta"))
        'ctrStatusBarArea3
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.EstiloEtiqueta"))
        'ctrStatusBarArea4
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.EstiloEtiqueta"))
        'ctrStatusBarArea5
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.EstiloEtiqueta"))
        'ctrInformationBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.EstiloEtiqueta"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(1117, 40)
        'ctrPanelWorkArea
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrHeaderPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.EstiloEtiqueta"))
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(1117, 513)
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
        'ctrAviso
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        'ctrSuperTooltip
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.EstiloEtiqueta"))
        'ctrInformationItemTítulo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.EstiloEtiqueta"))
        Me.ctrInformationItemTítulo.Symbol = My.Resources.Resources.Administrador
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = "Kilometraje"
        'ctrInformationItemDescripción
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.EstiloEtiqueta"))
        Me.ctrInformationItemDescripción.Image = My.Resources.Resources.Delete_Shape_Search_Search_Database__24x24_
        'ctrPanelFilters
        Me.ctrPanelFilters.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelFilters.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelFilters.Controls.Add(Me.ctrConsultar)
        Me.ctrPanelFilters.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelFilters.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelFilters, resources.GetString("ctrPanelFilters.EstiloEtiqueta"))
        Me.ctrPanelFilters.Location = New System.Drawing.Point(0, 553)
        Me.ctrPanelFilters.Name = "ctrPanelFilters"
        Me.ctrPanelFilters.Size = New System.Drawing.Size(1117, 43)
        Me.ctrPanelFilters.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelFilters.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelFilters.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelFilters.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelFilters.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelFilters.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelFilters.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelFilters.Style.GradientAngle = 90
        Me.ctrPanelFilters.TabIndex = 1
        'ctrConsultar
        Me.ctrConsultar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrConsultar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrConsultar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConsultar, resources.GetString("ctrConsultar.EstiloEtiqueta"))
        Me.ctrConsultar.Location = New System.Drawing.Point(1020, 11)
        Me.ctrConsultar.Name = "ctrConsultar"
        Me.ctrConsultar.Size = New System.Drawing.Size(85, 23)
        Me.ctrConsultar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrConsultar.Symbol = My.Resources.Resources.FeatherSearch
        Me.ctrConsultar.SymbolSize = 10.0!
        Me.ctrConsultar.TabIndex = 2
        Me.ctrConsultar.Text = "Filtrar"
        'ctrHeaderPanel
        Me.ctrHeaderPanel.Controls.Add(Me.ctrMostrarFiltros)
        Me.ctrHeaderPanel.Controls.Add(Me.LabelX1)
        Me.ctrHeaderPanel.Controls.Add(Me.CódiguSupervisor)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaTipoClienteAsignado)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaRepresentante)
        Me.ctrHeaderPanel.Controls.Add(Me.TipoCliente)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrkilometrajeFin)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrKilometrajeInicio)
        Me.ctrHeaderPanel.Controls.Add(Me.AdvTree1)
        Me.ctrHeaderPanel.Controls.Add(Me.FechaInicio)
        Me.ctrHeaderPanel.Controls.Add(Me.FechaFin)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaFechaInicio)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaTecnico)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrNúmeroCliente)
        Me.ctrHeaderPanel.Controls.Add(Me.AsuntoHistorial)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaEstado)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrClienteAsignadoSeleccionado)
        Me.ctrHeaderPanel.Controls.Add(Me.CódigoCliente)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaCódigoCliente)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrNumeroInterior)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrNumeroExterior)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrEstado)
        Me.ctrHeaderPanel.Controls.Add(Me.ciudad)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaDomicilio)
        Me.ctrHeaderPanel.Controls.Add(Me.TelefonoHistorial)
        Me.ctrHeaderPanel.Controls.Add(Me.ContactoAdministrativo)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrTelefono)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaAsunto)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaPais)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaTelefono)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaCliente)
        Me.ctrHeaderPanel.Controls.Add(Me.Direccion)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaCiudad)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaDireccion)
        Me.ctrHeaderPanel.Controls.Add(Me.CodigoPostalHistorial)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrLocalidad)
        Me.ctrHeaderPanel.Controls.Add(Me.Pais)
        Me.ctrHeaderPanel.Controls.Add(Me.ctrCiudad)
        Me.ctrHeaderPanel.Controls.Add(Me.EtiquetaLocalidad)
        Me.ctrHeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrHeaderPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Elevacion
        Me.ctrHeaderPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrHeaderPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrHeaderPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrHeaderPanel, resources.GetString("ctrHeaderPanel.EstiloEtiqueta"))
        Me.ctrHeaderPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrHeaderPanel.Name = "ctrHeaderPanel"
        Me.ctrHeaderPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrHeaderPanel.Size = New System.Drawing.Size(1107, 503)
        Me.ctrHeaderPanel.TabIndex = 0
        'ctrMostrarFiltros
        Me.ctrMostrarFiltros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMostrarFiltros.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMostrarFiltros, resources.GetString("ctrMostrarFiltros.EstiloEtiqueta"))
        Me.ctrMostrarFiltros.Location = New System.Drawing.Point(876, 20)
        Me.ctrMostrarFiltros.Name = "ctrMostrarFiltros"
        Me.ctrMostrarFiltros.OffText = "Ocultar"
        Me.ctrMostrarFiltros.OnText = "Mostrar"
        Me.ctrMostrarFiltros.Size = New System.Drawing.Size(74, 22)
        Me.ctrMostrarFiltros.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMostrarFiltros.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrMostrarFiltros.TabIndex = 29
        Me.ctrMostrarFiltros.Value = True
        Me.ctrMostrarFiltros.ValueObject = resources.GetString("ctrMostrarFiltros.ValueObject")
        'LabelX1
        Me.LabelX1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.EstiloEtiqueta"))
        Me.LabelX1.Location = New System.Drawing.Point(613, 20)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(257, 20)
        Me.LabelX1.TabIndex = 28
        Me.LabelX1.Text = "Fecha Aparición"
        'CódiguSupervisor
        Me.CódiguSupervisor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CódiguSupervisor.AutoSelectAll = True
        Me.CódiguSupervisor.BackColor = System.Drawing.Color.White
        Me.CódiguSupervisor.Border.Class = "TextBoxBorder"
        Me.CódiguSupervisor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CódiguSupervisor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CódiguSupervisor.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.CódiguSupervisor, resources.GetString("CódiguSupervisor.EstiloEtiqueta"))
        Me.CódiguSupervisor.FocusHighlightEnabled = True
        Me.CódiguSupervisor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CódiguSupervisor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CódiguSupervisor.Location = New System.Drawing.Point(182, 455)
        Me.CódiguSupervisor.MaxLength = 50
        Me.CódiguSupervisor.Name = "CódiguSupervisor"
        Me.CódiguSupervisor.PreventEnterBeep = True
        Me.CódiguSupervisor.Size = New System.Drawing.Size(100, 25)
        Me.CódiguSupervisor.TabIndex = 27
        Me.CódiguSupervisor.Text = "0"
        Me.CódiguSupervisor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CódiguSupervisor.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CódiguSupervisor.WatermarkText = "Código de supervisor"
        'EtiquetaTipoClienteAsignado
        Me.EtiquetaTipoClienteAsignado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EtiquetaTipoClienteAsignado.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaTipoClienteAsignado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaTipoClienteAsignado, resources.GetString("EtiquetaTipoClienteAsignado.EstiloEtiqueta"))
        Me.EtiquetaTipoClienteAsignado.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.EtiquetaTipoClienteAsignado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaTipoClienteAsignado.Location = New System.Drawing.Point(22, 460)
        Me.EtiquetaTipoClienteAsignado.Name = "EtiquetaTipoClienteAsignado"
        Me.EtiquetaTipoClienteAsignado.Size = New System.Drawing.Size(130, 18)
        Me.EtiquetaTipoClienteAsignado.Symbol = My.Resources.Resources.FeatherUsers
        Me.EtiquetaTipoClienteAsignado.SymbolSize = 15.0!
        Me.EtiquetaTipoClienteAsignado.TabIndex = 26
        Me.EtiquetaTipoClienteAsignado.Text = "C.S. Asignado:"
        'EtiquetaRepresentante
        Me.EtiquetaRepresentante.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EtiquetaRepresentante.AutoSize = True
        Me.EtiquetaRepresentante.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaRepresentante.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaRepresentante, resources.GetString("EtiquetaRepresentante.EstiloEtiqueta"))
        Me.EtiquetaRepresentante.Location = New System.Drawing.Point(613, 49)
        Me.EtiquetaRepresentante.Name = "EtiquetaRepresentante"
        Me.EtiquetaRepresentante.Size = New System.Drawing.Size(31, 20)
        Me.EtiquetaRepresentante.TabIndex = 30
        Me.EtiquetaRepresentante.Text = "Tipo:"
        'TipoCliente
        Me.TipoCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TipoCliente.AutoExpandOnFocus = False
        Me.TipoCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TipoCliente.DisplayMember = "Text"
        Me.TipoCliente.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.TipoCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.TipoCliente, resources.GetString("TipoCliente.EstiloEtiqueta"))
        Me.TipoCliente.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TipoCliente.ForeColor = System.Drawing.Color.Black
        Me.TipoCliente.FormattingEnabled = True
        Me.TipoCliente.ItemHeight = 20
        Me.TipoCliente.Location = New System.Drawing.Point(650, 49)
        Me.TipoCliente.Name = "TipoCliente"
        Me.TipoCliente.Size = New System.Drawing.Size(123, 26)
        Me.TipoCliente.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TipoCliente.TabIndex = 31
        Me.TipoCliente.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        Me.TipoCliente.WatermarkText = "Tipo"
        'ctrkilometrajeFin
        Me.ctrkilometrajeFin.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrkilometrajeFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrkilometrajeFin.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrkilometrajeFin, resources.GetString("ctrkilometrajeFin.EstiloEtiqueta"))
        Me.ctrkilometrajeFin.Location = New System.Drawing.Point(969, 455)
        Me.ctrkilometrajeFin.Name = "ctrkilometrajeFin"
        Me.ctrkilometrajeFin.Size = New System.Drawing.Size(110, 23)
        Me.ctrkilometrajeFin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrkilometrajeFin.Symbol = My.Resources.Resources.FeatherTouch2
        Me.ctrkilometrajeFin.SymbolSize = 10.0!
        Me.ctrkilometrajeFin.TabIndex = 37
        Me.ctrkilometrajeFin.Text = "Kilometraje Final"
        'ctrKilometrajeInicio
        Me.ctrKilometrajeInicio.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrKilometrajeInicio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrKilometrajeInicio.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrKilometrajeInicio, resources.GetString("ctrKilometrajeInicio.EstiloEtiqueta"))
        Me.ctrKilometrajeInicio.Location = New System.Drawing.Point(853, 455)
        Me.ctrKilometrajeInicio.Name = "ctrKilometrajeInicio"
        Me.ctrKilometrajeInicio.Size = New System.Drawing.Size(110, 23)
        Me.ctrKilometrajeInicio.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrKilometrajeInicio.Symbol = My.Resources.Resources.FeatherTouch2
        Me.ctrKilometrajeInicio.SymbolSize = 10.0!
        Me.ctrKilometrajeInicio.TabIndex = 36
        Me.ctrKilometrajeInicio.Text = "Kilometraje Inicio"
        'AdvTree1
        Me.AdvTree1.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.AdvTree1.AllowExternalDrop = False
        Me.AdvTree1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AdvTree1.BackColor = System.Drawing.Color.White
        Me.AdvTree1.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.AdvTree1.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.AdvTree1.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.TopLeft
        Me.AdvTree1.BackgroundStyle.Class = "TreeBorderKey"
        Me.AdvTree1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdvTree1.Columns.Add(Me.ColumnHeader1)
        Me.AdvTree1.Columns.Add(Me.ColumnHeader2)
        Me.AdvTree1.Columns.Add(Me.ColumnHeader3)
        Me.AdvTree1.DoubleClickTogglesNode = False
        Me.AdvTree1.DragDropEnabled = False
        Me.AdvTree1.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.AdvTree1, resources.GetString("AdvTree1.EstiloEtiqueta"))
        Me.AdvTree1.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.AdvTree1.ForeColor = System.Drawing.Color.Black
        Me.AdvTree1.GridColumnLineResizeEnabled = True
        Me.AdvTree1.GridColumnLines = False
        Me.AdvTree1.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.AdvTree1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.AdvTree1.Location = New System.Drawing.Point(613, 81)
        Me.AdvTree1.Name = "AdvTree1"
        Me.AdvTree1.NodesConnector = Me.NodeConnector1
        Me.AdvTree1.NodeStyle = Me.ElementStyle1
        Me.AdvTree1.PathSeparator = ";"
        Me.AdvTree1.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.AdvTree1.Size = New System.Drawing.Size(466, 368)
        Me.AdvTree1.Styles.Add(Me.ElementStyle1)
        Me.AdvTree1.TabIndex = 35
        'ColumnHeader1
        Me.ColumnHeader1.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ColumnHeader1, Nothing)
        Me.ColumnHeader1.Name = "C1"
        Me.ColumnHeader1.Text = "Modulo"
        Me.ColumnHeader1.Width.Absolute = 180
        'ColumnHeader2
        Me.ColumnHeader2.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ColumnHeader2, Nothing)
        Me.ColumnHeader2.Name = "C2"
        Me.ColumnHeader2.StretchToFill = True
        Me.ColumnHeader2.Text = "Vacío"
        Me.ColumnHeader2.Width.Absolute = 120
        'ColumnHeader3
        Me.ColumnHeader3.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ColumnHeader3, Nothing)
        Me.ColumnHeader3.Name = "C3"
        Me.ColumnHeader3.Text = "Fecha / Hora"
        Me.ColumnHeader3.Width.Absolute = 100
        'NodeConnector1
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector1, Nothing)
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        Me.NodeConnector1.LineWidth = 0
        'ElementStyle1
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        'FechaInicio
        Me.FechaInicio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FechaInicio.AutoAdvance = True
        Me.FechaInicio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.FechaInicio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FechaInicio.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.FechaInicio.ButtonDropDown.Visible = True
        Me.FechaInicio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.FechaInicio, resources.GetString("FechaInicio.EstiloEtiqueta"))
        Me.FechaInicio.FocusHighlightEnabled = True
        Me.FechaInicio.IsPopupCalendarOpen = False
        Me.FechaInicio.Location = New System.Drawing.Point(985, 49)
        Me.FechaInicio.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FechaInicio.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.FechaInicio.MonthCalendar.ClearButtonVisible = True
        Me.FechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.FechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.FechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.FechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.FechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.FechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.FechaInicio.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FechaInicio.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.FechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.FechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.FechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.FechaInicio.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FechaInicio.MonthCalendar.TodayButtonVisible = True
        Me.FechaInicio.Name = "FechaInicio"
        Me.FechaInicio.Size = New System.Drawing.Size(94, 25)
        Me.FechaInicio.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.FechaInicio.TabIndex = 34
        Me.FechaInicio.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.FechaInicio.WatermarkText = "Vacío"
        'FechaFin
        Me.FechaFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FechaFin.AutoAdvance = True
        Me.FechaFin.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.FechaFin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FechaFin.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.FechaFin.ButtonDropDown.Visible = True
        Me.FechaFin.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.FechaFin, resources.GetString("FechaFin.EstiloEtiqueta"))
        Me.FechaFin.FocusHighlightEnabled = True
        Me.FechaFin.IsPopupCalendarOpen = False
        Me.FechaFin.Location = New System.Drawing.Point(885, 49)
        Me.FechaFin.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FechaFin.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.FechaFin.MonthCalendar.ClearButtonVisible = True
        Me.FechaFin.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.FechaFin.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.FechaFin.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.FechaFin.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.FechaFin.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.FechaFin.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.FechaFin.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FechaFin.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.FechaFin.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.FechaFin.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.FechaFin.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.FechaFin.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FechaFin.MonthCalendar.TodayButtonVisible = True
        Me.FechaFin.Name = "FechaFin"
        Me.FechaFin.Size = New System.Drawing.Size(94, 25)
        Me.FechaFin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.FechaFin.TabIndex = 33
        Me.FechaFin.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.FechaFin.WatermarkText = "Vacío"
        'EtiquetaFechaInicio
        Me.EtiquetaFechaInicio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EtiquetaFechaInicio.AutoSize = True
        Me.EtiquetaFechaInicio.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaFechaInicio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaFechaInicio, resources.GetString("EtiquetaFechaInicio.EstiloEtiqueta"))
        Me.EtiquetaFechaInicio.Location = New System.Drawing.Point(779, 49)
        Me.EtiquetaFechaInicio.Name = "EtiquetaFechaInicio"
        Me.EtiquetaFechaInicio.Size = New System.Drawing.Size(100, 20)
        Me.EtiquetaFechaInicio.TabIndex = 32
        Me.EtiquetaFechaInicio.Text = "Fecha Inic. Int."
        'EtiquetaTecnico
        Me.EtiquetaTecnico.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaTecnico.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaTecnico, resources.GetString("EtiquetaTecnico.EstiloEtiqueta"))
        Me.EtiquetaTecnico.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.EtiquetaTecnico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaTecnico.Location = New System.Drawing.Point(22, 340)
        Me.EtiquetaTecnico.Name = "EtiquetaTecnico"
        Me.EtiquetaTecnico.Size = New System.Drawing.Size(163, 18)
        Me.EtiquetaTecnico.Symbol = My.Resources.Resources.FeatherPodcast
        Me.EtiquetaTecnico.SymbolSize = 15.0!
        Me.EtiquetaTecnico.TabIndex = 24
        Me.EtiquetaTecnico.Tag = ""
        Me.EtiquetaTecnico.Text = "Historial Cliente"
        'ctrNúmeroCliente
        Me.ctrNúmeroCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrNúmeroCliente.BackColor = System.Drawing.Color.White
        Me.ctrNúmeroCliente.Border.Class = "TextBoxBorder"
        Me.ctrNúmeroCliente.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNúmeroCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmeroCliente, resources.GetString("ctrNúmeroCliente.EstiloEtiqueta"))
        Me.ctrNúmeroCliente.FocusHighlightEnabled = True
        Me.ctrNúmeroCliente.ForeColor = System.Drawing.Color.Black
        Me.ctrNúmeroCliente.Location = New System.Drawing.Point(182, 364)
        Me.ctrNúmeroCliente.Multiline = True
        Me.ctrNúmeroCliente.Name = "ctrNúmeroCliente"
        Me.ctrNúmeroCliente.PreventEnterBeep = True
        Me.ctrNúmeroCliente.ReadOnly = True
        Me.ctrNúmeroCliente.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ctrNúmeroCliente.Size = New System.Drawing.Size(411, 267)
        Me.ctrNúmeroCliente.TabIndex = 25
        Me.ctrNúmeroCliente.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrNúmeroCliente.WatermarkText = "Historial Cliente"
        'AsuntoHistorial
        Me.AsuntoHistorial.AutoSelectAll = True
        Me.AsuntoHistorial.BackColor = System.Drawing.Color.White
        Me.AsuntoHistorial.Border.Class = "TextBoxBorder"
        Me.AsuntoHistorial.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AsuntoHistorial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AsuntoHistorial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.AsuntoHistorial, resources.GetString("AsuntoHistorial.EstiloEtiqueta"))
        Me.AsuntoHistorial.FocusHighlightEnabled = True
        Me.AsuntoHistorial.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AsuntoHistorial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AsuntoHistorial.Location = New System.Drawing.Point(182, 107)
        Me.AsuntoHistorial.MaxLength = 100
        Me.AsuntoHistorial.Name = "AsuntoHistorial"
        Me.AsuntoHistorial.PreventEnterBeep = True
        Me.AsuntoHistorial.Size = New System.Drawing.Size(411, 25)
        Me.AsuntoHistorial.TabIndex = 5
        Me.AsuntoHistorial.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AsuntoHistorial.WatermarkText = "Se debe proporcionar un Asunto"
        'EtiquetaEstado
        Me.EtiquetaEstado.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaEstado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaEstado, resources.GetString("EtiquetaEstado.EstiloEtiqueta"))
        Me.EtiquetaEstado.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.EtiquetaEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaEstado.Location = New System.Drawing.Point(40, 107)
        Me.EtiquetaEstado.Name = "EtiquetaEstado"
        Me.EtiquetaEstado.Size = New System.Drawing.Size(130, 18)
        Me.EtiquetaEstado.TabIndex = 4
        Me.EtiquetaEstado.Text = "Asunto:"
        'ctrClienteAsignadoSeleccionado
        Me.ctrClienteAsignadoSeleccionado.Activo = True
        Me.ctrClienteAsignadoSeleccionado.AutoSelectAll = True
        Me.ctrClienteAsignadoSeleccionado.BackColor = System.Drawing.Color.White
        Me.ctrClienteAsignadoSeleccionado.Border.Class = "TextBoxBorder"
        Me.ctrClienteAsignadoSeleccionado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrClienteAsignadoSeleccionado.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrClienteAsignadoSeleccionado.ButtonCustom.Visible = True
        Me.ctrClienteAsignadoSeleccionado.CanBeEmpty = False
        Me.ctrClienteAsignadoSeleccionado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrClienteAsignadoSeleccionado.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrClienteAsignadoSeleccionado, resources.GetString("ctrClienteAsignadoSeleccionado.EstiloEtiqueta"))
        Me.ctrClienteAsignadoSeleccionado.FocusHighlightEnabled = True
        Me.ctrClienteAsignadoSeleccionado.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClienteAsignadoSeleccionado.ForeColor = System.Drawing.Color.Black
        Me.ctrClienteAsignadoSeleccionado.HelpId = "0"
        Me.ctrClienteAsignadoSeleccionado.Location = New System.Drawing.Point(182, 45)
        Me.ctrClienteAsignadoSeleccionado.MaxLength = 10
        Me.ctrClienteAsignadoSeleccionado.Name = "ctrClienteAsignadoSeleccionado"
        Me.ctrClienteAsignadoSeleccionado.PreventEnterBeep = True
        Me.ctrClienteAsignadoSeleccionado.RegistroSeleccionado = Nothing
        Me.ctrClienteAsignadoSeleccionado.Size = New System.Drawing.Size(120, 25)
        Me.ctrClienteAsignadoSeleccionado.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrClienteAsignadoSeleccionado.SuperToolTipControl = Nothing
        Me.ctrClienteAsignadoSeleccionado.SuperToolTipField = ""
        Me.ctrClienteAsignadoSeleccionado.SuperToolTipHeader = "C.S. Asignado"
        Me.ctrClienteAsignadoSeleccionado.TabIndex = 1
        Me.ctrClienteAsignadoSeleccionado.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClienteAsignadoSeleccionado.WatermarkText = "Seleccione la recepción deseada"
        'CódigoCliente
        Me.CódigoCliente.AutoSelectAll = True
        Me.CódigoCliente.BackColor = System.Drawing.Color.White
        Me.CódigoCliente.Border.Class = "TextBoxBorder"
        Me.CódigoCliente.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CódigoCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CódigoCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.CódigoCliente, resources.GetString("CódigoCliente.EstiloEtiqueta"))
        Me.CódigoCliente.FocusHighlightEnabled = True
        Me.CódigoCliente.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CódigoCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CódigoCliente.Location = New System.Drawing.Point(394, 256)
        Me.CódigoCliente.MaxLength = 50
        Me.CódigoCliente.Name = "CódigoCliente"
        Me.CódigoCliente.PreventEnterBeep = True
        Me.CódigoCliente.Size = New System.Drawing.Size(199, 25)
        Me.CódigoCliente.TabIndex = 19
        Me.CódigoCliente.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CódigoCliente.WatermarkText = "Código del cliente"
        'EtiquetaCódigoCliente
        Me.EtiquetaCódigoCliente.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaCódigoCliente.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaCódigoCliente, resources.GetString("EtiquetaCódigoCliente.EstiloEtiqueta"))
        Me.EtiquetaCódigoCliente.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.EtiquetaCódigoCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaCódigoCliente.Location = New System.Drawing.Point(22, 21)
        Me.EtiquetaCódigoCliente.Name = "EtiquetaCódigoCliente"
        Me.EtiquetaCódigoCliente.Size = New System.Drawing.Size(163, 18)
        Me.EtiquetaCódigoCliente.Symbol = My.Resources.Resources.Administrador
        Me.EtiquetaCódigoCliente.SymbolSize = 15.0!
        Me.EtiquetaCódigoCliente.TabIndex = 30
        Me.EtiquetaCódigoCliente.Tag = ""
        Me.EtiquetaCódigoCliente.Text = "Cliente de Interés"
        'ctrNumeroInterior
        Me.ctrNumeroInterior.AutoSelectAll = True
        Me.ctrNumeroInterior.BackColor = System.Drawing.Color.White
        Me.ctrNumeroInterior.Border.Class = "TextBoxBorder"
        Me.ctrNumeroInterior.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNumeroInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNumeroInterior.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNumeroInterior, resources.GetString("ctrNumeroInterior.EstiloEtiqueta"))
        Me.ctrNumeroInterior.FocusHighlightEnabled = True
        Me.ctrNumeroInterior.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNumeroInterior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNumeroInterior.Location = New System.Drawing.Point(506, 161)
        Me.ctrNumeroInterior.MaxLength = 10
        Me.ctrNumeroInterior.Name = "ctrNumeroInterior"
        Me.ctrNumeroInterior.PreventEnterBeep = True
        Me.ctrNumeroInterior.Size = New System.Drawing.Size(87, 25)
        Me.ctrNumeroInterior.TabIndex = 10
        Me.ctrNumeroInterior.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNumeroInterior.WatermarkText = ""
        'ctrNumeroExterior
        Me.ctrNumeroExterior.AutoSelectAll = True
        Me.ctrNumeroExterior.BackColor = System.Drawing.Color.White
        Me.ctrNumeroExterior.Border.Class = "TextBoxBorder"
        Me.ctrNumeroExterior.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNumeroExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNumeroExterior.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNumeroExterior, resources.GetString("ctrNumeroExterior.EstiloEtiqueta"))
        Me.ctrNumeroExterior.FocusHighlightEnabled = True
        Me.ctrNumeroExterior.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNumeroExterior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNumeroExterior.Location = New System.Drawing.Point(413, 161)
        Me.ctrNumeroExterior.MaxLength = 10
        Me.ctrNumeroExterior.Name = "ctrNumeroExterior"
        Me.ctrNumeroExterior.PreventEnterBeep = True
        Me.ctrNumeroExterior.Size = New System.Drawing.Size(87, 25)
        Me.ctrNumeroExterior.TabIndex = 9
        Me.ctrNumeroExterior.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNumeroExterior.WatermarkText = ""
        'ctrEstado
        Me.ctrEstado.AutoSelectAll = True
        Me.ctrEstado.BackColor = System.Drawing.Color.White
        Me.ctrEstado.Border.Class = "TextBoxBorder"
        Me.ctrEstado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstado.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEstado, resources.GetString("ctrEstado.EstiloEtiqueta"))
        Me.ctrEstado.FocusHighlightEnabled = True
        Me.ctrEstado.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEstado.Location = New System.Drawing.Point(182, 162)
        Me.ctrEstado.MaxLength = 100
        Me.ctrEstado.Name = "ctrEstado"
        Me.ctrEstado.PreventEnterBeep = True
        Me.ctrEstado.Size = New System.Drawing.Size(225, 25)
        Me.ctrEstado.TabIndex = 8
        Me.ctrEstado.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrEstado.WatermarkText = "Estado del cliente"
        'ciudad
        Me.ciudad.BackColor = System.Drawing.Color.Transparent
        Me.ciudad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ciudad, resources.GetString("ciudad.EstiloEtiqueta"))
        Me.ciudad.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ciudad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ciudad.Location = New System.Drawing.Point(40, 162)
        Me.ciudad.Name = "ciudad"
        Me.ciudad.Size = New System.Drawing.Size(130, 18)
        Me.ciudad.TabIndex = 7
        Me.ciudad.Text = "Estado:"
        'EtiquetaDomicilio
        Me.EtiquetaDomicilio.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaDomicilio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaDomicilio, resources.GetString("EtiquetaDomicilio.EstiloEtiqueta"))
        Me.EtiquetaDomicilio.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.EtiquetaDomicilio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaDomicilio.Location = New System.Drawing.Point(22, 138)
        Me.EtiquetaDomicilio.Name = "EtiquetaDomicilio"
        Me.EtiquetaDomicilio.Size = New System.Drawing.Size(163, 18)
        Me.EtiquetaDomicilio.Symbol = ""
        Me.EtiquetaDomicilio.SymbolSize = 15.0!
        Me.EtiquetaDomicilio.TabIndex = 6
        Me.EtiquetaDomicilio.Tag = ""
        Me.EtiquetaDomicilio.Text = ""
        'TelefonoHistorial
        Me.TelefonoHistorial.AutoValidar = True
        Me.TelefonoHistorial.BackgroundStyle.Class = "TextBoxBorder"
        Me.TelefonoHistorial.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TelefonoHistorial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TelefonoHistorial, resources.GetString("TelefonoHistorial.EstiloEtiqueta"))
        Me.TelefonoHistorial.FocusHighlightEnabled = True
        Me.TelefonoHistorial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TelefonoHistorial.Location = New System.Drawing.Point(288, 310)
        Me.TelefonoHistorial.Mask = "(999) 000-0000"
        Me.TelefonoHistorial.Name = "TelefonoHistorial"
        Me.TelefonoHistorial.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.TelefonoHistorial.Size = New System.Drawing.Size(100, 24)
        Me.TelefonoHistorial.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TelefonoHistorial.TabIndex = 23
        Me.TelefonoHistorial.Tag = ""
        Me.TelefonoHistorial.Text = ""
        Me.TelefonoHistorial.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.TelefonoHistorial.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        'ContactoAdministrativo
        Me.ContactoAdministrativo.AutoSelectAll = True
        Me.ContactoAdministrativo.BackColor = System.Drawing.Color.White
        Me.ContactoAdministrativo.Border.Class = "TextBoxBorder"
        Me.ContactoAdministrativo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ContactoAdministrativo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ContactoAdministrativo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ContactoAdministrativo, resources.GetString("ContactoAdministrativo.EstiloEtiqueta"))
        Me.ContactoAdministrativo.FocusHighlightEnabled = True
        Me.ContactoAdministrativo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactoAdministrativo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ContactoAdministrativo.Location = New System.Drawing.Point(182, 76)
        Me.ContactoAdministrativo.MaxLength = 100
        Me.ContactoAdministrativo.Name = "ContactoAdministrativo"
        Me.ContactoAdministrativo.PreventEnterBeep = True
        Me.ContactoAdministrativo.Size = New System.Drawing.Size(411, 25)
        Me.ContactoAdministrativo.TabIndex = 3
        Me.ContactoAdministrativo.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactoAdministrativo.WatermarkText = "Contacto Asignado"
        'ctrTelefono
        Me.ctrTelefono.AutoValidar = True
        Me.ctrTelefono.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrTelefono.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTelefono.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTelefono, resources.GetString("ctrTelefono.EstiloEtiqueta"))
        Me.ctrTelefono.FocusHighlightEnabled = True
        Me.ctrTelefono.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTelefono.Location = New System.Drawing.Point(182, 310)
        Me.ctrTelefono.Mask = "(999) 000-0000"
        Me.ctrTelefono.Name = "ctrTelefono"
        Me.ctrTelefono.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctrTelefono.Size = New System.Drawing.Size(100, 24)
        Me.ctrTelefono.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTelefono.TabIndex = 22
        Me.ctrTelefono.Tag = ""
        Me.ctrTelefono.Text = ""
        Me.ctrTelefono.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ctrTelefono.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        'EtiquetaAsunto
        Me.EtiquetaAsunto.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaAsunto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaAsunto, resources.GetString("EtiquetaAsunto.EstiloEtiqueta"))
        Me.EtiquetaAsunto.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.EtiquetaAsunto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaAsunto.Location = New System.Drawing.Point(40, 76)
        Me.EtiquetaAsunto.Name = "EtiquetaAsunto"
        Me.EtiquetaAsunto.Size = New System.Drawing.Size(130, 18)
        Me.EtiquetaAsunto.TabIndex = 2
        Me.EtiquetaAsunto.Text = "Responsable Asignado:"
        'EtiquetaPais
        Me.EtiquetaPais.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaPais.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaPais, resources.GetString("EtiquetaPais.EstiloEtiqueta"))
        Me.EtiquetaPais.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.EtiquetaPais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaPais.Location = New System.Drawing.Point(40, 310)
        Me.EtiquetaPais.Name = "EtiquetaPais"
        Me.EtiquetaPais.Size = New System.Drawing.Size(130, 18)
        Me.EtiquetaPais.TabIndex = 21
        Me.EtiquetaPais.Text = "FECHA DE HISTORIAL:"
        'EtiquetaTelefono
        Me.EtiquetaTelefono.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaTelefono.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaTelefono, resources.GetString("EtiquetaTelefono.EstiloEtiqueta"))
        Me.EtiquetaTelefono.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.EtiquetaTelefono.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaTelefono.Location = New System.Drawing.Point(22, 286)
        Me.EtiquetaTelefono.Name = "EtiquetaTelefono"
        Me.EtiquetaTelefono.Size = New System.Drawing.Size(163, 18)
        Me.EtiquetaTelefono.Symbol = ""
        Me.EtiquetaTelefono.SymbolSize = 15.0!
        Me.EtiquetaTelefono.TabIndex = 20
        Me.EtiquetaTelefono.Tag = ""
        Me.EtiquetaTelefono.Text = ""
        'EtiquetaCliente
        Me.EtiquetaCliente.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaCliente.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaCliente, resources.GetString("EtiquetaCliente.EstiloEtiqueta"))
        Me.EtiquetaCliente.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.EtiquetaCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaCliente.Location = New System.Drawing.Point(40, 45)
        Me.EtiquetaCliente.Name = "EtiquetaCliente"
        Me.EtiquetaCliente.Size = New System.Drawing.Size(130, 18)
        Me.EtiquetaCliente.TabIndex = 0
        Me.EtiquetaCliente.Text = ""
        'Direccion
        Me.Direccion.AutoSelectAll = True
        Me.Direccion.BackColor = System.Drawing.Color.White
        Me.Direccion.Border.Class = "TextBoxBorder"
        Me.Direccion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Direccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Direccion.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.Direccion, resources.GetString("Direccion.EstiloEtiqueta"))
        Me.Direccion.FocusHighlightEnabled = True
        Me.Direccion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Direccion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Direccion.Location = New System.Drawing.Point(182, 256)
        Me.Direccion.MaxLength = 50
        Me.Direccion.Name = "Direccion"
        Me.Direccion.PreventEnterBeep = True
        Me.Direccion.Size = New System.Drawing.Size(206, 25)
        Me.Direccion.TabIndex = 18
        Me.Direccion.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Direccion.WatermarkText = ""
        'EtiquetaCiudad
        Me.EtiquetaCiudad.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaCiudad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaCiudad, resources.GetString("EtiquetaCiudad.EstiloEtiqueta"))
        Me.EtiquetaCiudad.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.EtiquetaCiudad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaCiudad.Location = New System.Drawing.Point(40, 194)
        Me.EtiquetaCiudad.Name = "EtiquetaCiudad"
        Me.EtiquetaCiudad.Size = New System.Drawing.Size(130, 18)
        Me.EtiquetaCiudad.TabIndex = 11
        Me.EtiquetaCiudad.Text = "País:"
        'EtiquetaDireccion
        Me.EtiquetaDireccion.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaDireccion.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaDireccion, resources.GetString("EtiquetaDireccion.EstiloEtiqueta"))
        Me.EtiquetaDireccion.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.EtiquetaDireccion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaDireccion.Location = New System.Drawing.Point(40, 256)
        Me.EtiquetaDireccion.Name = "EtiquetaDireccion"
        Me.EtiquetaDireccion.Size = New System.Drawing.Size(130, 18)
        Me.EtiquetaDireccion.TabIndex = 17
        Me.EtiquetaDireccion.Text = "Dirección:"
        'CodigoPostalHistorial
        Me.CodigoPostalHistorial.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.CodigoPostalHistorial.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CodigoPostalHistorial.ButtonCustom.Enabled = False
        Me.CodigoPostalHistorial.ButtonCustom.Visible = True
        Me.CodigoPostalHistorial.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.CodigoPostalHistorial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.CodigoPostalHistorial.DisplayFormat = ""
        Me.ctrEstiloProvider.SetEstilo(Me.CodigoPostalHistorial, resources.GetString("CodigoPostalHistorial.EstiloEtiqueta"))
        Me.CodigoPostalHistorial.FocusHighlightEnabled = True
        Me.CodigoPostalHistorial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CodigoPostalHistorial.Location = New System.Drawing.Point(182, 194)
        Me.CodigoPostalHistorial.MaxValue = 99999
        Me.CodigoPostalHistorial.MinValue = 0
        Me.CodigoPostalHistorial.Name = "CodigoPostalHistorial"
        Me.CodigoPostalHistorial.País = ""
        Me.CodigoPostalHistorial.Size = New System.Drawing.Size(75, 25)
        Me.CodigoPostalHistorial.TabIndex = 12
        Me.CodigoPostalHistorial.Usuario = Nothing
        Me.CodigoPostalHistorial.Verificado = False
        Me.CodigoPostalHistorial.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        Me.CodigoPostalHistorial.WatermarkText = ""
        'ctrLocalidad
        Me.ctrLocalidad.AutoSelectAll = True
        Me.ctrLocalidad.BackColor = System.Drawing.Color.White
        Me.ctrLocalidad.Border.Class = "TextBoxBorder"
        Me.ctrLocalidad.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrLocalidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrLocalidad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLocalidad, resources.GetString("ctrLocalidad.EstiloEtiqueta"))
        Me.ctrLocalidad.FocusHighlightEnabled = True
        Me.ctrLocalidad.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLocalidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLocalidad.Location = New System.Drawing.Point(394, 225)
        Me.ctrLocalidad.MaxLength = 50
        Me.ctrLocalidad.Name = "ctrLocalidad"
        Me.ctrLocalidad.PreventEnterBeep = True
        Me.ctrLocalidad.Size = New System.Drawing.Size(199, 25)
        Me.ctrLocalidad.TabIndex = 16
        Me.ctrLocalidad.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLocalidad.WatermarkText = ""
        'Pais
        Me.Pais.AutoSelectAll = True
        Me.Pais.BackColor = System.Drawing.Color.White
        Me.Pais.Border.Class = "TextBoxBorder"
        Me.Pais.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Pais.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Pais.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.Pais, resources.GetString("Pais.EstiloEtiqueta"))
        Me.Pais.FocusHighlightEnabled = True
        Me.Pais.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pais.Location = New System.Drawing.Point(263, 194)
        Me.Pais.MaxLength = 50
        Me.Pais.Name = "Pais"
        Me.Pais.PreventEnterBeep = True
        Me.Pais.Size = New System.Drawing.Size(330, 25)
        Me.Pais.TabIndex = 13
        Me.Pais.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pais.WatermarkText = ""
        'ctrCiudad
        Me.ctrCiudad.AutoSelectAll = True
        Me.ctrCiudad.BackColor = System.Drawing.Color.White
        Me.ctrCiudad.Border.Class = "TextBoxBorder"
        Me.ctrCiudad.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCiudad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCiudad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCiudad, resources.GetString("ctrCiudad.EstiloEtiqueta"))
        Me.ctrCiudad.FocusHighlightEnabled = True
        Me.ctrCiudad.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCiudad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCiudad.Location = New System.Drawing.Point(182, 225)
        Me.ctrCiudad.MaxLength = 50
        Me.ctrCiudad.Name = "ctrCiudad"
        Me.ctrCiudad.PreventEnterBeep = True
        Me.ctrCiudad.Size = New System.Drawing.Size(206, 25)
        Me.ctrCiudad.TabIndex = 15
        Me.ctrCiudad.WatermarkFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCiudad.WatermarkText = ""
        'EtiquetaLocalidad
        Me.EtiquetaLocalidad.BackColor = System.Drawing.Color.Transparent
        Me.EtiquetaLocalidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.EtiquetaLocalidad, resources.GetString("EtiquetaLocalidad.EstiloEtiqueta"))
        Me.EtiquetaLocalidad.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.EtiquetaLocalidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EtiquetaLocalidad.Location = New System.Drawing.Point(40, 225)
        Me.EtiquetaLocalidad.Name = "EtiquetaLocalidad"
        Me.EtiquetaLocalidad.Size = New System.Drawing.Size(130, 18)
        Me.EtiquetaLocalidad.TabIndex = 14
        Me.EtiquetaLocalidad.Text = ""
        'ctrGuardarManDoc
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardarManDoc, Nothing)
        Me.ctrGuardarManDoc.UsarMismoProceso = True
        'Historial
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1117, 621)
        Me.Controls.Add(Me.ctrPanelFilters)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Historial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelFilters, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelFilters.ResumeLayout(False)
        Me.ctrHeaderPanel.ResumeLayout(False)
        Me.ctrHeaderPanel.PerformLayout()
        CType(Me.AdvTree1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FechaInicio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FechaFin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodigoPostalHistorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
