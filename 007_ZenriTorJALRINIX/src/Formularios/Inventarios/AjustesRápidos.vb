' Implements a quick stock adjustment form: the user picks an article, sees its current stock in
' the working branch, types the new stock and a concept, and saving records an inventory document
' for the difference. All database work runs on ctrBackgroundWorker. Each request packs an
' Argumentos with an operation code, DoWork fills its Resultado or stores the exception, and
' RunWorkerCompleted updates the controls according to that operation. The form moves through
' FormularioAcción states applied by CambiaFormularioAcción: loading, default (only the article
' field enabled) and Resultado (article chosen, new stock and concept editable). The entry and
' exit movement types must load first; if either is missing or the load fails, the form closes
' itself. Every request checks IsBusy first, so a request made while the worker is running is
' dropped.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Conexión
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Administración
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Db
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.Inventarios
Public Class AjustesRápidos
    ''' <summary>
    ''' Document built by the save button from the selected article and the typed difference, then
    ''' written by the worker's GrabandoInformación operation; both reset states set it back to
    ''' Nothing.
    ''' </summary>
    Public WithEvents objDocumento As Documentos.Registro

    ''' <summary>
    ''' Entry movement type, loaded once during CargandoInformación and assigned as the document
    ''' type when the difference is positive.
    ''' </summary>
    Private WithEvents objMovimientoEntrada As Database.Módulos.Inventarios.Configuración.Movimientos.Registro
    ''' <summary>
    ''' Exit movement type, loaded together with the entry type and used when the difference is zero
    ''' or negative.
    ''' </summary>
    Private WithEvents objMovimientoSalida As Database.Módulos.Inventarios.Configuración.Movimientos.Registro

    ''' <summary>
    ''' Color read from the form's style for the stock icon attribute; it stays Nothing when the
    ''' style has none, and then the search icon keeps its original colors.
    ''' </summary>
    Private colorFormularioEstandar As Object = Nothing

    ''' <summary>
    ''' Inicializa el formulario y sus controles
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call InicializaControles()


        ' The search icon is scaled to 12 by 12 pixels before any recoloring, so ChangeColor works
        ' on the small image.
        ctrArtículo.ButtonCustom.Image = Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.Resources.Buscar, 12, 12)

        ' The style lookup uses the style that ctrEstiloProvider assigned to the article field.
        colorFormularioEstandar = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrArtículo), ÍconoTecnologíaExistencia)

        If colorFormularioEstandar IsNot Nothing Then
            ' Only when a style color was found is the button image recolored with it.
            ctrArtículo.ButtonCustom.Image =
                Imágenes.ChangeColor(ctrArtículo.ButtonCustom.Image,
                            Color.FromArgb(0, 0, 0, 0),
                            Color.FromArgb(255, 255, 255, 255),
                            colorFormularioEstandar,
                            True)
        End If
    End Sub

    ''' <summary>
    ''' Inicializa secuenciador de controles de este formulario
    ''' </summary>
    Private Sub Formulario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The wait cursor stays on until a completion branch or a rejection path sets it back to
        ' Default.
        Me.Cursor = Cursors.WaitCursor

        'Cargamos los Privilegios de acceso del usuario
        AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' A privilege is granted when the action parameters for ClaveAutorizada do not contain the
        ' matching parameter, so a listed parameter removes that right.
        CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ' The work area and the button bar go into ControlesABloquear here, before the first
        ' BloquearControles call made in Formulario_Shown.
        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(Me.ctrButtonsBar)

        ' The loading state disables every input and clears the fields until the movement types
        ' have been read.
        FormularioAcción = FormularioAcciónEnum.CargandoFormulario

        Call CambiaFormularioAcción()
        Call Me.Show()                                                                     'Mostramos el formulario ya que esto ayuda a que los mensajes de sistema se muestren correctamente
        Call Me.Refresh()
    End Sub

    ''' <summary>
    ''' Cargamos los datos del formulario
    ''' </summary>
    Private Sub Formulario_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Controls are locked and the progress indicator is shown before the load starts;
        ' RunWorkerCompleted undoes both.
        Call BloquearControles(True)
        Call ChangeProgresoControl(True, True)
        Call ChangeNotificación(MensajeCargandoInformación)
        Call Me.Refresh()

        ' CargandoInformación makes DoWork load the entry and exit movement types.
        Dim argumentos As New Argumentos With {.Operación = OperacionesEnum.CargandoInformación}

        If Not ctrBackgroundWorker.IsBusy Then
            Call ctrBackgroundWorker.RunWorkerAsync(argumentos)
        End If
    End Sub

    ''' <summary>
    ''' Controla el proceso de capturar el enter como tecla de cambio de control para otros controles de búsqueda
    ''' </summary>
    Private Sub Formulario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter (character 13) is swallowed and turned into navigation: from the article field it
        ' tabs onward, from the new stock it recalculates the difference first, and from the
        ' concept it returns to the new stock.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrArtículo : Call Me.ProcessTabKey(True)
                ' The difference and the save button state are recalculated before moving on, so a
                ' value typed and confirmed with Enter is reflected at once.
                Case Me.ActiveControl Is ctrNuevaExistencia : Call ctrNuevaExistencia_ValueChanged(ctrNuevaExistencia, EventArgs.Empty) : Call Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrConcepto : Call ctrNuevaExistencia.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 opens the article search, but only while the article field has focus.
    ''' </summary>
    Private Sub Formulario_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                If Me.ActiveControl Is ctrArtículo Then
                    Call ctrArtículo.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' While the worker is running, closing is always refused. When the focus is away from the
    ''' article field, the first close request only resets the form and returns focus there. The
    ''' form closes from the article field, or when it closes itself (Cerrando) after a load.
    ''' </summary>
    Private Sub Formulario_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not ctrBackgroundWorker.IsBusy Then
            ' DatabaseAcción is Cerrando only when RunWorkerCompleted closes the form itself,
            ' which lets that close go through regardless of focus.
            If Not Me.ActiveControl Is ctrArtículo AndAlso DatabaseAcción <> DatabaseAcciónEnum.Cerrando Then 'Situación cuando el control activo no es el control por defecto.
                FormularioAcción = FormularioAcciónEnum.EstablecerRegistrosPorDefecto
                Call CambiaFormularioAcción()
                Call ctrArtículo.Focus()

                e.Cancel = True
            End If
        Else
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Controla el estado de los controles
    ''' </summary>
    Private Sub CambiaFormularioAcción()
        ' Applies the current FormularioAcción to the controls; states without a branch here, such
        ' as InformaciónCargada, leave the controls unchanged.
        Select Case FormularioAcción
            ' Loading state: all inputs disabled, fields cleared, and Modificado reset.
            Case FormularioAcciónEnum.CargandoFormulario
                Call HabilitarBarraBotones(False, True, False, False, False, False, False)
                ctrArtículo.Enabled = False
                ctrNombre.Enabled = False
                ctrNuevaExistencia.Enabled = False
                ctrConcepto.Enabled = False

                'Inicializamos los valores del llenado inicial
                ctrArtículo.Text = dbInicializaString
                ctrArtículo.RegistroSeleccionado = Nothing
                ctrNombre.Text = dbInicializaString
                ctrExistenciaActual.Text = FormatNumber(0)
                ctrUnidad.Text = dbInicializaString
                ctrNuevaExistencia.Value = 0
                ctrDiferencia.Text = FormatNumber(0)
                ctrConcepto.Text = dbInicializaString

                objDocumento = Nothing
                Modificado = False

            ' Default state: same clearing as the loading state, but the article field is enabled
            ' so a new adjustment can start. Modificado is not touched here; the callers reset it.
            Case FormularioAcciónEnum.EstablecerRegistrosPorDefecto
                Call HabilitarBarraBotones(False, True, False, False, False, False, False)

                ctrArtículo.Enabled = True
                ctrNombre.Enabled = False
                ctrNuevaExistencia.Enabled = False
                ctrConcepto.Enabled = False

                'Inicializamos los valores del llenado inicial
                ctrArtículo.Text = dbInicializaString
                ctrArtículo.RegistroSeleccionado = Nothing
                ctrNombre.Text = dbInicializaString
                ctrExistenciaActual.Text = FormatNumber(0)
                ctrUnidad.Text = dbInicializaString
                ctrNuevaExistencia.Value = 0
                ctrDiferencia.Text = FormatNumber(0)
                ctrConcepto.Text = dbInicializaString

                objDocumento = Nothing

            ' Resultado state: the chosen article is shown, the new stock and concept become
            ' editable, and a stock query for the article is started.
            Case FormularioAcciónEnum.Resultado
                Call HabilitarBarraBotones(False, True, False, False, False, False, False)

                ctrArtículo.Enabled = False
                ctrNuevaExistencia.Enabled = True
                ctrConcepto.Enabled = True
                ' CausesValidation is turned off while the article is being applied;
                ' ctrArtículo_RegistroChanged sets it back to True once its own work ends.
                ctrArtículo.CausesValidation = False

                ' The selected record is kept in a local and assigned back after the article code
                ' is written to the field's text.
                Dim Elemento = ctrArtículo.RegistroSeleccionado
                ctrArtículo.Text = Elemento.Articulo
                ctrArtículo.RegistroSeleccionado = Elemento
                ctrNombre.Text = ctrArtículo.RegistroSeleccionado.Descripcion
                ' The current stock shows 0 until the OtrosUsos1 query completes and fills it in.
                ctrExistenciaActual.Text = FormatNumber(0)
                ctrUnidad.Text = ctrArtículo.RegistroSeleccionado.UnidadDeEntrada
                ctrNuevaExistencia.Value = 0
                ctrDiferencia.Text = FormatNumber(0)

                Call BloquearControles(True)
                Call ChangeProgresoControl(True, True)
                Call ChangeNotificación(MensajeBuscandoInformación)
                Call Me.Refresh()

                Dim Argumentos As Argumentos = Nothing

                ' OtrosUsos1 makes DoWork read the total stock of the selected article in the
                ' working branch.
                Argumentos = New Argumentos With {.Operación = OperacionesEnum.OtrosUsos1}

                If Argumentos IsNot Nothing Then
                    If Not ctrBackgroundWorker.IsBusy Then
                        Call ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                    End If
                End If


        End Select
    End Sub


#Region "Implementación de los métodos de Control de Formulario de la mínima expresión del API de Aplicaciones"

    ''' <summary>
    ''' Denota que cambió la acción de la base de datos
    ''' </summary>
    Private Sub Formulario_DatabaseActionChanged() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub Formulario_ToolBarItemActionChange(sender As String) Handles Me.ToolBarItemActionChange
    End Sub

    Private Sub HabilitarBarraBotones(Optional Nuevo As Boolean = True,
                                      Optional Guardar As Boolean = True,
                                      Optional Editar As Boolean = True,
                                      Optional Eliminar As Boolean = True,
                                      Optional Buscar As Boolean = True,
                                      Optional Imprimir As Boolean = True,
                                      Optional Cerrar As Boolean = True)
    End Sub

