Imports ZenriTor.JALRINIX.Controlador
Imports ZenriTor.JALRINIX.Componentes
Imports ZenriTor.JALRINIX.Modelos
Imports ZenriTor.JALRINIX.Linq
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Database
Imports System.Threading.Thread
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Controls

Namespace Formularios.Generales
    Partial Public Class Usuarios
        Inherits CatalogForm


#Region "Designer"

        ''' <summary>
        ''' Builds the user catalog form's layout: the fields hold its controls, and
        ''' InitializeComponent creates them, sets their properties and nests them. Every control
        ''' sits inside ctrPanelDetalle, which fills the inherited work area, except the action bar
        ''' ctrAcciones, which is docked at the bottom. Property setup happens between
        ''' BeginInit/SuspendLayout and EndInit/ResumeLayout, so layout is computed once at the end.
        ''' Tab order runs down the left-hand employee column, then to the permissions grid, then to
        ''' the search results. ctrAcciones is 43 px high and holds the save, cancel and exit
        ''' buttons.
        ''' </summary>
        Private WithEvents ctrAcciones As DevComponents.DotNetBar.PanelEx
        ''' <summary>
        ''' Starts disabled. F10 triggers it, and the form also registers it as its F10Botón.
        ''' </summary>
        Private WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' DialogResult is Cancel, so clicking it closes the form with that result when it is shown
        ''' modally.
        ''' </summary>
        Private WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' Hidden, anchored bottom-left and bound to F2, the same shortcut as ctrEmpleadoLimpiar.
        ''' </summary>
        Private WithEvents ctrSalir As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' Shadow-effect panel with 10 px padding that holds every detail control.
        ''' </summary>
        Private WithEvents ctrPanelDetalle As ZenriTor.Core.Forms.Controles.ShadowPanel
        ''' <summary>
        ''' Anchored bottom-right at y 382, just below ctrResultadoBusqueda, which ends at y 376 (89
        ''' + 287).
        ''' </summary>
        Private WithEvents ctrPanelEmpleado As DevComponents.DotNetBar.PanelEx
        ''' <summary>
        ''' Fills its panel, wraps text and aligns it to the top.
        ''' </summary>
        Private ctrEmpleadoTítulo As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Anchored top-right and bound to F2.
        ''' </summary>
        Private WithEvents ctrEmpleadoLimpiar As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' Switch anchored bottom-left; the label ctrEmpleadoSeparadorVertical sits on the same row
        ''' to its left.
        ''' </summary>
        Private WithEvents ctrEmpleadoBuscar As DevComponents.DotNetBar.Controls.SwitchButton
        Private ctrEmpleadoSeparadorVertical As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' One column, sorted ascending, that stretches to fill the width.
        ''' </summary>
        Private WithEvents ctrResultadoBusqueda As DevComponents.AdvTree.AdvTree
        ''' <summary>
        ''' Fixed 300 px width that still stretches, and read-only.
        ''' </summary>
        Private ctrResultadoBusquedaColumnaCódigo As DevComponents.AdvTree.ColumnHeader
        Private ctrResultadoBusquedaConector As DevComponents.AdvTree.NodeConnector
        Private ctrResultadoBusquedaEstilos As DevComponents.DotNetBar.ElementStyle
        ''' <summary>
        ''' Four columns in a fixed order: object, read, modify, delete. Sorting is off so rows stay
        ''' in the order they are added. The three permission columns are 16 px wide and show only
        ''' an icon.
        ''' </summary>
        Private WithEvents ctrUsuarioPermisos As DevComponents.AdvTree.AdvTree
        ''' <summary>
        ''' Starts at 40 px and stretches, so it takes whatever width the three 16 px icon columns
        ''' leave.
        ''' </summary>
        Private ctrUsuarioPermisosColumnaObjeto As DevComponents.AdvTree.ColumnHeader
        Private ctrUsuarioPermisosColumnaLectura As DevComponents.AdvTree.ColumnHeader
        Private ctrUsuarioPermisosColumnaModificar As DevComponents.AdvTree.ColumnHeader
        Private ctrUsuarioPermisosColumnaEliminar As DevComponents.AdvTree.ColumnHeader
        Private ctrUsuarioPermisosConector As DevComponents.AdvTree.NodeConnector
        Private ctrUsuarioPermisosEstilo As DevComponents.DotNetBar.ElementStyle
        ''' <summary>
        ''' Spans 546 px above both the permissions grid and the results tree, and wraps text.
        ''' </summary>
        Private ctrEmpleadoSeleccionadoTítulo As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Drop-down list only, so no free text is accepted, with owner-drawn 20 px items.
        ''' </summary>
        Private ctrTipoBusqueda As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Private ctrCatalogoTítulo As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Single read-only, unsorted column; anchored top, bottom and left, so it grows vertically
        ''' with the form.
        ''' </summary>
        Private ctrEmpleadoDatos As DevComponents.AdvTree.AdvTree
        Private ctrEmpleadosDatosColumnaDatos As DevComponents.AdvTree.ColumnHeader
        Private ctrEmpleadosDatosColumnaConector As DevComponents.AdvTree.NodeConnector
        Private ctrEmpleadosDatosColumnaEstilo As DevComponents.DotNetBar.ElementStyle
        ''' <summary>
        ''' Hidden and not a tab stop.
        ''' </summary>
        Private ctrRecuperacionRapida As DevComponents.DotNetBar.Bar
        ''' <summary>
        ''' Holds ctraBtnSalirSinGuardar and ctraBtnVerDatosCerrar as sub-items.
        ''' </summary>
        Private ctraBtnVerDatosDobleVágina As DevComponents.DotNetBar.ButtonItem
        Private ctraBtnSalirSinGuardar As DevComponents.DotNetBar.ButtonItem
        Private ctraBtnVerDatosCerrar As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Holds four sub-items; ctraBtnModoBusqueda_Clasico starts a new group.
        ''' </summary>
        Private WithEvents ctraBtnOptionsModoBusqueda As DevComponents.DotNetBar.ButtonItem
        Private WithEvents ctraBtnModoBusqueda_Simple As DevComponents.DotNetBar.ButtonItem
        Private WithEvents ctraBtnModoBusqueda_Calendario As DevComponents.DotNetBar.ButtonItem
        Private WithEvents ctraBtnModoBusqueda_Clasico As DevComponents.DotNetBar.ButtonItem
        Private ctraBtnEmpleadoCalendario As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Wrapping 353 x 42 label above ctrEmpleadoDatos.
        ''' </summary>
        Private ctrDescripcionCatalogoActual As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Input is forced to upper case, is limited to 10 characters and may not be empty. F6
        ''' triggers its custom button.
        ''' </summary>
        Private ctrEmpleadoBuscarControl As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Private ctrCatalogoBuscarTítulo As DevComponents.DotNetBar.LabelX
        Private ctrEmpleadoTipoBusqueda As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Input is forced to upper case and limited to 100 characters.
        ''' </summary>
        Private ctrObjetoInactivo As DevComponents.DotNetBar.Controls.TextBoxX
        ''' <summary>
        ''' Caption for ctrObjetoInactivo, on the same row at y 76.
        ''' </summary>
        Private ctrNombreTítulo As DevComponents.DotNetBar.LabelX
        Private ctrPermisosTítulo As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Caption for ctrEmpleadoBuscarControl, on the same row at y 45.
        ''' </summary>
        Private ctrCódigoTítulo As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Registered in the components container; UsarMismoProceso is True.
        ''' </summary>
        Private WithEvents ctrBackgroundProceso As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        ''' <summary>
        ''' Drop-down list below ctrTipoBusqueda, with tab index 13.
        ''' </summary>
        Private ctrCatalogoFiltroEstado As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        ''' <summary>
        ''' Caption beside ctrCatalogoFiltroEstado at y 438.
        ''' </summary>
        Private LabelX6 As DevComponents.DotNetBar.LabelX

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usuarios))
            Me.ctrAcciones = New DevComponents.DotNetBar.PanelEx()
            Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrSalir = New DevComponents.DotNetBar.ButtonX()
            Me.ctrPanelDetalle = New ZenriTor.Core.Forms.Controles.ShadowPanel()
            Me.ctrPanelEmpleado = New DevComponents.DotNetBar.PanelEx()
            Me.ctrEmpleadoTítulo = New DevComponents.DotNetBar.LabelX()
            Me.ctrEmpleadoLimpiar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrEmpleadoBuscar = New DevComponents.DotNetBar.Controls.SwitchButton()
            Me.ctrEmpleadoSeparadorVertical = New DevComponents.DotNetBar.LabelX()
            Me.ctrResultadoBusqueda = New DevComponents.AdvTree.AdvTree()
            Me.ctrResultadoBusquedaColumnaCódigo = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrResultadoBusquedaConector = New DevComponents.AdvTree.NodeConnector()
            Me.ctrResultadoBusquedaEstilos = New DevComponents.DotNetBar.ElementStyle()
            Me.ctrUsuarioPermisos = New DevComponents.AdvTree.AdvTree()
            Me.ctrUsuarioPermisosColumnaObjeto = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrUsuarioPermisosColumnaLectura = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrUsuarioPermisosColumnaModificar = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrUsuarioPermisosColumnaEliminar = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrUsuarioPermisosConector = New DevComponents.AdvTree.NodeConnector()
            Me.ctrUsuarioPermisosEstilo = New DevComponents.DotNetBar.ElementStyle()
            Me.ctrEmpleadoSeleccionadoTítulo = New DevComponents.DotNetBar.LabelX()
            Me.ctrTipoBusqueda = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.ctrCatalogoTítulo = New DevComponents.DotNetBar.LabelX()
            Me.ctrEmpleadoDatos = New DevComponents.AdvTree.AdvTree()
            Me.ctrEmpleadosDatosColumnaDatos = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrEmpleadosDatosColumnaConector = New DevComponents.AdvTree.NodeConnector()
            Me.ctrEmpleadosDatosColumnaEstilo = New DevComponents.DotNetBar.ElementStyle()
            Me.ctrRecuperacionRapida = New DevComponents.DotNetBar.Bar()
            Me.ctraBtnVerDatosDobleVágina = New DevComponents.DotNetBar.ButtonItem()
            Me.ctraBtnSalirSinGuardar = New DevComponents.DotNetBar.ButtonItem()
            Me.ctraBtnVerDatosCerrar = New DevComponents.DotNetBar.ButtonItem()
            Me.ctraBtnOptionsModoBusqueda = New DevComponents.DotNetBar.ButtonItem()
            Me.ctraBtnModoBusqueda_Simple = New DevComponents.DotNetBar.ButtonItem()
            Me.ctraBtnModoBusqueda_Calendario = New DevComponents.DotNetBar.ButtonItem()
            Me.ctraBtnModoBusqueda_Clasico = New DevComponents.DotNetBar.ButtonItem()
            Me.ctraBtnEmpleadoCalendario = New DevComponents.DotNetBar.ButtonItem()
            Me.ctrDescripcionCatalogoActual = New DevComponents.DotNetBar.LabelX()
            Me.ctrEmpleadoBuscarControl = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
            Me.ctrCatalogoBuscarTítulo = New DevComponents.DotNetBar.LabelX()
            Me.ctrEmpleadoTipoBusqueda = New DevComponents.DotNetBar.LabelX()
            Me.ctrObjetoInactivo = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrNombreTítulo = New DevComponents.DotNetBar.LabelX()
            Me.ctrPermisosTítulo = New DevComponents.DotNetBar.LabelX()
            Me.ctrCódigoTítulo = New DevComponents.DotNetBar.LabelX()
            Me.ctrBackgroundProceso = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
            Me.ctrCatalogoFiltroEstado = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrPanelWorkArea.SuspendLayout()
            Me.ctrAcciones.SuspendLayout()
            Me.ctrPanelDetalle.SuspendLayout()
            Me.ctrPanelEmpleado.SuspendLayout()
            CType(Me.ctrResultadoBusqueda, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrUsuarioPermisos, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrEmpleadoDatos, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrRecuperacionRapida, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "")
            Me.ctrToolBar.Size = New System.Drawing.Size(1010, 56)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "")
            Me.ctrToolItemDescription.Text = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "")
            Me.ctrToolItemSave.Visible = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "")
            Me.ctrToolItemClose.Visible = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "")
            Me.ctrToolItemSearch.Visible = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "")
            Me.ctrToolItemPrint.Visible = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "")
            Me.ctrStatusBar.Location = New System.Drawing.Point(0, 638)
            Me.ctrStatusBar.Size = New System.Drawing.Size(1010, 25)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "")
            Me.ctrStatusBarMessage.Image = Nothing
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "")
            Me.ctrInformationBar.Size = New System.Drawing.Size(1010, 40)
            Me.ctrPanelWorkArea.Controls.Add(Me.ctrPanelDetalle)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "")
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(1010, 499)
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
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "")
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "")
            Me.ctrInformationItemTítulo.Symbol = ""
            Me.ctrInformationItemTítulo.SymbolSize = 21.0!
            Me.ctrInformationItemTítulo.Text = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "")
            Me.ctrInformationItemDescripción.Image = CType(My.Resources.InformacionUsuarios, System.Drawing.Image)
            Me.ctrAcciones.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrAcciones.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrAcciones.Controls.Add(Me.ctrSalir)
            Me.ctrAcciones.Controls.Add(Me.ctrCancelar)
            Me.ctrAcciones.Controls.Add(Me.ctrGuardar)
            Me.ctrAcciones.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrAcciones, "")
            Me.ctrAcciones.Location = New System.Drawing.Point(0, 595)
            Me.ctrAcciones.Name = ""
            Me.ctrAcciones.Size = New System.Drawing.Size(1010, 43)
            Me.ctrAcciones.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrAcciones.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
            Me.ctrAcciones.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
            Me.ctrAcciones.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrAcciones.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
            Me.ctrAcciones.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
            Me.ctrAcciones.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
            Me.ctrAcciones.Style.GradientAngle = 90
            Me.ctrAcciones.TabIndex = 1
            Me.ctrSalir.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ctrSalir.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSalir, "")
            Me.ctrSalir.Location = New System.Drawing.Point(12, 11)
            Me.ctrSalir.Name = ""
            Me.ctrSalir.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
            Me.ctrSalir.Size = New System.Drawing.Size(188, 23)
            Me.ctrSalir.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrSalir.Symbol = ""
            Me.ctrSalir.SymbolSize = 10.0!
            Me.ctrSalir.TabIndex = 3
            Me.ctrSalir.Text = ""
            Me.ctrSalir.Visible = False
            Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "")
            Me.ctrCancelar.Location = New System.Drawing.Point(913, 11)
            Me.ctrCancelar.Name = ""
            Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
            Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrCancelar.Symbol = ""
            Me.ctrCancelar.SymbolSize = 10.0!
            Me.ctrCancelar.TabIndex = 2
            Me.ctrCancelar.Text = ""
            Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrGuardar.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, "")
            Me.ctrGuardar.Location = New System.Drawing.Point(812, 11)
            Me.ctrGuardar.Name = ""
            Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
            Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
            Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrGuardar.Symbol = ""
            Me.ctrGuardar.SymbolSize = 10.0!
            Me.ctrGuardar.TabIndex = 1
            Me.ctrGuardar.Text = ""
            Me.ctrPanelDetalle.Controls.Add(Me.ctrCatalogoFiltroEstado)
            Me.ctrPanelDetalle.Controls.Add(Me.LabelX6)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrPanelEmpleado)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrEmpleadoLimpiar)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrEmpleadoBuscar)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrEmpleadoSeparadorVertical)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrResultadoBusqueda)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrUsuarioPermisos)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrEmpleadoSeleccionadoTítulo)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrTipoBusqueda)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrCatalogoTítulo)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrEmpleadoDatos)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrRecuperacionRapida)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrDescripcionCatalogoActual)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrEmpleadoBuscarControl)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrCatalogoBuscarTítulo)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrEmpleadoTipoBusqueda)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrObjetoInactivo)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrNombreTítulo)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrPermisosTítulo)
            Me.ctrPanelDetalle.Controls.Add(Me.ctrCódigoTítulo)
            Me.ctrPanelDetalle.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrPanelDetalle.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
            Me.ctrPanelDetalle.EfectoBorderColor = System.Drawing.Color.Silver
            Me.ctrPanelDetalle.EfectoCentralColor = System.Drawing.Color.White
            Me.ctrPanelDetalle.EfectoColor = System.Drawing.Color.Gainsboro
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelDetalle, "")
            Me.ctrPanelDetalle.Location = New System.Drawing.Point(5, 5)
            Me.ctrPanelDetalle.Name = ""
            Me.ctrPanelDetalle.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrPanelDetalle.Size = New System.Drawing.Size(1000, 489)
            Me.ctrPanelDetalle.TabIndex = 1
            Me.ctrPanelEmpleado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrPanelEmpleado.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrPanelEmpleado.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrPanelEmpleado.Controls.Add(Me.ctrEmpleadoTítulo)
            Me.ctrPanelEmpleado.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelEmpleado, "")
            Me.ctrPanelEmpleado.Location = New System.Drawing.Point(631, 382)
            Me.ctrPanelEmpleado.Name = ""
            Me.ctrPanelEmpleado.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelEmpleado.Size = New System.Drawing.Size(337, 81)
            Me.ctrPanelEmpleado.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrPanelEmpleado.Style.BackColor1.Alpha = CType(0, Byte)
            Me.ctrPanelEmpleado.Style.BackColor1.Color = System.Drawing.Color.Transparent
            Me.ctrPanelEmpleado.Style.BackColor2.Alpha = CType(0, Byte)
            Me.ctrPanelEmpleado.Style.BackColor2.Color = System.Drawing.Color.Transparent
            Me.ctrPanelEmpleado.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelEmpleado.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
            Me.ctrPanelEmpleado.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
            Me.ctrPanelEmpleado.Style.GradientAngle = 90
            Me.ctrPanelEmpleado.TabIndex = 51
            Me.ctrEmpleadoTítulo.BackColor = System.Drawing.Color.Transparent
            Me.ctrEmpleadoTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEmpleadoTítulo.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadoTítulo, "")
            Me.ctrEmpleadoTítulo.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrEmpleadoTítulo.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrEmpleadoTítulo.Location = New System.Drawing.Point(5, 5)
            Me.ctrEmpleadoTítulo.Name = ""
            Me.ctrEmpleadoTítulo.Size = New System.Drawing.Size(327, 71)
            Me.ctrEmpleadoTítulo.TabIndex = 2
            Me.ctrEmpleadoTítulo.TextLineAlignment = System.Drawing.StringAlignment.Near
            Me.ctrEmpleadoTítulo.WordWrap = True
            Me.ctrEmpleadoLimpiar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrEmpleadoLimpiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrEmpleadoLimpiar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadoLimpiar, "")
            Me.ctrEmpleadoLimpiar.Location = New System.Drawing.Point(830, 21)
            Me.ctrEmpleadoLimpiar.Name = ""
            Me.ctrEmpleadoLimpiar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
            Me.ctrEmpleadoLimpiar.Size = New System.Drawing.Size(147, 23)
            Me.ctrEmpleadoLimpiar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrEmpleadoLimpiar.Symbol = ""
            Me.ctrEmpleadoLimpiar.SymbolSize = 10.0!
            Me.ctrEmpleadoLimpiar.TabIndex = 47
            Me.ctrEmpleadoLimpiar.Text = ""
            Me.ctrEmpleadoBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ctrEmpleadoBuscar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadoBuscar, "")
            Me.ctrEmpleadoBuscar.Location = New System.Drawing.Point(318, 378)
            Me.ctrEmpleadoBuscar.Name = ""
            Me.ctrEmpleadoBuscar.OffText = ""
            Me.ctrEmpleadoBuscar.OnText = ""
            Me.ctrEmpleadoBuscar.Size = New System.Drawing.Size(75, 22)
            Me.ctrEmpleadoBuscar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrEmpleadoBuscar.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.ctrEmpleadoBuscar.TabIndex = 9
            Me.ctrEmpleadoSeparadorVertical.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ctrEmpleadoSeparadorVertical.BackColor = System.Drawing.Color.Transparent
            Me.ctrEmpleadoSeparadorVertical.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadoSeparadorVertical, "")
            Me.ctrEmpleadoSeparadorVertical.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrEmpleadoSeparadorVertical.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrEmpleadoSeparadorVertical.Location = New System.Drawing.Point(40, 377)
            Me.ctrEmpleadoSeparadorVertical.Name = ""
            Me.ctrEmpleadoSeparadorVertical.Size = New System.Drawing.Size(272, 18)
            Me.ctrEmpleadoSeparadorVertical.TabIndex = 8
            Me.ctrEmpleadoSeparadorVertical.Text = ""
            Me.ctrResultadoBusqueda.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
            Me.ctrResultadoBusqueda.AllowExternalDrop = False
            Me.ctrResultadoBusqueda.AllowUserToResizeColumns = False
            Me.ctrResultadoBusqueda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrResultadoBusqueda.BackColor = System.Drawing.Color.White
            Me.ctrResultadoBusqueda.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
            Me.ctrResultadoBusqueda.BackgroundStyle.Class = ""
            Me.ctrResultadoBusqueda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrResultadoBusqueda.CellEdit = True
            Me.ctrResultadoBusqueda.Columns.Add(Me.ctrResultadoBusquedaColumnaCódigo)
            Me.ctrResultadoBusqueda.DragDropEnabled = False
            Me.ctrResultadoBusqueda.DragDropNodeCopyEnabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrResultadoBusqueda, "")
            Me.ctrResultadoBusqueda.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
            Me.ctrResultadoBusqueda.ExpandWidth = 0
            Me.ctrResultadoBusqueda.ForeColor = System.Drawing.Color.Black
            Me.ctrResultadoBusqueda.GridRowLines = True
            Me.ctrResultadoBusqueda.HScrollBarVisible = False
            Me.ctrResultadoBusqueda.LicenseKey = ""
            Me.ctrResultadoBusqueda.Location = New System.Drawing.Point(631, 89)
            Me.ctrResultadoBusqueda.Name = ""
            Me.ctrResultadoBusqueda.NodesConnector = Me.ctrResultadoBusquedaConector
            Me.ctrResultadoBusqueda.NodeStyle = Me.ctrResultadoBusquedaEstilos
            Me.ctrResultadoBusqueda.PathSeparator = ""
            Me.ctrResultadoBusqueda.Size = New System.Drawing.Size(337, 287)
            Me.ctrResultadoBusqueda.Styles.Add(Me.ctrResultadoBusquedaEstilos)
            Me.ctrResultadoBusqueda.TabIndex = 17
            Me.ctrResultadoBusquedaColumnaCódigo.DoubleClickAutoSize = False
            Me.ctrResultadoBusquedaColumnaCódigo.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrResultadoBusquedaColumnaCódigo, Nothing)
            Me.ctrResultadoBusquedaColumnaCódigo.Name = ""
            Me.ctrResultadoBusquedaColumnaCódigo.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
            Me.ctrResultadoBusquedaColumnaCódigo.StretchToFill = True
            Me.ctrResultadoBusquedaColumnaCódigo.Text = ""
            Me.ctrResultadoBusquedaColumnaCódigo.Width.Absolute = 300
            Me.ctrEstiloProvider.SetEstilo(Me.ctrResultadoBusquedaConector, Nothing)
            Me.ctrResultadoBusquedaConector.LineColor = System.Drawing.SystemColors.ControlText
            Me.ctrResultadoBusquedaEstilos.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrResultadoBusquedaEstilos.Name = ""
            Me.ctrResultadoBusquedaEstilos.TextColor = System.Drawing.SystemColors.ControlText
            Me.ctrUsuarioPermisos.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
            Me.ctrUsuarioPermisos.AllowExternalDrop = False
            Me.ctrUsuarioPermisos.AllowUserToResizeColumns = False
            Me.ctrUsuarioPermisos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrUsuarioPermisos.BackColor = System.Drawing.Color.White
            Me.ctrUsuarioPermisos.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
            Me.ctrUsuarioPermisos.BackgroundStyle.Class = ""
            Me.ctrUsuarioPermisos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrUsuarioPermisos.CellEdit = True
            Me.ctrUsuarioPermisos.Columns.Add(Me.ctrUsuarioPermisosColumnaObjeto)
            Me.ctrUsuarioPermisos.Columns.Add(Me.ctrUsuarioPermisosColumnaLectura)
            Me.ctrUsuarioPermisos.Columns.Add(Me.ctrUsuarioPermisosColumnaModificar)
            Me.ctrUsuarioPermisos.Columns.Add(Me.ctrUsuarioPermisosColumnaEliminar)
            Me.ctrUsuarioPermisos.DragDropEnabled = False
            Me.ctrUsuarioPermisos.DragDropNodeCopyEnabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrUsuarioPermisos, "")
            Me.ctrUsuarioPermisos.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
            Me.ctrUsuarioPermisos.ExpandWidth = 0
            Me.ctrUsuarioPermisos.ForeColor = System.Drawing.Color.Black
            Me.ctrUsuarioPermisos.GridRowLines = True
            Me.ctrUsuarioPermisos.HScrollBarVisible = False
            Me.ctrUsuarioPermisos.LicenseKey = ""
            Me.ctrUsuarioPermisos.Location = New System.Drawing.Point(418, 89)
            Me.ctrUsuarioPermisos.Name = ""
            Me.ctrUsuarioPermisos.NodesConnector = Me.ctrUsuarioPermisosConector
            Me.ctrUsuarioPermisos.NodeStyle = Me.ctrUsuarioPermisosEstilo
            Me.ctrUsuarioPermisos.PathSeparator = ""
            Me.ctrUsuarioPermisos.Size = New System.Drawing.Size(207, 374)
            Me.ctrUsuarioPermisos.Styles.Add(Me.ctrUsuarioPermisosEstilo)
            Me.ctrUsuarioPermisos.TabIndex = 16
            Me.ctrUsuarioPermisosColumnaObjeto.DoubleClickAutoSize = False
            Me.ctrUsuarioPermisosColumnaObjeto.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrUsuarioPermisosColumnaObjeto, Nothing)
            Me.ctrUsuarioPermisosColumnaObjeto.Name = ""
            Me.ctrUsuarioPermisosColumnaObjeto.SortingEnabled = False
            Me.ctrUsuarioPermisosColumnaObjeto.StretchToFill = True
            Me.ctrUsuarioPermisosColumnaObjeto.Text = ""
            Me.ctrUsuarioPermisosColumnaObjeto.Width.Absolute = 40
            Me.ctrUsuarioPermisosColumnaLectura.DoubleClickAutoSize = False
            Me.ctrUsuarioPermisosColumnaLectura.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrUsuarioPermisosColumnaLectura, Nothing)
            Me.ctrUsuarioPermisosColumnaLectura.Image = CType(My.Resources.PermisoLectura, System.Drawing.Image)
            Me.ctrUsuarioPermisosColumnaLectura.Name = ""
            Me.ctrUsuarioPermisosColumnaLectura.SortingEnabled = False
            Me.ctrUsuarioPermisosColumnaLectura.Tooltip = ""
            Me.ctrUsuarioPermisosColumnaLectura.Width.Absolute = 16
            Me.ctrUsuarioPermisosColumnaModificar.DoubleClickAutoSize = False
            Me.ctrUsuarioPermisosColumnaModificar.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrUsuarioPermisosColumnaModificar, Nothing)
            Me.ctrUsuarioPermisosColumnaModificar.Image = CType(My.Resources.PermisoModificar, System.Drawing.Image)
            Me.ctrUsuarioPermisosColumnaModificar.Name = ""
            Me.ctrUsuarioPermisosColumnaModificar.SortingEnabled = False
            Me.ctrUsuarioPermisosColumnaModificar.Tooltip = ""
            Me.ctrUsuarioPermisosColumnaModificar.Width.Absolute = 16
            Me.ctrUsuarioPermisosColumnaEliminar.DoubleClickAutoSize = False
            Me.ctrUsuarioPermisosColumnaEliminar.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrUsuarioPermisosColumnaEliminar, Nothing)
            Me.ctrUsuarioPermisosColumnaEliminar.Image = CType(My.Resources.PermisoEliminar, System.Drawing.Image)
            Me.ctrUsuarioPermisosColumnaEliminar.Name = ""
            Me.ctrUsuarioPermisosColumnaEliminar.SortingEnabled = False
            Me.ctrUsuarioPermisosColumnaEliminar.Tooltip = ""
            Me.ctrUsuarioPermisosColumnaEliminar.Width.Absolute = 16
            Me.ctrEstiloProvider.SetEstilo(Me.ctrUsuarioPermisosConector, Nothing)
            Me.ctrUsuarioPermisosConector.LineColor = System.Drawing.SystemColors.ControlText
            Me.ctrUsuarioPermisosEstilo.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrUsuarioPermisosEstilo.Name = ""
            Me.ctrUsuarioPermisosEstilo.TextColor = System.Drawing.SystemColors.ControlText
            Me.ctrEmpleadoSeleccionadoTítulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrEmpleadoSeleccionadoTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadoSeleccionadoTítulo, "")
            Me.ctrEmpleadoSeleccionadoTítulo.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrEmpleadoSeleccionadoTítulo.Location = New System.Drawing.Point(418, 45)
            Me.ctrEmpleadoSeleccionadoTítulo.Name = ""
            Me.ctrEmpleadoSeleccionadoTítulo.Size = New System.Drawing.Size(546, 42)
            Me.ctrEmpleadoSeleccionadoTítulo.Symbol = ""
            Me.ctrEmpleadoSeleccionadoTítulo.SymbolSize = 21.0!
            Me.ctrEmpleadoSeleccionadoTítulo.TabIndex = 15
            Me.ctrEmpleadoSeleccionadoTítulo.Text = ""
            Me.ctrEmpleadoSeleccionadoTítulo.WordWrap = True
            Me.ctrTipoBusqueda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ctrTipoBusqueda.AutoExpandOnFocus = False
            Me.ctrTipoBusqueda.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTipoBusqueda.DisplayMember = ""
            Me.ctrTipoBusqueda.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrTipoBusqueda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTipoBusqueda, "")
            Me.ctrTipoBusqueda.ForeColor = System.Drawing.Color.Black
            Me.ctrTipoBusqueda.FormattingEnabled = True
            Me.ctrTipoBusqueda.ItemHeight = 20
            Me.ctrTipoBusqueda.Location = New System.Drawing.Point(151, 405)
            Me.ctrTipoBusqueda.Name = ""
            Me.ctrTipoBusqueda.Size = New System.Drawing.Size(242, 26)
            Me.ctrTipoBusqueda.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrTipoBusqueda.TabIndex = 11
            Me.ctrTipoBusqueda.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrTipoBusqueda.WatermarkText = ""
            Me.ctrCatalogoTítulo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ctrCatalogoTítulo.AutoSize = True
            Me.ctrCatalogoTítulo.BackColor = System.Drawing.Color.Transparent
            Me.ctrCatalogoTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCatalogoTítulo, "")
            Me.ctrCatalogoTítulo.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrCatalogoTítulo.Location = New System.Drawing.Point(40, 406)
            Me.ctrCatalogoTítulo.Name = ""
            Me.ctrCatalogoTítulo.Size = New System.Drawing.Size(105, 20)
            Me.ctrCatalogoTítulo.TabIndex = 10
            Me.ctrCatalogoTítulo.Text = ""
            Me.ctrEmpleadoDatos.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
            Me.ctrEmpleadoDatos.AllowExternalDrop = False
            Me.ctrEmpleadoDatos.AllowUserToResizeColumns = False
            Me.ctrEmpleadoDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ctrEmpleadoDatos.BackColor = System.Drawing.Color.White
            Me.ctrEmpleadoDatos.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
            Me.ctrEmpleadoDatos.BackgroundStyle.Class = ""
            Me.ctrEmpleadoDatos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEmpleadoDatos.CellEdit = True
            Me.ctrEmpleadoDatos.Columns.Add(Me.ctrEmpleadosDatosColumnaDatos)
            Me.ctrEmpleadoDatos.DragDropEnabled = False
            Me.ctrEmpleadoDatos.DragDropNodeCopyEnabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadoDatos, "")
            Me.ctrEmpleadoDatos.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
            Me.ctrEmpleadoDatos.ExpandWidth = 0
            Me.ctrEmpleadoDatos.ForeColor = System.Drawing.Color.Black
            Me.ctrEmpleadoDatos.GridRowLines = True
            Me.ctrEmpleadoDatos.HScrollBarVisible = False
            Me.ctrEmpleadoDatos.LicenseKey = ""
            Me.ctrEmpleadoDatos.Location = New System.Drawing.Point(40, 178)
            Me.ctrEmpleadoDatos.Name = ""
            Me.ctrEmpleadoDatos.NodesConnector = Me.ctrEmpleadosDatosColumnaConector
            Me.ctrEmpleadoDatos.NodeStyle = Me.ctrEmpleadosDatosColumnaEstilo
            Me.ctrEmpleadoDatos.PathSeparator = ""
            Me.ctrEmpleadoDatos.Size = New System.Drawing.Size(353, 193)
            Me.ctrEmpleadoDatos.Styles.Add(Me.ctrEmpleadosDatosColumnaEstilo)
            Me.ctrEmpleadoDatos.TabIndex = 7
            Me.ctrEmpleadosDatosColumnaDatos.DoubleClickAutoSize = False
            Me.ctrEmpleadosDatosColumnaDatos.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadosDatosColumnaDatos, "")
            Me.ctrEmpleadosDatosColumnaDatos.Name = ""
            Me.ctrEmpleadosDatosColumnaDatos.SortingEnabled = False
            Me.ctrEmpleadosDatosColumnaDatos.StretchToFill = True
            Me.ctrEmpleadosDatosColumnaDatos.Text = ""
            Me.ctrEmpleadosDatosColumnaDatos.Width.Absolute = 360
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadosDatosColumnaConector, Nothing)
            Me.ctrEmpleadosDatosColumnaConector.LineColor = System.Drawing.SystemColors.ControlText
            Me.ctrEmpleadosDatosColumnaEstilo.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEmpleadosDatosColumnaEstilo.Name = ""
            Me.ctrEmpleadosDatosColumnaEstilo.TextColor = System.Drawing.SystemColors.ControlText
            Me.ctrRecuperacionRapida.AntiAlias = True
            Me.ctrRecuperacionRapida.DockSide = DevComponents.DotNetBar.eDockSide.Document
            Me.ctrEstiloProvider.SetEstilo(Me.ctrRecuperacionRapida, Nothing)
            Me.ctrRecuperacionRapida.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrRecuperacionRapida.IsMaximized = False
            Me.ctrRecuperacionRapida.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctraBtnOptionsModoBusqueda, Me.ctraBtnVerDatosDobleVágina})
            Me.ctrRecuperacionRapida.Location = New System.Drawing.Point(151, 21)
            Me.ctrRecuperacionRapida.Name = ""
            Me.ctrRecuperacionRapida.Size = New System.Drawing.Size(242, 27)
            Me.ctrRecuperacionRapida.Stretch = True
            Me.ctrRecuperacionRapida.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrRecuperacionRapida.TabIndex = 46
            Me.ctrRecuperacionRapida.TabStop = False
            Me.ctrRecuperacionRapida.Visible = False
            Me.ctraBtnOptionsModoBusqueda.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
            Me.ctrEstiloProvider.SetEstilo(Me.ctraBtnOptionsModoBusqueda, "")
            Me.ctraBtnOptionsModoBusqueda.Name = ""
            Me.ctraBtnOptionsModoBusqueda.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctraBtnModoBusqueda_Simple, Me.ctraBtnModoBusqueda_Calendario, Me.ctraBtnModoBusqueda_Clasico, Me.ctraBtnEmpleadoCalendario})
            Me.ctraBtnOptionsModoBusqueda.Text = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctraBtnModoBusqueda_Simple, "")
            Me.ctraBtnModoBusqueda_Simple.Name = ""
            Me.ctraBtnModoBusqueda_Simple.Symbol = ""
            Me.ctraBtnModoBusqueda_Simple.SymbolSize = 12.0!
            Me.ctraBtnModoBusqueda_Simple.Text = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctraBtnModoBusqueda_Calendario, "")
            Me.ctraBtnModoBusqueda_Calendario.Name = ""
            Me.ctraBtnModoBusqueda_Calendario.Symbol = ""
            Me.ctraBtnModoBusqueda_Calendario.SymbolSize = 12.0!
            Me.ctraBtnModoBusqueda_Calendario.Text = ""
            Me.ctraBtnModoBusqueda_Clasico.BeginGroup = True
            Me.ctrEstiloProvider.SetEstilo(Me.ctraBtnModoBusqueda_Clasico, "")
            Me.ctraBtnModoBusqueda_Clasico.Name = ""
            Me.ctraBtnModoBusqueda_Clasico.Symbol = ""
            Me.ctraBtnModoBusqueda_Clasico.SymbolSize = 12.0!
            Me.ctraBtnModoBusqueda_Clasico.Text = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctraBtnEmpleadoCalendario, "")
            Me.ctraBtnEmpleadoCalendario.Name = ""
            Me.ctraBtnEmpleadoCalendario.Symbol = ""
            Me.ctraBtnEmpleadoCalendario.SymbolSize = 12.0!
            Me.ctraBtnEmpleadoCalendario.Text = ""
            Me.ctraBtnVerDatosDobleVágina.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
            Me.ctrEstiloProvider.SetEstilo(Me.ctraBtnVerDatosDobleVágina, "")
            Me.ctraBtnVerDatosDobleVágina.Name = ""
            Me.ctraBtnVerDatosDobleVágina.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctraBtnSalirSinGuardar, Me.ctraBtnVerDatosCerrar})
            Me.ctraBtnVerDatosDobleVágina.Text = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctraBtnSalirSinGuardar, "")
            Me.ctraBtnSalirSinGuardar.Name = ""
            Me.ctraBtnSalirSinGuardar.Symbol = ""
            Me.ctraBtnSalirSinGuardar.SymbolSize = 12.0!
            Me.ctraBtnSalirSinGuardar.Text = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctraBtnVerDatosCerrar, "")
            Me.ctraBtnVerDatosCerrar.Name = ""
            Me.ctraBtnVerDatosCerrar.Symbol = ""
            Me.ctraBtnVerDatosCerrar.SymbolSize = 12.0!
            Me.ctraBtnVerDatosCerrar.Text = ""
            Me.ctrDescripcionCatalogoActual.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrDescripcionCatalogoActual, "")
            Me.ctrDescripcionCatalogoActual.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrDescripcionCatalogoActual.Location = New System.Drawing.Point(40, 130)
            Me.ctrDescripcionCatalogoActual.Name = ""
            Me.ctrDescripcionCatalogoActual.Size = New System.Drawing.Size(353, 42)
            Me.ctrDescripcionCatalogoActual.Symbol = ""
            Me.ctrDescripcionCatalogoActual.SymbolSize = 21.0!
            Me.ctrDescripcionCatalogoActual.TabIndex = 6
            Me.ctrDescripcionCatalogoActual.Text = ""
            Me.ctrDescripcionCatalogoActual.WordWrap = True
            Me.ctrEmpleadoBuscarControl.Activo = True
            Me.ctrEmpleadoBuscarControl.AutoSelectAll = True
            Me.ctrEmpleadoBuscarControl.BackColor = System.Drawing.Color.White
            Me.ctrEmpleadoBuscarControl.Border.Class = ""
            Me.ctrEmpleadoBuscarControl.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEmpleadoBuscarControl.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
            Me.ctrEmpleadoBuscarControl.ButtonCustom.Visible = True
            Me.ctrEmpleadoBuscarControl.CanBeEmpty = False
            Me.ctrEmpleadoBuscarControl.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrEmpleadoBuscarControl.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadoBuscarControl, "")
            Me.ctrEmpleadoBuscarControl.FocusHighlightEnabled = True
            Me.ctrEmpleadoBuscarControl.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrEmpleadoBuscarControl.ForeColor = System.Drawing.Color.Black
            Me.ctrEmpleadoBuscarControl.HelpId = ""
            Me.ctrEmpleadoBuscarControl.Location = New System.Drawing.Point(182, 45)
            Me.ctrEmpleadoBuscarControl.MaxLength = 10
            Me.ctrEmpleadoBuscarControl.Name = ""
            Me.ctrEmpleadoBuscarControl.PreventEnterBeep = True
            Me.ctrEmpleadoBuscarControl.RegistroSeleccionado = Nothing
            Me.ctrEmpleadoBuscarControl.Size = New System.Drawing.Size(120, 25)
            Me.ctrEmpleadoBuscarControl.StartShortCut = System.Windows.Forms.Shortcut.None
            Me.ctrEmpleadoBuscarControl.SuperToolTipControl = Nothing
            Me.ctrEmpleadoBuscarControl.SuperToolTipField = ""
            Me.ctrEmpleadoBuscarControl.SuperToolTipHeader = ""
            Me.ctrEmpleadoBuscarControl.TabIndex = 2
            Me.ctrEmpleadoBuscarControl.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrEmpleadoBuscarControl.WatermarkText = ""
            Me.ctrCatalogoBuscarTítulo.BackColor = System.Drawing.Color.Transparent
            Me.ctrCatalogoBuscarTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCatalogoBuscarTítulo, "")
            Me.ctrCatalogoBuscarTítulo.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrCatalogoBuscarTítulo.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrCatalogoBuscarTítulo.Location = New System.Drawing.Point(22, 21)
            Me.ctrCatalogoBuscarTítulo.Name = ""
            Me.ctrCatalogoBuscarTítulo.Size = New System.Drawing.Size(163, 18)
            Me.ctrCatalogoBuscarTítulo.Symbol = ""
            Me.ctrCatalogoBuscarTítulo.SymbolSize = 15.0!
            Me.ctrCatalogoBuscarTítulo.TabIndex = 0
            Me.ctrCatalogoBuscarTítulo.Tag = ""
            Me.ctrCatalogoBuscarTítulo.Text = ""
            Me.ctrEmpleadoTipoBusqueda.BackColor = System.Drawing.Color.Transparent
            Me.ctrEmpleadoTipoBusqueda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleadoTipoBusqueda, "")
            Me.ctrEmpleadoTipoBusqueda.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrEmpleadoTipoBusqueda.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrEmpleadoTipoBusqueda.Location = New System.Drawing.Point(22, 106)
            Me.ctrEmpleadoTipoBusqueda.Name = ""
            Me.ctrEmpleadoTipoBusqueda.Size = New System.Drawing.Size(163, 18)
            Me.ctrEmpleadoTipoBusqueda.Symbol = ""
            Me.ctrEmpleadoTipoBusqueda.SymbolSize = 15.0!
            Me.ctrEmpleadoTipoBusqueda.TabIndex = 5
            Me.ctrEmpleadoTipoBusqueda.Tag = ""
            Me.ctrEmpleadoTipoBusqueda.Text = ""
            Me.ctrObjetoInactivo.AutoSelectAll = True
            Me.ctrObjetoInactivo.BackColor = System.Drawing.Color.White
            Me.ctrObjetoInactivo.Border.Class = ""
            Me.ctrObjetoInactivo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrObjetoInactivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrObjetoInactivo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrObjetoInactivo, "")
            Me.ctrObjetoInactivo.FocusHighlightEnabled = True
            Me.ctrObjetoInactivo.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrObjetoInactivo.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrObjetoInactivo.Location = New System.Drawing.Point(182, 76)
            Me.ctrObjetoInactivo.MaxLength = 100
            Me.ctrObjetoInactivo.Name = ""
            Me.ctrObjetoInactivo.PreventEnterBeep = True
            Me.ctrObjetoInactivo.Size = New System.Drawing.Size(211, 25)
            Me.ctrObjetoInactivo.TabIndex = 4
            Me.ctrObjetoInactivo.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrObjetoInactivo.WatermarkText = ""
            Me.ctrNombreTítulo.BackColor = System.Drawing.Color.Transparent
            Me.ctrNombreTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreTítulo, "")
            Me.ctrNombreTítulo.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrNombreTítulo.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrNombreTítulo.Location = New System.Drawing.Point(40, 76)
            Me.ctrNombreTítulo.Name = ""
            Me.ctrNombreTítulo.Size = New System.Drawing.Size(130, 18)
            Me.ctrNombreTítulo.TabIndex = 3
            Me.ctrNombreTítulo.Text = ""
            Me.ctrPermisosTítulo.BackColor = System.Drawing.Color.Transparent
            Me.ctrPermisosTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPermisosTítulo, "")
            Me.ctrPermisosTítulo.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrPermisosTítulo.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrPermisosTítulo.Location = New System.Drawing.Point(400, 21)
            Me.ctrPermisosTítulo.Name = ""
            Me.ctrPermisosTítulo.Size = New System.Drawing.Size(163, 18)
            Me.ctrPermisosTítulo.Symbol = ""
            Me.ctrPermisosTítulo.SymbolSize = 15.0!
            Me.ctrPermisosTítulo.TabIndex = 14
            Me.ctrPermisosTítulo.Tag = ""
            Me.ctrPermisosTítulo.Text = ""
            Me.ctrCódigoTítulo.BackColor = System.Drawing.Color.Transparent
            Me.ctrCódigoTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoTítulo, "")
            Me.ctrCódigoTítulo.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrCódigoTítulo.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrCódigoTítulo.Location = New System.Drawing.Point(40, 45)
            Me.ctrCódigoTítulo.Name = ""
            Me.ctrCódigoTítulo.Size = New System.Drawing.Size(130, 18)
            Me.ctrCódigoTítulo.TabIndex = 1
            Me.ctrCódigoTítulo.Text = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundProceso, Nothing)
            Me.ctrBackgroundProceso.UsarMismoProceso = True
            Me.ctrCatalogoFiltroEstado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ctrCatalogoFiltroEstado.AutoExpandOnFocus = False
            Me.ctrCatalogoFiltroEstado.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrCatalogoFiltroEstado.DisplayMember = ""
            Me.ctrCatalogoFiltroEstado.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrCatalogoFiltroEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCatalogoFiltroEstado, "")
            Me.ctrCatalogoFiltroEstado.ForeColor = System.Drawing.Color.Black
            Me.ctrCatalogoFiltroEstado.FormattingEnabled = True
            Me.ctrCatalogoFiltroEstado.ItemHeight = 20
            Me.ctrCatalogoFiltroEstado.Location = New System.Drawing.Point(151, 437)
            Me.ctrCatalogoFiltroEstado.Name = ""
            Me.ctrCatalogoFiltroEstado.Size = New System.Drawing.Size(242, 26)
            Me.ctrCatalogoFiltroEstado.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrCatalogoFiltroEstado.TabIndex = 13
            Me.ctrCatalogoFiltroEstado.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrCatalogoFiltroEstado.WatermarkText = ""
            Me.LabelX6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.LabelX6.AutoSize = True
            Me.LabelX6.BackColor = System.Drawing.Color.Transparent
            Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, "")
            Me.LabelX6.Font = New System.Drawing.Font("", 9.75!)
            Me.LabelX6.Location = New System.Drawing.Point(40, 438)
            Me.LabelX6.Name = ""
            Me.LabelX6.Size = New System.Drawing.Size(41, 20)
            Me.LabelX6.TabIndex = 12
            Me.LabelX6.Text = ""
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject(""), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(1010, 663)
            Me.Controls.Add(Me.ctrAcciones)
            Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
            Me.F10Botón = Me.ctrGuardar
            Me.HelpButton = False
            Me.HelpId = ""
            Me.Icon = CType(resources.GetObject(""), System.Drawing.Icon)
            Me.Name = ""
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
            Me.Controls.SetChildIndex(Me.ctrAcciones, 0)
            Me.Controls.SetChildIndex(Me.ctrAviso, 0)
            Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
            Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
            Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrPanelWorkArea.ResumeLayout(False)
            Me.ctrAcciones.ResumeLayout(False)
            Me.ctrPanelDetalle.ResumeLayout(False)
            Me.ctrPanelDetalle.PerformLayout()
            Me.ctrPanelEmpleado.ResumeLayout(False)
            CType(Me.ctrResultadoBusqueda, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrUsuarioPermisos, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrEmpleadoDatos, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrRecuperacionRapida, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

#End Region

    End Class
End Namespace
