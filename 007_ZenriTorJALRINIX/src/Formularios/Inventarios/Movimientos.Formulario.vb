' Runs a WinForms screen that captures inventory movements. It steps through states held in
' FormularioAcción: pick a movement type, search for a product, enter quantity and cost, and add
' each line to a detail grid. Every state change goes through ConfiguraFormulario. The constructor
' sizes and styles the form, and Load reads permissions and builds the grid columns. Shown then
' starts a background worker to load data. The Enter key moves capture forward and FormClosing
' moves it back one step, so the close button only closes the form when no capture step is active.
#Region "Librerias"

Imports ZenriTor.Core.Database
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Funciones
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos
Imports System.Linq
Imports ZenriTor.JALRINIX.Módulos.Inventarios
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Configuración.Movimientos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Configuración.Parámetros
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Documentos
Imports ZenriTor.JALRINIX.Formularios.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Parámetros
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Almacenes.Existencias
Imports System.ComponentModel
Imports DevComponents.Editors

#End Region

Namespace Formularios.Inventarios

Partial Public Class Movimientos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Declaraciones"

    ''' <summary>
    ''' Public and declared WithEvents, so code outside the form can reach the movement document and
    ''' the form can handle its events.
    ''' </summary>
    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Documentos.Registro
    Private WithEvents objImpuestos As ZenriTor.JALRINIX.Database.Módulos.Generales.Impuestos.Colección
    Private WithEvents objConfiguraciónInventarios As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Configuración.Parámetros.Registro
    Private WithEvents objConfiguraciónMovimientos As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Configuración.Movimientos.Colección
    Private WithEvents objConfiguraciónCompras As ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Parámetros.Registro
    Private WithEvents objSucursalReceptora As ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro

    ''' <summary>
    ''' Starts as an empty list, so it is never Nothing before the serial-number panel uses it.
    ''' </summary>
    Private ListadoDeSeries As List(Of ListadoDeSeries) = New List(Of ListadoDeSeries)

    Dim NúmeroColumnas As Integer = 3
    ''' <summary>
    ''' Holds the style attribute read in the constructor; when it is Nothing, the button icons keep
    ''' their original colours.
    ''' </summary>
    Dim zMostrarProductoServicio As Object = Nothing

#End Region

    ''' <summary>
    ''' InitializeComponent must run before UneControles and the base InicializaControles, because
    ''' both work on controls the designer creates.
    ''' </summary>
    Public Sub New()

        InitializeComponent() : UneControles()

        MyBase.InicializaControles()

        Dim widthScreen As Integer
        Dim heightScree As Integer

        ' Sizes the form to 90% of the working area of the screen that shows Principal; a
        ' 1920×1040 working area gives 1728×936 after CInt rounding.
        widthScreen = CInt(Screen.FromControl(Principal).WorkingArea.Width * 0.9)
        heightScree = CInt(Screen.FromControl(Principal).WorkingArea.Height * 0.9)

        Me.Size = New Size(widthScreen, heightScree)

        Me.StartPosition = FormStartPosition.CenterScreen

        ' The shipping-cost frame and the cost field start hidden; the cost field is the step
        ' Enter moves into after the supplier.
        ctrFraGastosDeEnvío.Visible = False
        ctrDblCosto.Visible = False
        ' Every button icon is scaled to 12×12 from the main window's action icon list, so this
        ' needs Principal and its image list to be ready.
        btnBuscarExistencia.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Principal.ilsActionsIcons.Images(IconosAcciones.BuscarRegistro), 12, 12)
        btnBuscarExistencia.ButtonCustom2.Image = Core.Funciones.Imágenes.Resize(Principal.ilsActionsIcons.Images(IconosAcciones.DesplegarCuadroCombinado), 12, 12)
        btnBuscarProveedor.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Principal.ilsActionsIcons.Images(IconosAcciones.DesplegarCuadroCombinado), 12, 12)
        ctrTxtPrecioSinIVA.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Principal.ilsActionsIcons.Images(IconosAcciones.BuscarRegistro), 12, 12)

        ' Reads a style attribute for the product-search button; the same value then styles all
        ' four custom-button icons.
        zMostrarProductoServicio = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(btnBuscarExistencia), "")

        ' The icons are passed through ChangeColor only when the style gives a value; otherwise
        ' the plain resized icons stay.
        If Not zMostrarProductoServicio Is Nothing Then
            btnBuscarExistencia.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(btnBuscarExistencia.ButtonCustom.Image,
                                                                                         Drawing.Color.FromArgb(0, 0, 0, 0),
                                                                                         Drawing.Color.FromArgb(255, 255, 255, 255),
                                                                                         zMostrarProductoServicio,
                                                                                         True)
            btnBuscarExistencia.ButtonCustom2.Image = Core.Funciones.Imágenes.ChangeColor(btnBuscarExistencia.ButtonCustom2.Image,
                                                                                          Drawing.Color.FromArgb(0, 0, 0, 0),
                                                                                          Drawing.Color.FromArgb(255, 255, 255, 255),
                                                                                          zMostrarProductoServicio,
                                                                                          True)
            btnBuscarProveedor.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(btnBuscarProveedor.ButtonCustom.Image,
                                                                                        Drawing.Color.FromArgb(0, 0, 0, 0),
                                                                                        Drawing.Color.FromArgb(255, 255, 255, 255),
                                                                                        zMostrarProductoServicio,
                                                                                        True)
            ctrTxtPrecioSinIVA.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrTxtPrecioSinIVA.ButtonCustom.Image,
                                                                                        Drawing.Color.FromArgb(0, 0, 0, 0),
                                                                                        Drawing.Color.FromArgb(255, 255, 255, 255),
                                                                                        zMostrarProductoServicio,
                                                                                        True)
        End If

    End Sub

    ''' <summary>
    ''' Sets permissions, the grid and the toolbar before ConfiguraFormulario applies the starting
    ''' state; the data itself loads later, in Shown.
    ''' </summary>
    Private Sub Movimientos_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' The action-parameter list holds what is withheld: an action is allowed only when its
        ' parameter is missing from the list for this key.
        CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ' These two containers are the ones BloquearControles locks while the background load
        ' runs.
        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(ctrBarAcciones)

        ' Concatenating with "" turns the key into a string, used as the registry subfolder for
        ' this grid's column layout.
        ctrGridDetalle.CarpetaRegEdit = "" & ClaveAutorizada

        ' Builds seven columns. The third is hidden from the grid, the fourth is checked for
        ' duplicate values, and the fifth uses a hosted editor control.
        Dim Columnas As New List(Of Core.Forms.Controles.CaptureGrid.Columna)

        Columnas.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = ""})
        Columnas.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda, .Formato = ""})
        Columnas.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = "", .ShowInGrid = False})
        Columnas.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda, .Formato = "", .ChecarDuplicados = True})
        Columnas.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda, .Formato = "", .UseHostControl = True})
        Columnas.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = ""})
        Columnas.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = ""})

        ctrGridDetalle.InicializaColumnas(Columnas)

        ' Only visible columns get a toggle in the columns menu, so six of the seven appear there.
        ' Each toggle's checked state comes from the registry and defaults to True.
        For Each Columna As Core.Forms.Controles.CaptureGrid.Columna In Columnas
            If Columna.ShowInGrid Then
                Dim Item As New ButtonItem With {.Text = Columna.Texto,
                                                 .AutoCheckOnClick = True,
                                                 .ButtonStyle = eButtonStyle.ImageAndText,
                                                 .AutoCollapseOnClick = False,
                                                 .Checked = CBool(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & ctrGridDetalle.CarpetaRegEdit, Columna.Texto & "", True))}
                AddHandler Item.CheckedChanged, AddressOf ColumnaMenuItem_CheckedChanged
                ctrItemColumnas.SubItems.Add(Item)
            End If
        Next

        ctrPanelListadoDeSeries.Visible = False
        ctrBtnAgregarRenglón.Enabled = False

        ' Clearing the option group lets New, Edit and Delete be checked separately instead of as
        ' one exclusive choice; all start unchecked.
        ctrToolItemNew.OptionGroup = ""
        ctrToolItemEdit.OptionGroup = ""
        ctrToolItemDelete.OptionGroup = ""
        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False
        ctrToolItemDelete.Text = ""

        ' Stretches the grid to the bottom of the detail panel, leaving a 30-pixel margin.
        ctrGridDetalle.Height = ctrPanelDetalle.Height - ctrGridDetalle.Top - 30

        ' The owner must be a Principal, or the cast throws. If the main window shows its
        ' special-movements item, a copy with the same text, tag and symbol is added to this
        ' form's Especiales menu.
        If CType(Me.Owner, Principal).ctrItemEspecialMovimientos.Visible Then
            ctrToolItemEspeciales.SubItems.Add(New ButtonItem With {.Text = CType(Me.Owner, Principal).ctrItemEspecialMovimientos.Text,
                                                                    .Tag = CType(Me.Owner, Principal).ctrItemEspecialMovimientos.Tag,
                                                                    .Symbol = CType(Me.Owner, Principal).ctrItemEspecialMovimientos.Symbol,
                                                                    .SymbolSize = CType(Me.Owner, Principal).ctrItemEspecialMovimientos.SymbolSize})
            ctrToolItemEspeciales.Visible = True
            ctrToolItemEspeciales.Enabled = True
        End If

        ' The sale-price field and its button stay hidden and disabled until a later step shows
        ' them.
        ctrLblPrecioDeVenta.Visible = False
        ctrTxtPrecioSinIVA.Visible = False
        ctrTxtPrecioSinIVA.ButtonCustom.Enabled = False

        ' Starts in Ninguna so that ConfiguraFormulario builds the initial layout before any data
        ' is present.
        FormularioAcción = FormularioAcciónEnum.Ninguna
        ConfiguraFormulario()

        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Runs after the form is visible, so the lock and the "loading" notice are painted before the
    ''' worker starts.
    ''' </summary>
    Private Sub Movimientos_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)
        Me.Refresh()

        Dim Argumentos As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' The load starts only if the worker is idle; while it runs, FormClosing refuses to close.
        If Not bgwProceso.IsBusy Then
            bgwProceso.RunWorkerAsync(Argumentos)
        End If

    End Sub

    ''' <summary>
    ''' Enter (character 13) is handled here and marked Handled. Select Case True picks the first
    ''' control that matches the active control.
    ''' </summary>
    Private Sub Movimientos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            Select Case True
                Case ActiveControl Is ctrCboTipoMovimiento
                    FormularioAcción = FormularioAcciónEnum.Editar ' the folio step (.Estados's Editar; .Estados's Nuevo is the type step)
                    ConfiguraFormulario()
                    btnBuscarExistencia.Focus()

                ' For these fields, Enter acts like Tab and moves focus to the next control.
                Case ActiveControl Is btnBuscarExistencia
                    Me.ProcessTabKey(True)

                Case ActiveControl Is ctrCboUnidad
                    Me.ProcessTabKey(True)

                Case ActiveControl Is ctrDblCantidad
                    Me.ProcessTabKey(True)

                Case ActiveControl Is ctrTxtCódigo
                    Me.ProcessTabKey(True)

                Case ActiveControl Is btnBuscarProveedor
                    Me.ProcessTabKey(True)

                ' The cost and price fields both end the line's capture. When the price field is
                ' visible, Enter on cost first moves to the price and enables its button, without
                ' adding a row yet.
                Case ActiveControl Is ctrDblCosto Or ActiveControl Is ctrTxtPrecioSinIVA
                    If ActiveControl Is ctrDblCosto AndAlso ctrTxtPrecioSinIVA.Visible Then
                        ctrTxtPrecioSinIVA.Focus()
                        ctrTxtPrecioSinIVA.ButtonCustom.Enabled = True
                        Exit Sub
                    End If

                    ' When purchases allow only a lower cost, the entered cost is compared with
                    ' the supplier's per-unit cost. For example, Costo 120 with FactorDeConversión
                    ' 12 gives 10. Entering 11 shows the message, resets the field to 10 and adds
                    ' no row.
                    If objConfiguraciónCompras.ModificarCosto = ModificarCostoEnum.Inferior_Al_Actual Then
                        ' Read by late binding, so the selected supplier record must exist and
                        ' expose properties named Costo and FactorDeConversión at run time.
                        Dim CostoActual As Double = CDbl(CallByName(btnBuscarProveedor.RegistroSeleccionado, "Costo", CallType.Get) / CallByName(btnBuscarProveedor.RegistroSeleccionado, "FactorDeConversión", CallType.Get))

                        If ctrDblCosto.Value > CostoActual Then
                            Mensajes.Show("El costo no puede ser mayor al actual: se restablece el costo actual.", Me, "Costo", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, "")
                            ctrDblCosto.Value = CostoActual
                            Exit Sub
                        End If

                        AgregaRenglón()
                    Else
                        AgregaRenglón()
                    End If

                    ' After a row is added, the form returns to Captura, and focus goes back to
                    ' the code field for the next line.
                    FormularioAcción = FormularioAcciónEnum.Captura
                    ConfiguraFormulario()
                    formController_ChangeValue(txtFolio, EventArgs.Empty) ' the live save rule, now that the detail has a row
                    Control_Enter(ctrTxtCódigo, EventArgs.Empty)
                    ctrTxtCódigo.Focus()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' F6 opens the lookup of the focused search button; F10 runs the price button's handler.
    ''' </summary>
    Private Sub Movimientos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                If ActiveControl Is btnBuscarExistencia Then
                    ' The dropdown icon sits on ButtonCustom2 of the product search but on
                    ' ButtonCustom of the supplier search, which is why each uses a different
                    ' click.
                    btnBuscarExistencia.PerformButtonCustom2Click()
                ElseIf ActiveControl Is btnBuscarProveedor Then
                    btnBuscarProveedor.PerformButtonCustomClick()
                End If

            Case Keys.F10
                e.Handled = True
                e.SuppressKeyPress = True

                If ActiveControl Is ctrTxtPrecioSinIVA Then
                    ' Calls the handler directly, so F10 works whether or not the price button is
                    ' enabled.
                    ctrTxtPrecioSinIVA_ButtonCustomClick(ctrTxtPrecioSinIVA, EventArgs.Empty)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Closing the form acts as a step back through the capture states; the form only closes from a
    ''' state not handled below.
    ''' </summary>
    Private Sub Movimientos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Refuses to close while the background worker runs, so its completion code never runs
        ' against a closed form.
        If bgwProceso.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        ' Leaving search mode returns to product selection.
        If FormularioAcción = FormularioAcciónEnum.Búsqueda Then
            FormularioAcción = FormularioAcciónEnum.Nuevo
            ConfiguraFormulario()
            btnBuscarExistencia.Focus()
            e.Cancel = True
            Exit Sub
        End If

        ' If focus is in the supplier, cost or price step, closing drops back to Captura on the
        ' code field, and the line under way is not added.
        If ActiveControl Is btnBuscarProveedor OrElse ActiveControl Is ctrDblCosto OrElse ActiveControl Is ctrTxtPrecioSinIVA Then
            FormularioAcción = FormularioAcciónEnum.Captura
            ConfiguraFormulario()
            ctrTxtCódigo.Focus()
            e.Cancel = True
            Exit Sub
        End If

        Select Case FormularioAcción
            Case FormularioAcciónEnum.Nuevo
                FormularioAcción = FormularioAcciónEnum.Consulta
                ConfiguraFormulario()
                ctrCboTipoMovimiento.Focus()
                e.Cancel = True

            ' Unsaved edits need an explicit Yes before they are left; No, the default button,
            ' keeps the user in the current state.
            Case FormularioAcciónEnum.Edición, FormularioAcciónEnum.Captura
                If Modificado AndAlso Mensajes.ShowNotSaveMessage(Me, "", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "", True, Nothing, 0).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If

                FormularioAcción = FormularioAcciónEnum.Nuevo
                ConfiguraFormulario()
                Control_Enter(btnBuscarExistencia, EventArgs.Empty)
                btnBuscarExistencia.Focus()
                e.Cancel = True

            ' Any state not listed, such as Consulta, lets the form close and saves the grid's
            ' column layout first.
            Case Else
                ctrGridDetalle.SaveColumnas()
        End Select

    End Sub

End Class
End Namespace
