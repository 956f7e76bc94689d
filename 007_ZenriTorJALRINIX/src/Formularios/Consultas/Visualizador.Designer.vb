Namespace Formularios.Consultas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Visualizador
    Inherits Core.Forms.Templates.CatalogForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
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
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrConsultasGrid As Core.Forms.Controles.ConsultasGrid
    Friend WithEvents ctrPaginationControl As Core.Forms.Controles.PaginationControl
    Friend WithEvents ctrFiltros As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrPanelControles As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrExportar As DevComponents.DotNetBar.ButtonX

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Visualizador))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrFiltros = New DevComponents.DotNetBar.ButtonX()
        Me.ctrExportar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New Core.Forms.Controles.ShadowPanel()
        Me.ctrPanelControles = New DevComponents.DotNetBar.PanelEx()
        Me.ctrFechaFiltro = New DevComponents.DotNetBar.LabelX()
        Me.ctrRegistroFiltro = New DevComponents.DotNetBar.LabelX()
        Me.ctrConsultasGrid = New Core.Forms.Controles.ConsultasGrid()
        Me.ctrSeparador = New DevComponents.DotNetBar.Controls.Line()
        Me.ctrPaginationControl = New Core.Forms.Controles.PaginationControl()
        Me.ctrBackgroundWorker = New Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.ctrPanelControles.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraHerramientas, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.Etiqueta, False))
        Me.ctrToolItemDescription.Text = "Atajos para una ejecución más eficaz del sistema."
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BotónBarraHerramientas, False))
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BotónBarraHerramientas, False))
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BotónBarraHerramientas, False))
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BotónBarraHerramientas, False))
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BotónBarraHerramientas, False))
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BotónBarraHerramientas, False))
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BotónBarraHerramientas, False))
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Nothing, False))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 343)
        Me.ctrStatusBar.Size = New System.Drawing.Size(658, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstado, False))
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstado, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstadoProgreso, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstado, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstado, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstado, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstado, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstado, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraEstado, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.BarraInformación, False))
        Me.ctrInformationBar.Size = New System.Drawing.Size(658, 40)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.ÁreaTrabajo, False))
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(658, 260)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.BorderSide = CType((((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Nothing, False))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.InformationItemTítulo, False))
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = ""
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.Etiqueta, False))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.JALRINIX
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrExportar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrFiltros)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.Panel, False))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 300)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(658, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrButtonsBar.Style.BorderSide = CType((((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((Windows.Forms.AnchorStyles.Bottom Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.Botón, False))
        Me.ctrCancelar.Location = New System.Drawing.Point(561, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = "Salir"
        '
        'ctrFiltros
        '
        Me.ctrFiltros.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrFiltros.Anchor = CType((Windows.Forms.AnchorStyles.Bottom Or Windows.Forms.AnchorStyles.Left), Windows.Forms.AnchorStyles)
        Me.ctrFiltros.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltros, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.Botón, False))
        Me.ctrFiltros.Location = New System.Drawing.Point(12, 11)
        Me.ctrFiltros.Name = "ctrFiltros"
        Me.ctrFiltros.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ctrFiltros.Size = New System.Drawing.Size(85, 23)
        Me.ctrFiltros.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrFiltros.Symbol = ""
        Me.ctrFiltros.SymbolSize = 10.0!
        Me.ctrFiltros.TabIndex = 0
        Me.ctrFiltros.Text = "Filtros"
        '
        'ctrExportar
        '
        Me.ctrExportar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrExportar.Anchor = CType((Windows.Forms.AnchorStyles.Bottom Or Windows.Forms.AnchorStyles.Left), Windows.Forms.AnchorStyles)
        Me.ctrExportar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExportar, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.Botón, False))
        Me.ctrExportar.Location = New System.Drawing.Point(103, 11)
        Me.ctrExportar.Name = "ctrExportar"
        Me.ctrExportar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.ctrExportar.Size = New System.Drawing.Size(95, 23)
        Me.ctrExportar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrExportar.Symbol = ""
        Me.ctrExportar.SymbolSize = 10.0!
        Me.ctrExportar.TabIndex = 2
        Me.ctrExportar.Text = "Exportar"
        Me.ctrExportar.Visible = False
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelControles)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Shadow
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Nothing, False))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(648, 250)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrPanelControles
        '
        Me.ctrPanelControles.Anchor = CType((((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Bottom) _
            Or Windows.Forms.AnchorStyles.Left) _
            Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.ctrPanelControles.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelControles.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrPanelControles.Controls.Add(Me.ctrFechaFiltro)
        Me.ctrPanelControles.Controls.Add(Me.ctrRegistroFiltro)
        Me.ctrPanelControles.Controls.Add(Me.ctrConsultasGrid)
        Me.ctrPanelControles.Controls.Add(Me.ctrSeparador)
        Me.ctrPanelControles.Controls.Add(Me.ctrPaginationControl)
        Me.ctrPanelControles.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelControles, Nothing)
        Me.ctrPanelControles.Location = New System.Drawing.Point(17, 17)
        Me.ctrPanelControles.Name = "ctrPanelControles"
        Me.ctrPanelControles.Size = New System.Drawing.Size(614, 216)
        Me.ctrPanelControles.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelControles.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelControles.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelControles.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelControles.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelControles.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelControles.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelControles.Style.GradientAngle = 90
        Me.ctrPanelControles.TabIndex = 2
        '
        'ctrFechaFiltro
        '
        Me.ctrFechaFiltro.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.ctrFechaFiltro.BackColor = System.Drawing.Color.Transparent
        Me.ctrFechaFiltro.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaFiltro, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.Etiqueta_Negritas_Derecha, False))
        Me.ctrFechaFiltro.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
        Me.ctrFechaFiltro.Location = New System.Drawing.Point(397, 3)
        Me.ctrFechaFiltro.Name = "ctrFechaFiltro"
        Me.ctrFechaFiltro.Size = New System.Drawing.Size(214, 37)
        Me.ctrFechaFiltro.TabIndex = 12
        Me.ctrFechaFiltro.Text = "FECHAS: Vencimiento del 28/02/2014 al 30/04/2014<br/> "
        Me.ctrFechaFiltro.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrFechaFiltro.Visible = False
        '
        'ctrRegistroFiltro
        '
        Me.ctrRegistroFiltro.Anchor = CType(((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Left) _
            Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.ctrRegistroFiltro.BackColor = System.Drawing.Color.Transparent
        Me.ctrRegistroFiltro.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRegistroFiltro, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.Etiqueta_Negritas_Derecha, False))
        Me.ctrRegistroFiltro.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
        Me.ctrRegistroFiltro.Location = New System.Drawing.Point(3, 3)
        Me.ctrRegistroFiltro.Name = "ctrRegistroFiltro"
        Me.ctrRegistroFiltro.Size = New System.Drawing.Size(385, 37)
        Me.ctrRegistroFiltro.TabIndex = 11
        Me.ctrRegistroFiltro.Text = "Vencimiento del 28/02/2014 al 30/04/2014"
        Me.ctrRegistroFiltro.Visible = False
        '
        'ctrConsultasGrid
        '
        Me.ctrConsultasGrid.Anchor = CType((((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Bottom) _
            Or Windows.Forms.AnchorStyles.Left) _
            Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.ctrConsultasGrid.BackColor = System.Drawing.Color.Transparent
        Me.ctrConsultasGrid.DataSource = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConsultasGrid, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Nothing, False))
        Me.ctrConsultasGrid.Filtro = Nothing
        Me.ctrConsultasGrid.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
        Me.ctrConsultasGrid.FrozenColumns = 0
        Me.ctrConsultasGrid.FrozenRows = 0
        Me.ctrConsultasGrid.Location = New System.Drawing.Point(0, 47)
        Me.ctrConsultasGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrConsultasGrid.Name = "ctrConsultasGrid"
        Me.ctrConsultasGrid.ShowTotales = False
        Me.ctrConsultasGrid.Size = New System.Drawing.Size(614, 137)
        Me.ctrConsultasGrid.SortColumn = Nothing
        Me.ctrConsultasGrid.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
        Me.ctrConsultasGrid.TabIndex = 0
        '
        'ctrSeparador
        '
        Me.ctrSeparador.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparador, Nothing)
        Me.ctrSeparador.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.ctrSeparador.Location = New System.Drawing.Point(0, 184)
        Me.ctrSeparador.Name = "ctrSeparador"
        Me.ctrSeparador.Size = New System.Drawing.Size(614, 3)
        Me.ctrSeparador.TabIndex = 2
        '
        'ctrPaginationControl
        '
        Me.ctrPaginationControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrPaginationControl.ButtonsSymbolColor = System.Drawing.Color.Black
        Me.ctrPaginationControl.ComboBackColor = System.Drawing.SystemColors.Control
        Me.ctrPaginationControl.ComboDisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPaginationControl.ComboFocusHighlightColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.ctrPaginationControl.ComboForeColor = System.Drawing.SystemColors.WindowText
        Me.ctrPaginationControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPaginationControl, Estilos.PersonalizaciónControles(Config.AmbienteDesarrollo.Sistema, Config.AmbienteDesarrollo.Módulo, Estilos.ControlPaginación, False))
        Me.ctrPaginationControl.FireEvents = True
        Me.ctrPaginationControl.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
        Me.ctrPaginationControl.LabelsForeColor = System.Drawing.Color.Black
        Me.ctrPaginationControl.Location = New System.Drawing.Point(0, 187)
        Me.ctrPaginationControl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrPaginationControl.Name = "ctrPaginationControl"
        Me.ctrPaginationControl.PaginationVisible = True
        Me.ctrPaginationControl.RangoRegistros = "500"
        Me.ctrPaginationControl.Size = New System.Drawing.Size(614, 29)
        Me.ctrPaginationControl.TabIndex = 1
        Me.ctrPaginationControl.TotalRegistros = 0
        Me.ctrPaginationControl.Visible = False
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'Visualizador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(658, 368)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.HelpId = Nothing
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Visualizador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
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
        Me.ctrPanelControles.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrSeparador As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents ctrFechaFiltro As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRegistroFiltro As DevComponents.DotNetBar.LabelX
End Class
End Namespace