#End Region

#Region "Handles de los controles de búsqueda principal"

    ''' <summary>
    ''' Shows the waiting-for-selection message while the article control waits for the user to
    ''' choose from its list.
    ''' </summary>
    Private Sub ctrArtículo_EsperandoSelección(sender As Object) Handles ctrArtículo.EsperandoSelección
        Call ChangeNotificación(MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Accepts an article only when it keeps stock control and does not use serial control; either
    ''' rejection clears the field, refocuses it and shows a message. An accepted article switches
    ''' the form to Resultado, which starts the stock query.
    ''' </summary>
    Private Sub ctrArtículo_RegistroChanged(sender As Object, e As Object) Handles ctrArtículo.RegistroChanged
        If sender Is ctrArtículo Then
            If ctrArtículo.RegistroSeleccionado IsNot Nothing Then
                ' A selection whose article code equals dbInicializaString is ignored and only
                ' reaches the CausesValidation reset at the end.
                If ctrArtículo.RegistroSeleccionado.Articulo <> dbInicializaString Then
                    Dim Artículo As Database.Módulos.Inventarios.Artículos.Registro

                    ' The selection is read as an inventory article record to reach its
                    ' ControlDeExistencias and ControlDeSeries flags.
                    Artículo = CType(ctrArtículo.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro)

                    If Not Artículo.ControlDeExistencias Then
                        ctrArtículo.Text = dbInicializaString
                        Call ctrArtículo.Focus()

                        Call ChangeNotificación(MensajeListoParaAcciones)
                        Me.Cursor = Cursors.Default

                        Call Módulos.Mensajes.ShowArtículoSinControlDeExistencias(Me, 0)

                        ' Validation is re-enabled before the early Return, since these paths skip
                        ' the reset at the end of the method.
                        ctrArtículo.CausesValidation = True

                        Return
                    Else
                        If Artículo.ControlDeSeries Then
                            ctrArtículo.Text = dbInicializaString
                            Call ctrArtículo.Focus()

                            Call ChangeNotificación(MensajeListoParaAcciones)
                            Me.Cursor = Cursors.Default

                            Call Módulos.Mensajes.Show("El articulo marcado para control de existencias admite control de series por lo cual no puede ser utilizado en este formulario." + Chr(13) + Chr(13) +
                                             "Puede usar el Formulario de Alta de Existencias para ajustar las cantidades de entrada o salida disponibles por artículo porque los números de serie son asignados automaticamente al grabar la transacción y aparecen únicamente en el documento al cual fueron asignados.",
                                             Nothing, "Advertencia", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)

                            ctrArtículo.CausesValidation = True

                            Return
                        Else
                            ' Resultado is applied before focus moves, so the new stock field is
                            ' already enabled when it gets focus.
                            FormularioAcción = FormularioAcciónEnum.Resultado
                            Call CambiaFormularioAcción()
                            Call ctrNuevaExistencia.Focus()
                        End If
                    End If
                End If
            End If
        End If

        ' Runs for every path that reaches the end, including the accepted one, so the article
        ' field validates again after CambiaFormularioAcción turned it off.
        sender.CausesValidation = True
    End Sub

    ''' <summary>
    ''' A search started from the article control follows the same path as its custom button.
    ''' </summary>
    Private Sub ctrArtículo_IniciarBúsqueda(sender As Object) Handles ctrArtículo.IniciarBúsqueda
        If sender Is ctrArtículo Then
            Call ctrArtículo.PerformButtonCustomClick()
        End If
    End Sub

    ''' <summary>
    ''' With an empty field a modal search dialog is opened and its result is applied directly; with
    ''' text, the text is looked up on the worker (GetArtículo) and RunWorkerCompleted either
    ''' selects a single exact match or shows the list.
    ''' </summary>
    Private Sub ctrArtículo_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrArtículo.ButtonCustomClick
        ' Nothing happens when the search button is hidden.
        If Not sender.ButtonCustom.Visible Then Return

        Dim Argumentos As Argumentos

        If ctrArtículo.Text.Trim.Length = 0 Then
            Dim ValorRegresado As Object = Nothing

            ' A Nothing result means the dialog was left without a choice, and the field is left
            ' as it was.
            ValorRegresado = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVART, ModificadoresSqlEnum.REQUERIDO, ModuloCampoÚnico, 0, dbInicializaString, False)
            If ValorRegresado IsNot Nothing Then
                ctrArtículo.RegistroSeleccionado = ValorRegresado
                ' The selection handler is called directly so the checks on stock and serial
                ' control run for records chosen in the dialog too.
                Call ctrArtículo_RegistroChanged(ctrArtículo, ValorRegresado)
            End If

            Return
        Else
            Call BloquearControles(True)
            Call ChangeProgresoControl(True, True)
            Call ChangeNotificación(MensajeBuscandoInformación)
            Call Me.Refresh()

            Argumentos = Nothing

            If sender Is ctrArtículo Then
                Argumentos = New Argumentos With {.Operación = OperacionesEnum.GetArtículo}
            End If

            If Argumentos IsNot Nothing Then
                If Not ctrBackgroundWorker.IsBusy Then
                    Call ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Guardar builds the adjustment document and saves it on the worker; Cancelar sets
    ''' DialogResult to Cancel, which for a modal form starts the closing that
    ''' Formulario_FormClosing controls.
    ''' </summary>
    Private Sub ctrButtonsBar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        If Not sender.Enabled Then Return

        Select Case True
            Case sender Is ctrGuardar
                Call BloquearControles(True)
                Call ChangeProgresoControl(True, True)
                Call ChangeNotificación(MensajeGrabandoInformación)
                Call Me.Refresh()

                ' The difference is recalculated from the controls at save time. Example: current
                ' stock 10 and new stock 8 give -2.
                ctrDiferencia.Text = FormatNumber(Me.ctrNuevaExistencia.Value - ctrExistenciaActual.Text)

                objDocumento = New Documentos.Registro

                With objDocumento
                    ' The working branch is copied into the document's Sucursal, whose Código also
                    ' goes into the line.
                    EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)

                    ' A positive difference records an entry and anything else an exit; a zero
                    ' difference cannot get here, because the save button is enabled only for a
                    ' non-zero difference.
                    If CDec(ctrDiferencia.Text) > 0 Then
                        .Tipo = objMovimientoEntrada
                    Else
                        .Tipo = objMovimientoSalida
                    End If

                    .Folio = dbFolioAutoincrementable
                    .Fecha = Now
                    .Estatus = EstatusActivo
                    .Concepto = ctrConcepto.Text
                    ' The amount is the absolute difference times the unit value ValorInventario /
                    ' Cantidad. Example: ValorInventario 500 and Cantidad 10 give a unit value of
                    ' 50, so a difference of -2 gives an amount of 100.
                    .Importe = Math.Abs(CDbl(ctrDiferencia.Text) * CDbl(ctrArtículo.RegistroSeleccionado.ValorInventario / ctrArtículo.RegistroSeleccionado.Cantidad))

                    ' The document has a single line, number 1, carrying the absolute quantity,
                    ' the article's entry unit, Cantidad as conversion factor, the same unit value
                    ' and the document amount as its total.
                    .Renglones.Add(New Documentos.Renglones.Registro With {.Sucursal = objDocumento.Sucursal.Código,
                                                                           .Tipo = objDocumento.Tipo.Código,
                                                                           .Folio = objDocumento.Folio,
                                                                           .Renglón = 1,
                                                                           .Cantidad = Math.Abs(CDbl(ctrDiferencia.Text)),
                                                                           .Unidad = ctrArtículo.RegistroSeleccionado.UnidadDeEntrada,
                                                                           .FactorDeConversión = CDbl(ctrArtículo.RegistroSeleccionado.Cantidad),
                                                                           .Artículo = ctrArtículo.RegistroSeleccionado.Articulo,
                                                                           .Descripción = ctrArtículo.RegistroSeleccionado.Descripcion,
                                                                           .ImporteUnitario = CDbl(ctrArtículo.RegistroSeleccionado.ValorInventario / ctrArtículo.RegistroSeleccionado.Cantidad),
                                                                           .ImporteTotal = objDocumento.Importe})
                End With

                ' GrabandoInformación makes DoWork add the document; on success the form returns
                ' to the default state for the next article.
                Dim Argumentos As New Argumentos With {.Operación = OperacionesEnum.GrabandoInformación}

                If Not ctrBackgroundWorker.IsBusy Then
                    Call ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                End If
            Case sender Is ctrCancelar
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' While the article field has focus, the status bar shows its used length against MaxLength,
    ''' for example "3 de 20"; the layout is recalculated only when the panel was hidden.
    ''' </summary>
    Private Sub Formualario_Insertamos_CaracteresDisponibles(sender As Object, e As EventArgs) Handles ctrArtículo.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + " de " + FormatNumber(sender.MaxLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The character counter is hidden again when the article field loses focus.
    ''' </summary>
    Private Sub Formulario_RemovemosCaracteresDisponibles(sender As Object, e As EventArgs) Handles ctrArtículo.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Also handles concept text changes, so the save button reacts to both inputs.
    ''' </summary>
    Private Sub ctrNuevaExistencia_ValueChanged(sender As Object, e As EventArgs) Handles ctrNuevaExistencia.ValueChanged, ctrConcepto.TextChanged
        ' The stock text is converted implicitly in the subtraction. Example: new stock 12 and
        ' current stock 10 give a difference of 2.
        ctrDiferencia.Text = FormatNumber(Me.ctrNuevaExistencia.Value - ctrExistenciaActual.Text)

        ' Saving is allowed only in the Resultado state, with a non-zero difference and a concept
        ' that is not blank.
        ctrGuardar.Enabled = FormularioAcción = FormularioAcciónEnum.Resultado AndAlso
                             CDec(ctrDiferencia.Text) <> 0 AndAlso
                             ctrConcepto.Text.Trim.Length > 0
    End Sub

#Region "Operaciones de Base de Datos Asíncronas"

    ''' <summary>
    ''' Runs the requested operation off the UI thread and always returns the same Argumentos
    ''' through e.Result. Exceptions are caught and stored in it, so RunWorkerCompleted reads the
    ''' outcome from OperaciónCorrecta and HasExcepción.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As [Object], e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumento As Argumentos = DirectCast(e.Argument, Argumentos)
        Try
            Select Case Argumento.Operación
                Case Is = OperacionesEnum.CargandoInformación
                    objMovimientoEntrada = New Database.Módulos.Inventarios.Configuración.Movimientos.Registro
                    objMovimientoSalida = New Database.Módulos.Inventarios.Configuración.Movimientos.Registro

                    ' The two movement types are read by fixed codes; a lookup that finds nothing
                    ' leaves Código at 0, which RunWorkerCompleted treats as missing
                    ' configuration.
                    Call objMovimientoEntrada.FillRecord(New Parámetros With {.Where = dbConCódigo & CStr(3)})
                    Call objMovimientoSalida.FillRecord(New Parámetros With {.Where = dbConCódigo & CStr(4)})

                Case Is = OperacionesEnum.GrabandoInformación
                    objDocumento.AddRecord(Nothing, Nothing)

                Case Is = OperacionesEnum.GetArtículo
                    Argumento.Resultado = New Database.Módulos.Inventarios.Artículos.Colección
                    ' The typed text is escaped with MySqlHelper.EscapeString before it goes into
                    ' the filter, and the results are ordered by ModuloCampoÚnico.
                    Argumento.Resultado.Add(New Parámetros With {.Where = dbConElemento & MySqlHelper.EscapeString(ctrArtículo.Text) & dbFinSqlColumnaIgual & MySqlHelper.EscapeString(ctrArtículo.Text) & dbConcatenaAntes, .OrderBy = ModuloCampoÚnico})

                Case Is = OperacionesEnum.OtrosUsos1
                    Argumento.Resultado = New Existencias.Registro
                    ' The stock filter combines the working branch code with the selected article
                    ' code.
                    Argumento.Resultado.GetExistenciaTotal(New Parámetros With {.Where = SucursalCampoCódigo & EstructuraGlobal.SucursalDeTrabajo.Código & dbFinSqlColumnaIgual & AccionDeSqlAntes & ctrArtículo.RegistroSeleccionado.Articulo & AccionDeSqlDespués})

            End Select
            ' Reached only when the chosen operation finished without throwing.
            Argumento.OperaciónCorrecta = True
            e.Result = Argumento
        Catch ex As Exception
            Argumento.Excepción = ex
            Argumento.HasExcepción = True
            Argumento.OperaciónCorrecta = False
            e.Result = Argumento
        End Try
    End Sub

    ''' <summary>
    ''' On success the progress indicator is cleared and the controls are unlocked before branching
    ''' by operation. On failure the error is shown, and a failed load also closes the form.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumento As Argumentos = DirectCast(e.Result, Argumentos)

        If Argumento.OperaciónCorrecta Then
            Modificado = False
            Call ChangeProgresoControl(False, True)
            Call DesbloquearControles(True)

            Select Case Argumento.Operación
                Case Is = OperacionesEnum.CargandoInformación
                    ' A code of 0 in either movement means it was not found; the form cannot
                    ' record adjustments without both, so it warns and closes.
                    If objMovimientoEntrada.Código = 0 OrElse
                        objMovimientoSalida.Código = 0 Then
                        Call ChangeNotificación(MensajeListoParaAcciones)
                        Me.Cursor = Cursors.Default

                        Call Módulos.Mensajes.Show("No se encontraron configurados los movimientos de almacén de entrada y salida para ajustes. El formulario se cerrará.",
                                           Me, "Advertencia", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)

                        ' Cerrando lets Formulario_FormClosing accept this close whatever control
                        ' has focus.
                        DatabaseAcción = DatabaseAcciónEnum.Cerrando
                        Me.Close()
                        Return
                    End If

                    ' InformaciónCargada has no branch in CambiaFormularioAcción, so the visible
                    ' reset comes from the EstablecerRegistrosPorDefecto call that follows.
                    FormularioAcción = FormularioAcciónEnum.InformaciónCargada
                    Call CambiaFormularioAcción()
                    FormularioAcción = FormularioAcciónEnum.EstablecerRegistrosPorDefecto
                    Call CambiaFormularioAcción()
                    Modificado = False
                    Call ctrArtículo.Focus()

                    Call ChangeNotificación(MensajeListoParaAcciones)
                    Me.Cursor = Cursors.Default
                    Return
                Case Is = OperacionesEnum.GrabandoInformación
                    FormularioAcción = FormularioAcciónEnum.EstablecerRegistrosPorDefecto
                    Call CambiaFormularioAcción()
                    Modificado = False
                    Call ctrArtículo.Focus()

                    Call ChangeNotificación(MensajeListoParaAcciones)
                    Me.Cursor = Cursors.Default
                    Return
                ' This branch does not return, so it falls through to the check at the end, which
                ' ignores it.
                Case OperacionesEnum.GetArtículo
                    If ctrArtículo.Text.Length > 0 Then
                        ' A single result whose code equals the typed text is taken as the
                        ' selection and goes through the usual acceptance checks; any other result
                        ' is shown in the control's list with Articulo and Descripcion columns,
                        ' 100 and 300 wide.
                        If Argumento.Resultado IsNot Nothing AndAlso Argumento.Resultado.Count = 1 AndAlso Argumento.Resultado(0).Articulo = ctrArtículo.Text Then
                            ctrArtículo.RegistroSeleccionado = Argumento.Resultado(0)
                            Call ctrArtículo_RegistroChanged(ctrArtículo, Argumento.Resultado(0))
                        Else
                            ctrArtículo.BuscarRegistros(Argumento.Resultado, New String() {"Articulo", "Descripcion"}, New Integer() {100, 300})
                        End If
                    Else
                        If Argumento.Resultado IsNot Nothing Then
                            ctrArtículo.BuscarRegistros(Argumento.Resultado, New String() {"Articulo", "Descripcion"}, New Integer() {100, 300})
                        End If
                    End If

                Case OperacionesEnum.OtrosUsos1
                    If Argumento.Resultado IsNot Nothing Then
                        ' The shown stock is ExistenciaTotal times the article's Cantidad factor.
                        ' Example: a total of 3 with Cantidad 12 shows 36.
                        ctrExistenciaActual.Text = FormatNumber(Argumento.Resultado.ExistenciaTotal * ctrArtículo.RegistroSeleccionado.Cantidad, -1)
                    End If

                    Call ChangeNotificación(MensajeListoParaAcciones)
                    Me.Cursor = Cursors.Default

                    ' Focus moves to the new stock once the current stock is known, so the user
                    ' types the target figure next.
                    Call ctrNuevaExistencia.Focus()
                    Return
            End Select
        Else
            ' MySQL errors show the database error message. Other exceptions show their own message.
            If Argumento.HasExcepción Then
                If TypeOf Argumento.Excepción Is MySqlException Then
                    Call ChangeNotificación(MensajeListoParaAcciones)
                    Call ChangeProgresoControl(False, True)
                    Call DesbloquearControles(True)

                    Me.Cursor = Cursors.Default

                    Call Módulos.Mensajes.ShowErrorMessage(CType(Argumento.Excepción, MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
                Else
                    Call ChangeNotificación(MensajeListoParaAcciones)
                    Call ChangeProgresoControl(False, True)
                    Call DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Call Módulos.Mensajes.Show(Argumento.Excepción.Message, Me, "Error", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
                End If
            End If
        End If

        ' A successful load returns earlier, so only a failed load reaches this point and closes
        ' the form, with Cerrando set so the close is not refused.
        If Argumento.Operación = OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Cerrando
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
