Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar

Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WhatsAppConfiguración
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatsAppConfiguración))
        Me.ctrActualizar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelProgreso5 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrListadoMensajes = New Global.ZenriTor.Core.Forms.Controles.CaptureGrid()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrPaginationControl = New Global.ZenriTor.Core.Forms.Controles.PaginationControl()
        Me.ctrTabItemProgresoMensajes = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrEnviarPrueba = New DevComponents.DotNetBar.ButtonX()
        Me.ctrReconectar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrDesconectar = New DevComponents.DotNetBar.ButtonX()
        Me.ShadowPanel4 = New Global.ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrMostrarCaducados = New DevComponents.DotNetBar.ButtonX()
        Me.ctrReenviarCaducados = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLimpiarCaducados = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTotalCaducados = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ShadowPanel3 = New Global.ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrMostrarInválidos = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLimpiarInválidos = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTotalInválidos = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ShadowPanel2 = New Global.ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrMostrarNoEnviados = New DevComponents.DotNetBar.ButtonX()
        Me.ctrReenviarNoEnviados = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLimpiarNoEnviados = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTotalNoEnviados = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ShadowPanel1 = New Global.ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrMostrarEnCola = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLimpiarEnCola = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTotalEnCola = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New Global.ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrMostrarEnviados = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLimpiarEnviados = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTotalEnviados = New DevComponents.DotNetBar.LabelX()
        Me.Label1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrEstadoConectado = New System.Windows.Forms.Label()
        Me.ctrSubTítuloConectado = New System.Windows.Forms.Label()
        Me.ctrTítuloConectado = New System.Windows.Forms.Label()
        Me.ctrImagenConectado = New System.Windows.Forms.PictureBox()
        Me.ctrTabItemProgresoConectado = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrTítuloActualizando = New System.Windows.Forms.Label()
        Me.ctrTabItemProgresoActualizando = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrCódigoQR = New System.Windows.Forms.PictureBox()
        Me.ctrSubTítuloDesconectado = New System.Windows.Forms.Label()
        Me.ctrTítuloDesconectado = New System.Windows.Forms.Label()
        Me.ctrTabItemProgresoDesconectado = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrTítuloError = New System.Windows.Forms.Label()
        Me.ctrTabItemProgresoError = New DevComponents.DotNetBar.TabItem(Me.components)
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControl.SuspendLayout()
        Me.ctrTabControlPanelProgreso5.SuspendLayout()
        CType(Me.ctrListadoMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControlPanelProgreso2.SuspendLayout()
        Me.ShadowPanel4.SuspendLayout()
        Me.ShadowPanel3.SuspendLayout()
        Me.ShadowPanel2.SuspendLayout()
        Me.ShadowPanel1.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrImagenConectado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControlPanelProgreso1.SuspendLayout()
        Me.ctrTabControlPanelProgreso3.SuspendLayout()
        CType(Me.ctrCódigoQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControlPanelProgreso4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrActualizar
        '
        Me.ctrActualizar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrActualizar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrActualizar.Location = New System.Drawing.Point(591, 3)
        Me.ctrActualizar.Name = "ctrActualizar"
        Me.ctrActualizar.Size = New System.Drawing.Size(96, 23)
        Me.ctrActualizar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrActualizar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Actualizar
        Me.ctrActualizar.SymbolSize = 10.0!
        Me.ctrActualizar.TabIndex = 8
        Me.ctrActualizar.Text = "Actualizar"
        '
        'ctrTabControl
        '
        Me.ctrTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTabControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrTabControl.CanReorderTabs = False
        Me.ctrTabControl.ColorScheme.TabBackground = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBackground2 = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
        Me.ctrTabControl.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
        Me.ctrTabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso3)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso4)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso2)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso1)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso5)
        Me.ctrTabControl.Location = New System.Drawing.Point(0, 32)
        Me.ctrTabControl.Name = "ctrTabControl"
        Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Verdana", 9.75!)
        Me.ctrTabControl.SelectedTabIndex = 0
        Me.ctrTabControl.Size = New System.Drawing.Size(690, 430)
        Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005Dock
        Me.ctrTabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
        Me.ctrTabControl.TabIndex = 9
        Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgresoActualizando)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgresoConectado)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgresoDesconectado)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgresoError)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgresoMensajes)
        Me.ctrTabControl.TabStop = False
        Me.ctrTabControl.TabsVisible = False
        '
        'ctrTabControlPanelProgreso5
        '
        Me.ctrTabControlPanelProgreso5.Controls.Add(Me.ctrListadoMensajes)
        Me.ctrTabControlPanelProgreso5.Controls.Add(Me.ctrPaginationControl)
        Me.ctrTabControlPanelProgreso5.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrTabControlPanelProgreso5.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso5.Name = "ctrTabControlPanelProgreso5"
        Me.ctrTabControlPanelProgreso5.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelProgreso5.Size = New System.Drawing.Size(690, 401)
        Me.ctrTabControlPanelProgreso5.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso5.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso5.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso5.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso5.TabIndex = 17
        Me.ctrTabControlPanelProgreso5.TabItem = Me.ctrTabItemProgresoMensajes
        '
        'ctrListadoMensajes
        '
        Me.ctrListadoMensajes.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListadoMensajes.AllowExternalDrop = False
        Me.ctrListadoMensajes.BackColor = System.Drawing.SystemColors.Window
        Me.ctrListadoMensajes.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ctrListadoMensajes.BackgroundStyle.Class = ""
        Me.ctrListadoMensajes.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListadoMensajes.CanDeleteWithSuprim = True
        Me.ctrListadoMensajes.CarpetaRegEdit = Nothing
        Me.ctrListadoMensajes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrListadoMensajes.DoubleClickTogglesNode = False
        Me.ctrListadoMensajes.DragDropEnabled = False
        Me.ctrListadoMensajes.DragDropNodeCopyEnabled = False
        Me.ctrListadoMensajes.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrListadoMensajes.ExpandWidth = 0
        Me.ctrListadoMensajes.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ctrListadoMensajes.ForeColor = System.Drawing.Color.Black
        Me.ctrListadoMensajes.GridColumnLineResizeEnabled = True
        Me.ctrListadoMensajes.GridColumnLines = False
        Me.ctrListadoMensajes.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrListadoMensajes.LicenseKey = Nothing
        Me.ctrListadoMensajes.Location = New System.Drawing.Point(1, 30)
        Me.ctrListadoMensajes.Name = "ctrListadoMensajes"
        Me.ctrListadoMensajes.NodesConnector = Me.NodeConnector1
        Me.ctrListadoMensajes.NodeStyle = Me.ElementStyle2
        Me.ctrListadoMensajes.PathSeparator = ";"
        Me.ctrListadoMensajes.PermitirDuplicados = True
        Me.ctrListadoMensajes.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.ctrListadoMensajes.Size = New System.Drawing.Size(688, 370)
        Me.ctrListadoMensajes.Styles.Add(Me.ElementStyle2)
        Me.ctrListadoMensajes.TabIndex = 23
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrPaginationControl
        '
        Me.ctrPaginationControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrPaginationControl.ButtonsSymbolColor = System.Drawing.Color.Black
        Me.ctrPaginationControl.ComboBackColor = System.Drawing.SystemColors.Control
        Me.ctrPaginationControl.ComboDisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPaginationControl.ComboFocusHighlightColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.ctrPaginationControl.ComboForeColor = System.Drawing.SystemColors.WindowText
        Me.ctrPaginationControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrPaginationControl.FireEvents = True
        Me.ctrPaginationControl.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ctrPaginationControl.IncluirTodosEnRango = False
        Me.ctrPaginationControl.LabelsForeColor = System.Drawing.Color.Black
        Me.ctrPaginationControl.Location = New System.Drawing.Point(1, 1)
        Me.ctrPaginationControl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrPaginationControl.Name = "ctrPaginationControl"
        Me.ctrPaginationControl.PaginationVisible = True
        Me.ctrPaginationControl.RangoRegistros = "10,25,50"
        Me.ctrPaginationControl.Size = New System.Drawing.Size(688, 29)
        Me.ctrPaginationControl.TabIndex = 24
        Me.ctrPaginationControl.TotalRegistros = 0
        '
        'ctrTabItemProgresoMensajes
        '
        Me.ctrTabItemProgresoMensajes.AttachedControl = Me.ctrTabControlPanelProgreso5
        Me.ctrTabItemProgresoMensajes.Name = "ctrTabItemProgresoMensajes"
        Me.ctrTabItemProgresoMensajes.Text = "Mensajes"
        '
        'ctrTabControlPanelProgreso2
        '
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrEnviarPrueba)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrReconectar)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrDesconectar)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ShadowPanel4)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ShadowPanel3)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ShadowPanel2)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ShadowPanel1)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrShadowPanel)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrEstadoConectado)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrSubTítuloConectado)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrTítuloConectado)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrImagenConectado)
        Me.ctrTabControlPanelProgreso2.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrTabControlPanelProgreso2.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso2.Name = "ctrTabControlPanelProgreso2"
        Me.ctrTabControlPanelProgreso2.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso2.Size = New System.Drawing.Size(690, 401)
        Me.ctrTabControlPanelProgreso2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso2.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso2.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso2.TabIndex = 4
        Me.ctrTabControlPanelProgreso2.TabItem = Me.ctrTabItemProgresoConectado
        '
        'ctrEnviarPrueba
        '
        Me.ctrEnviarPrueba.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrEnviarPrueba.BackColor = System.Drawing.Color.White
        Me.ctrEnviarPrueba.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEnviarPrueba.Location = New System.Drawing.Point(14, 360)
        Me.ctrEnviarPrueba.Name = "ctrEnviarPrueba"
        Me.ctrEnviarPrueba.Size = New System.Drawing.Size(186, 23)
        Me.ctrEnviarPrueba.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrEnviarPrueba.Symbol = ""
        Me.ctrEnviarPrueba.SymbolSize = 10.0!
        Me.ctrEnviarPrueba.TabIndex = 11
        Me.ctrEnviarPrueba.Text = "Enviar mensaje de prueba"
        '
        'ctrReconectar
        '
        Me.ctrReconectar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrReconectar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrReconectar.BackColor = System.Drawing.Color.White
        Me.ctrReconectar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrReconectar.Location = New System.Drawing.Point(569, 360)
        Me.ctrReconectar.Name = "ctrReconectar"
        Me.ctrReconectar.Size = New System.Drawing.Size(109, 23)
        Me.ctrReconectar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrReconectar.Symbol = ""
        Me.ctrReconectar.SymbolSize = 10.0!
        Me.ctrReconectar.TabIndex = 10
        Me.ctrReconectar.Text = "Reconectar"
        '
        'ctrDesconectar
        '
        Me.ctrDesconectar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrDesconectar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDesconectar.BackColor = System.Drawing.Color.White
        Me.ctrDesconectar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrDesconectar.Location = New System.Drawing.Point(454, 360)
        Me.ctrDesconectar.Name = "ctrDesconectar"
        Me.ctrDesconectar.Size = New System.Drawing.Size(109, 23)
        Me.ctrDesconectar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDesconectar.Symbol = ""
        Me.ctrDesconectar.SymbolSize = 10.0!
        Me.ctrDesconectar.TabIndex = 9
        Me.ctrDesconectar.Text = "Desconectar"
        '
        'ShadowPanel4
        '
        Me.ShadowPanel4.BackColor = System.Drawing.Color.White
        Me.ShadowPanel4.Controls.Add(Me.ctrMostrarCaducados)
        Me.ShadowPanel4.Controls.Add(Me.ctrReenviarCaducados)
        Me.ShadowPanel4.Controls.Add(Me.ctrLimpiarCaducados)
        Me.ShadowPanel4.Controls.Add(Me.ctrTotalCaducados)
        Me.ShadowPanel4.Controls.Add(Me.LabelX4)
        Me.ShadowPanel4.Efecto = Global.ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ShadowPanel4.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ShadowPanel4.EfectoCentralColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ShadowPanel4.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ShadowPanel4.Location = New System.Drawing.Point(542, 253)
        Me.ShadowPanel4.Name = "ShadowPanel4"
        Me.ShadowPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ShadowPanel4.Size = New System.Drawing.Size(135, 100)
        Me.ShadowPanel4.TabIndex = 8
        '
        'ctrMostrarCaducados
        '
        Me.ctrMostrarCaducados.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMostrarCaducados.BackColor = System.Drawing.Color.Transparent
        Me.ctrMostrarCaducados.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrMostrarCaducados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrMostrarCaducados.Location = New System.Drawing.Point(14, 39)
        Me.ctrMostrarCaducados.Name = "ctrMostrarCaducados"
        Me.ctrMostrarCaducados.Size = New System.Drawing.Size(23, 23)
        Me.ctrMostrarCaducados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMostrarCaducados.Symbol = ""
        Me.ctrMostrarCaducados.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrMostrarCaducados.SymbolSize = 12.0!
        Me.ctrMostrarCaducados.TabIndex = 13
        Me.ctrMostrarCaducados.Visible = False
        '
        'ctrReenviarCaducados
        '
        Me.ctrReenviarCaducados.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrReenviarCaducados.BackColor = System.Drawing.Color.Transparent
        Me.ctrReenviarCaducados.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrReenviarCaducados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrReenviarCaducados.Location = New System.Drawing.Point(71, 39)
        Me.ctrReenviarCaducados.Name = "ctrReenviarCaducados"
        Me.ctrReenviarCaducados.Size = New System.Drawing.Size(23, 23)
        Me.ctrReenviarCaducados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrReenviarCaducados.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Actualizar
        Me.ctrReenviarCaducados.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrReenviarCaducados.SymbolSize = 12.0!
        Me.ctrReenviarCaducados.TabIndex = 12
        '
        'ctrLimpiarCaducados
        '
        Me.ctrLimpiarCaducados.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrLimpiarCaducados.BackColor = System.Drawing.Color.Transparent
        Me.ctrLimpiarCaducados.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrLimpiarCaducados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrLimpiarCaducados.Location = New System.Drawing.Point(97, 39)
        Me.ctrLimpiarCaducados.Name = "ctrLimpiarCaducados"
        Me.ctrLimpiarCaducados.Size = New System.Drawing.Size(23, 23)
        Me.ctrLimpiarCaducados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrLimpiarCaducados.Symbol = ""
        Me.ctrLimpiarCaducados.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrLimpiarCaducados.SymbolSize = 12.0!
        Me.ctrLimpiarCaducados.TabIndex = 10
        '
        'ctrTotalCaducados
        '
        Me.ctrTotalCaducados.BackColor = System.Drawing.Color.Transparent
        Me.ctrTotalCaducados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotalCaducados.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrTotalCaducados.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ctrTotalCaducados.ForeColor = System.Drawing.Color.Black
        Me.ctrTotalCaducados.Location = New System.Drawing.Point(10, 62)
        Me.ctrTotalCaducados.Name = "ctrTotalCaducados"
        Me.ctrTotalCaducados.PaddingBottom = 5
        Me.ctrTotalCaducados.PaddingRight = 10
        Me.ctrTotalCaducados.Size = New System.Drawing.Size(115, 28)
        Me.ctrTotalCaducados.SymbolSize = 15.0!
        Me.ctrTotalCaducados.TabIndex = 6
        Me.ctrTotalCaducados.Text = "0"
        Me.ctrTotalCaducados.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(10, 10)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.PaddingLeft = 2
        Me.LabelX4.PaddingTop = 5
        Me.LabelX4.Size = New System.Drawing.Size(115, 28)
        Me.LabelX4.Symbol = ""
        Me.LabelX4.SymbolSize = 15.0!
        Me.LabelX4.TabIndex = 5
        Me.LabelX4.Text = "Caducados"
        Me.LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ShadowPanel3
        '
        Me.ShadowPanel3.BackColor = System.Drawing.Color.White
        Me.ShadowPanel3.Controls.Add(Me.ctrMostrarInválidos)
        Me.ShadowPanel3.Controls.Add(Me.ctrLimpiarInválidos)
        Me.ShadowPanel3.Controls.Add(Me.ctrTotalInválidos)
        Me.ShadowPanel3.Controls.Add(Me.LabelX3)
        Me.ShadowPanel3.Efecto = Global.ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ShadowPanel3.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ShadowPanel3.EfectoCentralColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShadowPanel3.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ShadowPanel3.Location = New System.Drawing.Point(407, 253)
        Me.ShadowPanel3.Name = "ShadowPanel3"
        Me.ShadowPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ShadowPanel3.Size = New System.Drawing.Size(135, 100)
        Me.ShadowPanel3.TabIndex = 7
        '
        'ctrMostrarInválidos
        '
        Me.ctrMostrarInválidos.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMostrarInválidos.BackColor = System.Drawing.Color.Transparent
        Me.ctrMostrarInválidos.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrMostrarInválidos.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrMostrarInválidos.Location = New System.Drawing.Point(14, 39)
        Me.ctrMostrarInválidos.Name = "ctrMostrarInválidos"
        Me.ctrMostrarInválidos.Size = New System.Drawing.Size(23, 23)
        Me.ctrMostrarInválidos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMostrarInválidos.Symbol = ""
        Me.ctrMostrarInválidos.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrMostrarInválidos.SymbolSize = 12.0!
        Me.ctrMostrarInválidos.TabIndex = 11
        Me.ctrMostrarInválidos.Visible = False
        '
        'ctrLimpiarInválidos
        '
        Me.ctrLimpiarInválidos.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrLimpiarInválidos.BackColor = System.Drawing.Color.Transparent
        Me.ctrLimpiarInválidos.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrLimpiarInválidos.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrLimpiarInválidos.Location = New System.Drawing.Point(97, 39)
        Me.ctrLimpiarInválidos.Name = "ctrLimpiarInválidos"
        Me.ctrLimpiarInválidos.Size = New System.Drawing.Size(23, 23)
        Me.ctrLimpiarInválidos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrLimpiarInválidos.Symbol = ""
        Me.ctrLimpiarInválidos.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrLimpiarInválidos.SymbolSize = 12.0!
        Me.ctrLimpiarInválidos.TabIndex = 10
        '
        'ctrTotalInválidos
        '
        Me.ctrTotalInválidos.BackColor = System.Drawing.Color.Transparent
        Me.ctrTotalInválidos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotalInválidos.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrTotalInválidos.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ctrTotalInválidos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrTotalInválidos.Location = New System.Drawing.Point(10, 62)
        Me.ctrTotalInválidos.Name = "ctrTotalInválidos"
        Me.ctrTotalInválidos.PaddingBottom = 5
        Me.ctrTotalInválidos.PaddingRight = 10
        Me.ctrTotalInválidos.Size = New System.Drawing.Size(115, 28)
        Me.ctrTotalInválidos.SymbolSize = 15.0!
        Me.ctrTotalInválidos.TabIndex = 5
        Me.ctrTotalInválidos.Text = "0"
        Me.ctrTotalInválidos.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(10, 10)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.PaddingLeft = 2
        Me.LabelX3.PaddingTop = 5
        Me.LabelX3.Size = New System.Drawing.Size(115, 28)
        Me.LabelX3.Symbol = ""
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = "Inválidos"
        Me.LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ShadowPanel2
        '
        Me.ShadowPanel2.BackColor = System.Drawing.Color.White
        Me.ShadowPanel2.Controls.Add(Me.ctrMostrarNoEnviados)
        Me.ShadowPanel2.Controls.Add(Me.ctrReenviarNoEnviados)
        Me.ShadowPanel2.Controls.Add(Me.ctrLimpiarNoEnviados)
        Me.ShadowPanel2.Controls.Add(Me.ctrTotalNoEnviados)
        Me.ShadowPanel2.Controls.Add(Me.LabelX2)
        Me.ShadowPanel2.Efecto = Global.ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ShadowPanel2.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ShadowPanel2.EfectoCentralColor = System.Drawing.Color.MistyRose
        Me.ShadowPanel2.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ShadowPanel2.Location = New System.Drawing.Point(272, 253)
        Me.ShadowPanel2.Name = "ShadowPanel2"
        Me.ShadowPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ShadowPanel2.Size = New System.Drawing.Size(135, 100)
        Me.ShadowPanel2.TabIndex = 6
        '
        'ctrMostrarNoEnviados
        '
        Me.ctrMostrarNoEnviados.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMostrarNoEnviados.BackColor = System.Drawing.Color.Transparent
        Me.ctrMostrarNoEnviados.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrMostrarNoEnviados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrMostrarNoEnviados.Location = New System.Drawing.Point(14, 39)
        Me.ctrMostrarNoEnviados.Name = "ctrMostrarNoEnviados"
        Me.ctrMostrarNoEnviados.Size = New System.Drawing.Size(23, 23)
        Me.ctrMostrarNoEnviados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMostrarNoEnviados.Symbol = ""
        Me.ctrMostrarNoEnviados.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrMostrarNoEnviados.SymbolSize = 12.0!
        Me.ctrMostrarNoEnviados.TabIndex = 12
        Me.ctrMostrarNoEnviados.Visible = False
        '
        'ctrReenviarNoEnviados
        '
        Me.ctrReenviarNoEnviados.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrReenviarNoEnviados.BackColor = System.Drawing.Color.Transparent
        Me.ctrReenviarNoEnviados.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrReenviarNoEnviados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrReenviarNoEnviados.Location = New System.Drawing.Point(71, 39)
        Me.ctrReenviarNoEnviados.Name = "ctrReenviarNoEnviados"
        Me.ctrReenviarNoEnviados.Size = New System.Drawing.Size(23, 23)
        Me.ctrReenviarNoEnviados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrReenviarNoEnviados.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Actualizar
        Me.ctrReenviarNoEnviados.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrReenviarNoEnviados.SymbolSize = 12.0!
        Me.ctrReenviarNoEnviados.TabIndex = 11
        '
        'ctrLimpiarNoEnviados
        '
        Me.ctrLimpiarNoEnviados.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrLimpiarNoEnviados.BackColor = System.Drawing.Color.Transparent
        Me.ctrLimpiarNoEnviados.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrLimpiarNoEnviados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrLimpiarNoEnviados.Location = New System.Drawing.Point(97, 39)
        Me.ctrLimpiarNoEnviados.Name = "ctrLimpiarNoEnviados"
        Me.ctrLimpiarNoEnviados.Size = New System.Drawing.Size(23, 23)
        Me.ctrLimpiarNoEnviados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrLimpiarNoEnviados.Symbol = ""
        Me.ctrLimpiarNoEnviados.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrLimpiarNoEnviados.SymbolSize = 12.0!
        Me.ctrLimpiarNoEnviados.TabIndex = 10
        '
        'ctrTotalNoEnviados
        '
        Me.ctrTotalNoEnviados.BackColor = System.Drawing.Color.Transparent
        Me.ctrTotalNoEnviados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotalNoEnviados.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrTotalNoEnviados.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ctrTotalNoEnviados.ForeColor = System.Drawing.Color.Black
        Me.ctrTotalNoEnviados.Location = New System.Drawing.Point(10, 62)
        Me.ctrTotalNoEnviados.Name = "ctrTotalNoEnviados"
        Me.ctrTotalNoEnviados.PaddingBottom = 5
        Me.ctrTotalNoEnviados.PaddingRight = 10
        Me.ctrTotalNoEnviados.Size = New System.Drawing.Size(115, 28)
        Me.ctrTotalNoEnviados.SymbolSize = 15.0!
        Me.ctrTotalNoEnviados.TabIndex = 4
        Me.ctrTotalNoEnviados.Text = "0"
        Me.ctrTotalNoEnviados.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(10, 10)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.PaddingLeft = 2
        Me.LabelX2.PaddingTop = 5
        Me.LabelX2.Size = New System.Drawing.Size(115, 28)
        Me.LabelX2.Symbol = ""
        Me.LabelX2.SymbolSize = 15.0!
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "No enviados"
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ShadowPanel1
        '
        Me.ShadowPanel1.BackColor = System.Drawing.Color.White
        Me.ShadowPanel1.Controls.Add(Me.ctrMostrarEnCola)
        Me.ShadowPanel1.Controls.Add(Me.ctrLimpiarEnCola)
        Me.ShadowPanel1.Controls.Add(Me.ctrTotalEnCola)
        Me.ShadowPanel1.Controls.Add(Me.LabelX1)
        Me.ShadowPanel1.Efecto = Global.ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ShadowPanel1.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ShadowPanel1.EfectoCentralColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ShadowPanel1.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ShadowPanel1.Location = New System.Drawing.Point(139, 253)
        Me.ShadowPanel1.Name = "ShadowPanel1"
        Me.ShadowPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ShadowPanel1.Size = New System.Drawing.Size(135, 100)
        Me.ShadowPanel1.TabIndex = 5
        '
        'ctrMostrarEnCola
        '
        Me.ctrMostrarEnCola.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMostrarEnCola.BackColor = System.Drawing.Color.Transparent
        Me.ctrMostrarEnCola.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrMostrarEnCola.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrMostrarEnCola.Location = New System.Drawing.Point(14, 39)
        Me.ctrMostrarEnCola.Name = "ctrMostrarEnCola"
        Me.ctrMostrarEnCola.Size = New System.Drawing.Size(23, 23)
        Me.ctrMostrarEnCola.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMostrarEnCola.Symbol = ""
        Me.ctrMostrarEnCola.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrMostrarEnCola.SymbolSize = 12.0!
        Me.ctrMostrarEnCola.TabIndex = 11
        Me.ctrMostrarEnCola.Visible = False
        '
        'ctrLimpiarEnCola
        '
        Me.ctrLimpiarEnCola.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrLimpiarEnCola.BackColor = System.Drawing.Color.Transparent
        Me.ctrLimpiarEnCola.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrLimpiarEnCola.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrLimpiarEnCola.Location = New System.Drawing.Point(97, 39)
        Me.ctrLimpiarEnCola.Name = "ctrLimpiarEnCola"
        Me.ctrLimpiarEnCola.Size = New System.Drawing.Size(23, 23)
        Me.ctrLimpiarEnCola.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrLimpiarEnCola.Symbol = ""
        Me.ctrLimpiarEnCola.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrLimpiarEnCola.SymbolSize = 12.0!
        Me.ctrLimpiarEnCola.TabIndex = 10
        '
        'ctrTotalEnCola
        '
        Me.ctrTotalEnCola.BackColor = System.Drawing.Color.Transparent
        Me.ctrTotalEnCola.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotalEnCola.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrTotalEnCola.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ctrTotalEnCola.ForeColor = System.Drawing.Color.Black
        Me.ctrTotalEnCola.Location = New System.Drawing.Point(10, 62)
        Me.ctrTotalEnCola.Name = "ctrTotalEnCola"
        Me.ctrTotalEnCola.PaddingBottom = 5
        Me.ctrTotalEnCola.PaddingRight = 10
        Me.ctrTotalEnCola.Size = New System.Drawing.Size(115, 28)
        Me.ctrTotalEnCola.SymbolSize = 15.0!
        Me.ctrTotalEnCola.TabIndex = 3
        Me.ctrTotalEnCola.Text = "0"
        Me.ctrTotalEnCola.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(10, 10)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.PaddingLeft = 2
        Me.LabelX1.PaddingTop = 5
        Me.LabelX1.Size = New System.Drawing.Size(115, 28)
        Me.LabelX1.Symbol = ""
        Me.LabelX1.SymbolSize = 15.0!
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "En cola"
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.BackColor = System.Drawing.Color.White
        Me.ctrShadowPanel.Controls.Add(Me.ctrMostrarEnviados)
        Me.ctrShadowPanel.Controls.Add(Me.ctrLimpiarEnviados)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTotalEnviados)
        Me.ctrShadowPanel.Controls.Add(Me.Label1)
        Me.ctrShadowPanel.Efecto = Global.ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.Chartreuse
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 253)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(135, 100)
        Me.ctrShadowPanel.TabIndex = 4
        '
        'ctrMostrarEnviados
        '
        Me.ctrMostrarEnviados.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMostrarEnviados.BackColor = System.Drawing.Color.Transparent
        Me.ctrMostrarEnviados.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrMostrarEnviados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrMostrarEnviados.Location = New System.Drawing.Point(14, 39)
        Me.ctrMostrarEnviados.Name = "ctrMostrarEnviados"
        Me.ctrMostrarEnviados.Size = New System.Drawing.Size(23, 23)
        Me.ctrMostrarEnviados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMostrarEnviados.Symbol = ""
        Me.ctrMostrarEnviados.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrMostrarEnviados.SymbolSize = 12.0!
        Me.ctrMostrarEnviados.TabIndex = 10
        Me.ctrMostrarEnviados.Visible = False
        '
        'ctrLimpiarEnviados
        '
        Me.ctrLimpiarEnviados.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrLimpiarEnviados.BackColor = System.Drawing.Color.Transparent
        Me.ctrLimpiarEnviados.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrLimpiarEnviados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ctrLimpiarEnviados.Location = New System.Drawing.Point(97, 39)
        Me.ctrLimpiarEnviados.Name = "ctrLimpiarEnviados"
        Me.ctrLimpiarEnviados.Size = New System.Drawing.Size(23, 23)
        Me.ctrLimpiarEnviados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrLimpiarEnviados.Symbol = ""
        Me.ctrLimpiarEnviados.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ctrLimpiarEnviados.SymbolSize = 12.0!
        Me.ctrLimpiarEnviados.TabIndex = 9
        '
        'ctrTotalEnviados
        '
        Me.ctrTotalEnviados.BackColor = System.Drawing.Color.Transparent
        Me.ctrTotalEnviados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotalEnviados.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrTotalEnviados.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ctrTotalEnviados.ForeColor = System.Drawing.Color.Black
        Me.ctrTotalEnviados.Location = New System.Drawing.Point(10, 62)
        Me.ctrTotalEnviados.Name = "ctrTotalEnviados"
        Me.ctrTotalEnviados.PaddingBottom = 5
        Me.ctrTotalEnviados.PaddingRight = 10
        Me.ctrTotalEnviados.Size = New System.Drawing.Size(115, 28)
        Me.ctrTotalEnviados.SymbolSize = 15.0!
        Me.ctrTotalEnviados.TabIndex = 2
        Me.ctrTotalEnviados.Text = "0"
        Me.ctrTotalEnviados.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.PaddingLeft = 2
        Me.Label1.PaddingTop = 5
        Me.Label1.Size = New System.Drawing.Size(115, 28)
        Me.Label1.Symbol = ""
        Me.Label1.SymbolSize = 15.0!
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Enviados"
        Me.Label1.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrEstadoConectado
        '
        Me.ctrEstadoConectado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEstadoConectado.BackColor = System.Drawing.Color.Transparent
        Me.ctrEstadoConectado.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrEstadoConectado.ForeColor = System.Drawing.Color.Black
        Me.ctrEstadoConectado.Location = New System.Drawing.Point(263, 140)
        Me.ctrEstadoConectado.Name = "ctrEstadoConectado"
        Me.ctrEstadoConectado.Size = New System.Drawing.Size(415, 92)
        Me.ctrEstadoConectado.TabIndex = 3
        Me.ctrEstadoConectado.Text = "Estado"
        '
        'ctrSubTítuloConectado
        '
        Me.ctrSubTítuloConectado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSubTítuloConectado.BackColor = System.Drawing.Color.Transparent
        Me.ctrSubTítuloConectado.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrSubTítuloConectado.ForeColor = System.Drawing.Color.Black
        Me.ctrSubTítuloConectado.Location = New System.Drawing.Point(262, 37)
        Me.ctrSubTítuloConectado.Name = "ctrSubTítuloConectado"
        Me.ctrSubTítuloConectado.Size = New System.Drawing.Size(415, 119)
        Me.ctrSubTítuloConectado.TabIndex = 2
        Me.ctrSubTítuloConectado.Text = "Dispositivo enlazado"
        '
        'ctrTítuloConectado
        '
        Me.ctrTítuloConectado.AutoSize = True
        Me.ctrTítuloConectado.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloConectado.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTítuloConectado.ForeColor = System.Drawing.Color.Black
        Me.ctrTítuloConectado.Location = New System.Drawing.Point(262, -1)
        Me.ctrTítuloConectado.Name = "ctrTítuloConectado"
        Me.ctrTítuloConectado.Size = New System.Drawing.Size(118, 30)
        Me.ctrTítuloConectado.TabIndex = 1
        Me.ctrTítuloConectado.Text = "Conectado"
        '
        'ctrImagenConectado
        '
        Me.ctrImagenConectado.BackColor = System.Drawing.Color.Transparent
        Me.ctrImagenConectado.BackgroundImage = Global.ZenriTor.JALRINIX.My.Resources.Recursos.WhatsAppConectado
        Me.ctrImagenConectado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ctrImagenConectado.Location = New System.Drawing.Point(14, -1)
        Me.ctrImagenConectado.Name = "ctrImagenConectado"
        Me.ctrImagenConectado.Size = New System.Drawing.Size(233, 233)
        Me.ctrImagenConectado.TabIndex = 0
        Me.ctrImagenConectado.TabStop = False
        '
        'ctrTabItemProgresoConectado
        '
        Me.ctrTabItemProgresoConectado.AttachedControl = Me.ctrTabControlPanelProgreso2
        Me.ctrTabItemProgresoConectado.Name = "ctrTabItemProgresoConectado"
        Me.ctrTabItemProgresoConectado.Text = "Conectado"
        '
        'ctrTabControlPanelProgreso1
        '
        Me.ctrTabControlPanelProgreso1.Controls.Add(Me.ctrTítuloActualizando)
        Me.ctrTabControlPanelProgreso1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrTabControlPanelProgreso1.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso1.Name = "ctrTabControlPanelProgreso1"
        Me.ctrTabControlPanelProgreso1.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso1.Size = New System.Drawing.Size(690, 401)
        Me.ctrTabControlPanelProgreso1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso1.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso1.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso1.TabIndex = 0
        Me.ctrTabControlPanelProgreso1.TabItem = Me.ctrTabItemProgresoActualizando
        '
        'ctrTítuloActualizando
        '
        Me.ctrTítuloActualizando.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloActualizando.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrTítuloActualizando.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTítuloActualizando.ForeColor = System.Drawing.Color.Black
        Me.ctrTítuloActualizando.Location = New System.Drawing.Point(10, 10)
        Me.ctrTítuloActualizando.Name = "ctrTítuloActualizando"
        Me.ctrTítuloActualizando.Size = New System.Drawing.Size(670, 381)
        Me.ctrTítuloActualizando.TabIndex = 3
        Me.ctrTítuloActualizando.Text = "Actualizando..."
        Me.ctrTítuloActualizando.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctrTabItemProgresoActualizando
        '
        Me.ctrTabItemProgresoActualizando.AttachedControl = Me.ctrTabControlPanelProgreso1
        Me.ctrTabItemProgresoActualizando.Name = "ctrTabItemProgresoActualizando"
        Me.ctrTabItemProgresoActualizando.Text = "Actualizando"
        '
        'ctrTabControlPanelProgreso3
        '
        Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrCódigoQR)
        Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrSubTítuloDesconectado)
        Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrTítuloDesconectado)
        Me.ctrTabControlPanelProgreso3.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrTabControlPanelProgreso3.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso3.Name = "ctrTabControlPanelProgreso3"
        Me.ctrTabControlPanelProgreso3.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso3.Size = New System.Drawing.Size(690, 401)
        Me.ctrTabControlPanelProgreso3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso3.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso3.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso3.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso3.TabIndex = 8
        Me.ctrTabControlPanelProgreso3.TabItem = Me.ctrTabItemProgresoDesconectado
        '
        'ctrCódigoQR
        '
        Me.ctrCódigoQR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCódigoQR.BackColor = System.Drawing.Color.Transparent
        Me.ctrCódigoQR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ctrCódigoQR.Location = New System.Drawing.Point(283, 3)
        Me.ctrCódigoQR.Name = "ctrCódigoQR"
        Me.ctrCódigoQR.Size = New System.Drawing.Size(394, 388)
        Me.ctrCódigoQR.TabIndex = 9
        Me.ctrCódigoQR.TabStop = False
        '
        'ctrSubTítuloDesconectado
        '
        Me.ctrSubTítuloDesconectado.BackColor = System.Drawing.Color.Transparent
        Me.ctrSubTítuloDesconectado.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrSubTítuloDesconectado.ForeColor = System.Drawing.Color.Black
        Me.ctrSubTítuloDesconectado.Location = New System.Drawing.Point(14, 102)
        Me.ctrSubTítuloDesconectado.Name = "ctrSubTítuloDesconectado"
        Me.ctrSubTítuloDesconectado.Size = New System.Drawing.Size(263, 274)
        Me.ctrSubTítuloDesconectado.TabIndex = 4
        Me.ctrSubTítuloDesconectado.Text = resources.GetString("ctrSubTítuloDesconectado.Text")
        '
        'ctrTítuloDesconectado
        '
        Me.ctrTítuloDesconectado.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloDesconectado.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTítuloDesconectado.ForeColor = System.Drawing.Color.Black
        Me.ctrTítuloDesconectado.Location = New System.Drawing.Point(13, 0)
        Me.ctrTítuloDesconectado.Name = "ctrTítuloDesconectado"
        Me.ctrTítuloDesconectado.Size = New System.Drawing.Size(263, 98)
        Me.ctrTítuloDesconectado.TabIndex = 3
        Me.ctrTítuloDesconectado.Text = "Vincular dispositivo"
        '
        'ctrTabItemProgresoDesconectado
        '
        Me.ctrTabItemProgresoDesconectado.AttachedControl = Me.ctrTabControlPanelProgreso3
        Me.ctrTabItemProgresoDesconectado.Name = "ctrTabItemProgresoDesconectado"
        Me.ctrTabItemProgresoDesconectado.Text = "Desconectado"
        '
        'ctrTabControlPanelProgreso4
        '
        Me.ctrTabControlPanelProgreso4.Controls.Add(Me.ctrTítuloError)
        Me.ctrTabControlPanelProgreso4.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrTabControlPanelProgreso4.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso4.Name = "ctrTabControlPanelProgreso4"
        Me.ctrTabControlPanelProgreso4.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelProgreso4.Size = New System.Drawing.Size(690, 401)
        Me.ctrTabControlPanelProgreso4.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso4.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso4.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso4.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso4.TabIndex = 12
        Me.ctrTabControlPanelProgreso4.TabItem = Me.ctrTabItemProgresoError
        '
        'ctrTítuloError
        '
        Me.ctrTítuloError.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrTítuloError.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTítuloError.ForeColor = System.Drawing.Color.Black
        Me.ctrTítuloError.Location = New System.Drawing.Point(1, 1)
        Me.ctrTítuloError.Name = "ctrTítuloError"
        Me.ctrTítuloError.Size = New System.Drawing.Size(688, 399)
        Me.ctrTítuloError.TabIndex = 4
        Me.ctrTítuloError.Text = "Error de configuración"
        Me.ctrTítuloError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctrTabItemProgresoError
        '
        Me.ctrTabItemProgresoError.AttachedControl = Me.ctrTabControlPanelProgreso4
        Me.ctrTabItemProgresoError.Name = "ctrTabItemProgresoError"
        Me.ctrTabItemProgresoError.Text = "Error"
        '
        'WhatsAppConfiguración
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ctrTabControl)
        Me.Controls.Add(Me.ctrActualizar)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "WhatsAppConfiguración"
        Me.Size = New System.Drawing.Size(690, 463)
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControl.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso5.ResumeLayout(False)
        CType(Me.ctrListadoMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControlPanelProgreso2.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso2.PerformLayout()
        Me.ShadowPanel4.ResumeLayout(False)
        Me.ShadowPanel3.ResumeLayout(False)
        Me.ShadowPanel2.ResumeLayout(False)
        Me.ShadowPanel1.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        CType(Me.ctrImagenConectado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControlPanelProgreso1.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso3.ResumeLayout(False)
        CType(Me.ctrCódigoQR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControlPanelProgreso4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrActualizar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelProgreso2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrImagenConectado As System.Windows.Forms.PictureBox
    Friend WithEvents ctrTabItemProgresoConectado As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelProgreso1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgresoActualizando As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelProgreso3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgresoDesconectado As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrSubTítuloConectado As System.Windows.Forms.Label
    Friend WithEvents ctrTítuloConectado As System.Windows.Forms.Label
    Friend WithEvents ctrSubTítuloDesconectado As System.Windows.Forms.Label
    Friend WithEvents ctrTítuloDesconectado As System.Windows.Forms.Label
    Friend WithEvents ctrCódigoQR As System.Windows.Forms.PictureBox
    Friend WithEvents ctrTabControlPanelProgreso4 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgresoError As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTítuloActualizando As System.Windows.Forms.Label
    Friend WithEvents ctrTítuloError As System.Windows.Forms.Label
    Friend WithEvents ctrEstadoConectado As System.Windows.Forms.Label
    Friend WithEvents ShadowPanel4 As Global.ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ShadowPanel3 As Global.ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ShadowPanel2 As Global.ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ShadowPanel1 As Global.ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrShadowPanel As Global.ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotalCaducados As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotalInválidos As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotalNoEnviados As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotalEnCola As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotalEnviados As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEnviarPrueba As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrReconectar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDesconectar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrLimpiarCaducados As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrLimpiarInválidos As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrLimpiarNoEnviados As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrLimpiarEnCola As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrLimpiarEnviados As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrReenviarCaducados As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrReenviarNoEnviados As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTabControlPanelProgreso5 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgresoMensajes As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrListadoMensajes As Global.ZenriTor.Core.Forms.Controles.CaptureGrid
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrPaginationControl As Global.ZenriTor.Core.Forms.Controles.PaginationControl
    Friend WithEvents ctrMostrarCaducados As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMostrarInválidos As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMostrarNoEnviados As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMostrarEnCola As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMostrarEnviados As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
