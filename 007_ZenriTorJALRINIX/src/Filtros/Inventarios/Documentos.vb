' Dialog that gathers filter criteria for an inventory document report: a document type, a date
' range, a folio range, a status set and a serial-number option. These are handed back through
' objRetorno as a WHERE clause and a base query. On Shown, a BackgroundWorker loads the active
' movement types into tmpTiposMovdimientos, and RunWorkerCompleted either binds them to ctrTipo on
' the UI thread or, after a failure, reports the error and closes the form. The status menu keeps
' its selection in ctrEstatus.Tag as a comma-separated list, which ctrAceptar later splits into OR
' clauses. Change handlers act only on the focused control, so values set by code (searches, range
' buttons, loading) neither mark the form modified nor clear stored records.
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios

Namespace Filtros.Inventarios
''' <summary>
''' Form state lives in two fields filled on different paths: the type list on the worker thread,
''' and the result only when ctrAceptar is clicked.
''' </summary>
Public Class Documentos
    ''' <summary>
    ''' Result handed to whoever opens the dialog. FechaInicial, FechaFinal, Parámetros, ConsultaSql
    ''' and IncluirNúmerosDeSerie are assigned only in the ctrAceptar branch of ctrEstatus_Click, so
    ''' they are filled only after a Yes result.
    ''' </summary>
    Public objRetorno As New Módulos.Aplicaciones.FiltrosReturn
    ''' <summary>
    ''' Movement types listed in ctrTipo. They are filled inside DoWork on the worker thread and
    ''' bound as ctrTipo's DataSource only in RunWorkerCompleted, so no control is touched from the
    ''' background thread.
    ''' </summary>
    Dim tmpTiposMovdimientos As New Configuración.Movimientos.Colección

#Region "Constructor"

    ''' <summary>
    ''' InitializeComponent has to run before the image lines because it creates ctrDelFolio and
    ''' ctrAlFolio. Their search buttons each get a 12x12 copy of the zoom icon.
    ''' </summary>
    Public Sub New()
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Carga los controles
        InitializeComponent()
        InicializaControles()
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Asigna la imágen del botón de búsqueda
        ctrDelFolio.ButtonCustom.Image = Imágenes.Resize(My.Resources.Zoom_16x16, 12, 12)
        ctrAlFolio.ButtonCustom.Image = Imágenes.Resize(My.Resources.Zoom_16x16, 12, 12)
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

#End Region

#Region "Métodos Sorbrecargados"

    ''' <summary>
    ''' Runs before Shown: it reads permissions, registers the controls to lock, sets the default
    ''' dates and builds the status menu, so all of it is ready when Shown locks the form and starts
    ''' the loader.
    ''' </summary>
    Private Sub CtrFiltroRetiros_Load(sender As Object, e As EventArgs) Handles Me.Load
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Mustra el reloj de la espera
        Cursor = Cursors.WaitCursor
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'La propiedad recibe los permisos especiales sobre la Aplicación
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Se recuperan los permisos para agregar, editar o eliminar del usuario en la aplicación
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        ' As with CanAddNew above, each right is True only when the action parameters for
        ' ClaveAutorizada do not contain the matching parameter, so a listed parameter removes the
        ' right rather than granting it.
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Agrega el área de trabajo a la colección de controles a bloquear
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' The work area and buttons bar are registered here, before Shown calls
        ' BloquearControles(True), so the lock applied while loading and saving covers them.
        ControlesABloquear.Add(ctrButtonsBar)
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Establece el rango de fechas predeterminado
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ' The default range runs from the first day of the current year up to the current moment,
        ' the same range that ctrAño sets later.
        ctrAlFecha.Value = Now()
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Agrega las opciones de Estatus 
        Dim oEstados As New DevComponents.DotNetBar.ButtonItem
        ' First status option, checked by default. Its Tag holds "value|label": the part before
        ' the pipe is the status written into the SQL filter, and the part after is the caption
        ' shown when it is the only checked item.
        With oEstados
            .AutoCheckOnClick = True
            .AutoCollapseOnClick = False
            .Text = "Únicamente " & EstatusActivo & " o Todos"
            .Tag = EstatusActivo & "|Todos"
            .Checked = True
        End With
        AddHandler oEstados.CheckedChanged, AddressOf ButtonItem_CheckedChanged


        ' Second option, unchecked at start, with the same Tag layout built from the cancelled
        ' status.
        Dim oEstadocancel As New DevComponents.DotNetBar.ButtonItem
        With oEstadocancel
            .AutoCheckOnClick = True
            .AutoCollapseOnClick = False
            .Text = "Únicamente " & EstatusCancelado & " o Todos"
            .Tag = EstatusCancelado & "|Todos"
            .Checked = False
        End With
        AddHandler oEstadocancel.CheckedChanged, AddressOf ButtonItem_CheckedChanged

        ctrEstatus.SubItems.Add(oEstados)
        ctrEstatus.SubItems.Add(oEstadocancel)
        ctrEstatus.Refresh()
        ButtonItem_CheckedChanged(CObj(oEstados), EventArgs.Empty)
        ctrEstatus.Enabled = True
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Muesta el contenido del formulario
        Show()
        Refresh()
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Locks the form and shows progress before starting the loader; the form stays locked until
    ''' RunWorkerCompleted unlocks it on success or error.
    ''' </summary>
    Private Sub CtrFiltroRetiros_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Establece que el formulario se encuentra bloqueado
        BloquearControles(True)
        '-------------------------------------------------------------------------------------------------------------------------------------------
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Reflesca el formulario
        Refresh()
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Carga los datos
        Dim oArgumentos As New Argumentos With {.Operación = OperacionesEnum.CargandoInformación}
        ' The IsBusy guard keeps RunWorkerAsync from being called while a load is running, which
        ' would throw. Argumentos carries the operation to DoWork and comes back as e.Result.
        If Not ctrBackgroundWorker.IsBusy = True Then ctrBackgroundWorker.RunWorkerAsync(CObj(oArgumentos))
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Turns Enter into field navigation. On ctrTipo, ctrDelFecha, ctrAlFecha and ctrDelFolio it
    ''' moves to the next tab stop, and on ctrAlFolio it returns to ctrTipo. On any other control
    ''' Enter is swallowed with no move.
    ''' </summary>
    Private Sub CtrFiltroRegistro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            ' The nested tests look at ActiveControl, not sender, so the folio search can call
            ' this handler to move on from whichever control holds focus.
            Select Case ActiveControl Is ctrTipo
                Case True
                    ProcessTabKey(True)

                Case Else
                    Select Case ActiveControl Is ctrDelFecha
                        Case True
                            ProcessTabKey(True)

                        Case Else
                            Select Case ActiveControl Is ctrAlFecha
                                Case True
                                    ProcessTabKey(True)

                                Case Else
                                    Select Case ActiveControl Is ctrDelFolio
                                        Case True
                                            ProcessTabKey(True)

                                        Case Else
                                            'Desde el último cuadro regresa el foco al tipo de documento
                                            If ActiveControl Is ctrAlFolio Then ctrTipo.Focus()
                                    End Select
                            End Select
                    End Select
            End Select

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' F6 opens the folio search only while a folio box has focus; the key is suppressed so the box
    ''' itself never receives it.
    ''' </summary>
    Private Sub CtrFiltroRegistro_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                Select Case ActiveControl Is ctrDelFolio
                    Case True
                        ctrDelFolio.PerformButtonCustomClick()

                    Case Else
                        If ActiveControl Is ctrAlFolio Then ctrAlFolio.PerformButtonCustomClick()

                End Select
        End Select
    End Sub

    Private Sub CtrFiltroRegistro_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    Private Sub CtrFiltroRegistro_DatabaseActionChanged() Handles Me.DatabaseActionChanged
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    Private Sub CtrFiltroRegistro_ToolBarItemActionChange(Acción As String) Handles Me.ToolBarItemActionChange
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Sets all toolbar states in one call. ctrAceptar follows Save and ctrCancelar follows Close,
    ''' and a hidden toolbar item stays disabled whatever is passed; for example, NewState True with
    ''' ctrToolItemNew hidden gives Enabled False.
    ''' </summary>
    Private Sub FormActivación(Optional SaveState As Boolean = True, Optional CloseState As Boolean = True, Optional NewState As Boolean = True, Optional EditState As Boolean = True, Optional DeleteState As Boolean = True, Optional SearchState As Boolean = True, Optional PrintState As Boolean = True)
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Establece de manera predeterminada si los controles están activos o inactivos
        ctrToolItemSave.Enabled = SaveState : ctrAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = CloseState : ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, NewState)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, EditState)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, DeleteState)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, SearchState)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, PrintState)
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

#End Region

#Region "Métodos Generales"

    ''' <summary>
    ''' Handles the custom button of both folio boxes, so sender is ctrDelFolio or ctrAlFolio and is
    ''' used late-bound. It runs the record search filtered by the selected type, writes the chosen
    ''' folio back, widens the date range to reach the document and then moves focus on.
    ''' </summary>
    Private Sub ctrToolItemSearch_Click(sender As Object, e As EventArgs) Handles ctrAlFolio.ButtonCustomClick, ctrDelFolio.ButtonCustomClick
        '-------------------------------------------------------------------------------------------------------------------------------------------
        If Not sender.ButtonCustom.Enabled Then Exit Sub
        'Instancia a la clase del documento
        Dim LocalDocumento As New Database.Módulos.Inventarios.Documentos.Registro()

        ' CInt(ctrTipo.SelectedItem.Clave) needs a selected type. The result is cast to
        ' Documentos.Registro, and Nothing or a Folio of "-" is treated below as no selection.
        LocalDocumento = CType(BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.INVDOC, ModificadoresSqlEnum.Like, "DOC.Folio" _
                                  , CInt(ctrTipo.SelectedItem.Clave), "-", False), Database.Módulos.Inventarios.Documentos.Registro)
        If LocalDocumento IsNot Nothing Then
            ' A Folio of "-" counts as no choice, so nothing on the form changes.
            If LocalDocumento.Folio <> "-" Then
                '-------------------------------------------------------------------------------------------------------------------------------------------
                'Asigna los valores que serán devueltos en el filtros
                sender.Text = LocalDocumento.Folio
                ' Tag is set after Text because the TextChanged handler clears the folio Tag when
                ' the box has focus; swapping these lines could drop the selected record.
                sender.Tag = LocalDocumento
                'Modifica el valor de la fecha al menor encontrado o máximo en caso de que el usuario seleccione la del documento en el cuadro inferior
                If sender Is ctrDelFolio Then
                    ' Dates only widen. A document dated before the start pulls the start back to
                    ' its date, and for the end box a later document pushes the end forward.
                    If LocalDocumento.Fecha < ctrDelFecha.Value Then ctrDelFecha.Value = LocalDocumento.Fecha
                Else
                    If LocalDocumento.Fecha > ctrAlFecha.Value Then ctrAlFecha.Value = LocalDocumento.Fecha
                End If
                'Si solo se escogió el folio inicial, también se asigna como folio final
                If sender Is ctrDelFolio Then
                    ' A start folio chosen while the end is still "-" also becomes the end folio,
                    ' giving a one-document range; for example, picking 000045 yields 000045 to
                    ' 000045, and the end date is widened the same way.
                    If ctrAlFolio.Text = "-" Then
                        ctrAlFolio.Text = LocalDocumento.Folio
                        ctrAlFolio.Tag = LocalDocumento
                        ctrAlFolio.Text = LocalDocumento.Folio
                        If LocalDocumento.Fecha > ctrAlFecha.Value Then ctrAlFecha.Value = LocalDocumento.Fecha
                    End If
                End If
                '-------------------------------------------------------------------------------------------------------------------------------------------
                'Ejecuta el caso especial
                CtrFiltroRegistro_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ctrEstatus.Tag and its caption from the checked menu items in order. One checked
    ''' item gives Tag equal to its value and caption equal to its label. Both checked give Tag
    ''' "first, second" and caption "first + second". None checked leaves Tag at "-" and a caption
    ''' naming all statuses.
    ''' </summary>
    Private Sub ButtonItem_CheckedChanged(sender As Object, e As EventArgs)
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Se declaran las constantes y variables ha utilizar
        Dim EstatusSel As String = "-"
        Dim EstatusSelTxt As String = "-"

        For Each oButtonItem As DevComponents.DotNetBar.ButtonItem In ctrEstatus.SubItems
            If oButtonItem.Checked Then
                ' EstatusSelTxt still being "-" marks the first checked item.
                If EstatusSelTxt = "-" Then
                    EstatusSel = oButtonItem.Tag.ToString.Split("|"c)(0)
                    EstatusSelTxt = oButtonItem.Tag.ToString.Split("|"c)(1)
                Else
                    EstatusSelTxt = EstatusSel
                    EstatusSel &= ", " & oButtonItem.Tag.ToString.Split("|"c)(0)
                    EstatusSelTxt &= " + " & oButtonItem.Tag.ToString.Split("|"c)(0)
                End If
            End If
        Next
        'Asigna el valor del estatus seleccionado a la propiedad de dependencias
        ctrEstatus.Tag = EstatusSel
        'Asigna el valor de estatus como un total si se escogen todos
        If EstatusSelTxt = "-" Then EstatusSelTxt = "Únicamente: TODOS los Estatus"
        ctrEstatus.Text = "Mostrar " & EstatusSelTxt & "[Ctrl + S]"
        ' Reuses the change handler to refresh ctrAceptar's enabled state; that handler returns at
        ' once unless ctrEstatus has focus.
        ctrShadowPanel_MouseDown(ctrEstatus, EventArgs.Empty)
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Shows a "length de MaxLength" counter in the status bar for text boxes, for example "3 de 6"
    ''' for three characters in a six-character box. Other controls in the list leave the bar as it
    ''' is, and RecalcLayout reflows the bar after the counter appears.
    ''' </summary>
    Private Sub CtrShadowPanel_GotFocus(sender As Object, e As EventArgs) Handles ctrTipo.GotFocus,
                                                                                  ctrAlFolio.GotFocus,
                                                                                  ctrDelFolio.GotFocus,
                                                                                  ctrAlFecha.GotFocus,
                                                                                  ctrDelFecha.GotFocus,
                                                                                  ctrEstatus.GotFocus
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Muestra la longitud del cuadro de texto
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True : ctrStatusBar.RecalcLayout()
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Hides the counter, then zero-pads the folio to MaxLength. With MaxLength 6, "45" becomes
    ''' Right("000000" &amp; "45", 6) = "000045" and an empty box becomes "000000", while "-" is
    ''' left as the no-folio mark. Padding keeps the string comparisons Folio &gt;= and Folio &lt;=
    ''' in numeric order for folios of one length.
    ''' </summary>
    Private Sub CtrShadowPanel_LostFocus(sender As Object, e As EventArgs) Handles ctrTipo.LostFocus,
                                                                                   ctrAlFolio.LostFocus,
                                                                                   ctrDelFolio.LostFocus,
                                                                                   ctrAlFecha.LostFocus,
                                                                                   ctrDelFecha.LostFocus,
                                                                                   ctrEstatus.LostFocus
        '-------------------------------------------------------------------------------------------------------------------------------------------
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False : ctrStatusBar.RecalcLayout()
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Si el cuadro de texto tiene la propiedad de autocompletar el código entonces rellena con ceros donde falten hasta completar la longitud máxima del cuadro de texto
        If sender Is ctrDelFolio Then
            If ctrDelFolio.Text.Trim <> "-" Then
                ctrDelFolio.Text = Strings.Right(New String("0"c, ctrDelFolio.MaxLength) & ctrDelFolio.Text.Trim, ctrDelFolio.MaxLength)
                ' A padded start folio is copied into an empty end folio, matching what the search
                ' path does.
                If ctrAlFolio.Text = "-" Then ctrAlFolio.Text = ctrDelFolio.Text
            End If
        Else
            If sender Is ctrAlFolio Then
                ' The end folio is padded the same way but never copied back to the start.
                If ctrAlFolio.Text.Trim <> "-" Then ctrAlFolio.Text = Strings.Right(New String("0"c, ctrAlFolio.MaxLength) & ctrAlFolio.Text.Trim, ctrAlFolio.MaxLength)
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Common change handler for type, folios and dates. It returns unless the sender has focus, so
    ''' only user edits mark the form Modificado, clear a folio's stored record, move
    ''' ctrAlFecha.MinDate or recompute ctrAceptar.Enabled.
    ''' </summary>
    Private Sub ctrShadowPanel_MouseDown(sender As Object, e As EventArgs) Handles ctrTipo.SelectedIndexChanged,
                                                                                   ctrAlFolio.TextChanged,
                                                                                   ctrDelFolio.TextChanged,
                                                                                   ctrAlFecha.ValueChanged,
                                                                                   ctrDelFecha.ValueChanged
        '-------------------------------------------------------------------------------------------------------------------------------------------
        If Not sender.Focused Then Exit Sub
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Se establece que el valor ha cambiado
        Modificado = True
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Agrega el cambio
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
        ' Any user edit resets the status bar notice to ready.
        ChangeNotificación(NotificaciónDeListo)
        '-------------------------------------------------------------------------------------------------------------------------------------------
        Select Case True
            ' A type change needs no extra step beyond marking the form modified and refreshing
            ' ctrAceptar.
            Case sender Is ctrTipo
            ' Typed text no longer matches the record the search stored, so that record is
            ' discarded.
            Case sender Is ctrDelFolio
                'Se le indica al signo de referencia que debe limpiar el TAG donde se guarda el RegistroSeleccionado
                ctrDelFolio.Tag = Nothing
            Case sender Is ctrAlFolio
                'Se le indica al signo de referencia que debe limpiar el TAG donde se guarda el RegistroSeleccionado
                ctrAlFolio.Tag = Nothing
            Case sender Is ctrDelFecha
                'Establece la fecha mínima donde se puede introducir la nueva fecha
                ctrAlFecha.MinDate = ctrDelFecha.Value
        End Select
        'Habilita o inhabilita el botón de aceptar
        ctrAceptar.Enabled = ctrEstatus.Tag IsNot Nothing AndAlso ctrEstatus.Tag <> "-"
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Handles the accept, cancel and four range buttons. The first Select closes the dialog with
    ''' Yes or Cancel, and the second resets the date range; each button matches only one case.
    ''' </summary>
    Private Sub ctrEstatus_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click,
                                                                           ctrCancelar.Click,
                                                                           ctrDía.Click,
                                                                           ctrSemana.Click,
                                                                           ctrMes.Click,
                                                                           ctrAño.Click
        '-------------------------------------------------------------------------------------------------------------------------------------------
        If Not sender.Enabled Then Exit Sub
        'Evalúa el tipo de sender generado
        Select Case True
            ' Builds the report filter. Pieces are joined with AND, "-" is the empty marker for
            ' strSelect and strWhere, and the date clause is the first piece.
            Case sender Is ctrAceptar
                '-------------------------------------------------------------------------------------------------------------------------------------------
                'Se establece que el formulario se encuentra bloqueado
                BloquearControles(True)
                '-------------------------------------------------------------------------------------------------------------------------------------------
                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)
                '-------------------------------------------------------------------------------------------------------------------------------------------
                'Reflesca el formulario
                Refresh()
                '-------------------------------------------------------------------------------------------------------------------------------------------
                'Establece el reloj de espera
                Cursor = Cursors.WaitCursor
                '-------------------------------------------------------------------------------------------------------------------------------------------
                'Genera la consulta SQL que se utilizará para generar el reporte
                Dim strSelect As String = "-"

                'Agrega el rango de fechas a las consultas
                objRetorno.FechaInicial = ctrDelFecha.Value.ToString(ISO8601Date)
                ' The same ISO8601Date format is used for objRetorno and for the BETWEEN text, so
                ' the caller's dates match the query.
                objRetorno.FechaFinal = ctrAlFecha.Value.ToString(ISO8601Date)

                If strSelect = "-" Then
                    strSelect = "DOCRag.FechaDeElaboración BETWEEN '" & Format(ctrDelFecha.Value, ISO8601Date) & "' AND '" & Format(ctrAlFecha.Value, ISO8601Date) & "'"
                Else
                    strSelect &= " AND DOCRag.FechaDeElaboración BETWEEN '" & Format(ctrDelFecha.Value, ISO8601Date) & "' AND '" & Format(ctrAlFecha.Value, ISO8601Date) & "'"
                End If

                'Genera el query del Where de los folios
                If ctrDelFolio.Text.Trim <> "-" Then
                    If strSelect = "-" Then
                        ' Folio bounds pass through MySqlHelper.EscapeString before being placed
                        ' between quotes; a box holding "-" adds no bound.
                        strSelect = "DOCRag.Folio >= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrDelFolio.Text) & "'"
                    Else
                        strSelect &= " AND DOCRag.Folio >= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrDelFolio.Text) & "'"
                    End If
                End If

                If ctrAlFolio.Text.Trim <> "-" Then
                    If strSelect = "-" Then
                        strSelect = "DOCRag.Folio <= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrAlFolio.Text) & "'"
                    Else
                        strSelect &= " AND DOCRag.Folio <= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrAlFolio.Text) & "'"
                    End If
                End If
                ' Statuses form one parenthesised OR group; for example, Tag "X, Y" gives
                ' (DOCRag.Estatus = 'X' OR DOCRag.Estatus = 'Y'). Each entry is trimmed because
                ' the Tag joins values with ", ".
                Dim strWhere As String = "-"
                'Genera el query del Where de los estatus
                For Each strValor As String In ctrEstatus.Tag.ToString.Split(","c)
                    strValor = strValor.Trim
                    If strWhere = "-" Then
                        strWhere = "(DOCRag.Estatus = '" & strValor & "'"
                    Else
                        strWhere &= " OR DOCRag.Estatus = '" & strValor & "'"
                    End If
                Next
                'Si se agregaron estatus se cierra el grupo y se agrega a la consulta
                If Not strWhere = "-" Then
                    strWhere &= ")"
                    If strSelect = "-" Then
                        strSelect = strWhere
                    Else
                        strSelect &= " AND " & strWhere
                    End If
                End If


                'ESTABLECE LOS PARÁMETROS
                objRetorno.Parámetros.Where = "WHERE (Documentos.Sucursal = " & EstructuraGlobal.SucursalDeTrabajo.Código & " AND Documentos.TipoDeDocumento = " & ctrTipo.SelectedItem.Clave & ")"
                ' Branch and document type always apply, and the user criteria are ANDed inside
                ' their own parentheses, e.g. WHERE (Documentos.Sucursal = branch AND
                ' Documentos.TipoDeDocumento = type) AND (DOCRag.FechaDeElaboración BETWEEN ...
                ' AND DOCRag.Folio >= '000045' AND DOCRag.Folio <= '000050' AND (DOCRag.Estatus =
                ' ...)).
                If strSelect <> "-" Then objRetorno.Parámetros.Where = objRetorno.Parámetros.Where & " AND (" & strSelect & ")"
                objRetorno.Parámetros.GroupBy = "--"
                objRetorno.Parámetros.OrderBy = "--"

                'GENERA EL CÓDIGO PRINCIPAL PARA LA CONSULTA SQL
                If ctrTipo.SelectedItem.Clave = 6 Then
                    ' Type key 6 selects GetSentenciaSelectForReportsRecepciónTraspaso; every
                    ' other key gets GetSentenciaSelectForReports.
                    objRetorno.ConsultaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReportsRecepciónTraspaso()
                Else
                    objRetorno.ConsultaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReports()
                End If


                'Asigna el valor de número de series
                objRetorno.IncluirNúmerosDeSerie = ctrIncluirSeries.Value

                'Establece que el formulario no ha cambiado más
                Modificado = False
                ' Modificado is cleared and controls unlocked before DialogResult is set, so the
                ' form is unlocked when it closes.
                DesbloquearControles(True)
                '-------------------------------------------------------------------------------------------------------------------------------------------
                'Oculta las barras de progreso
                ChangeProgresoControl(False, True)
                ChangeNotificación(NotificaciónDeListo)
                '-------------------------------------------------------------------------------------------------------------------------------------------
                'Establece la aceptación de transacción
                Cursor = Cursors.Default
                ' For a form shown with ShowDialog, setting DialogResult closes it; Yes tells the
                ' opener that objRetorno is filled, while Cancelar sets Cancel and leaves
                ' objRetorno untouched.
                DialogResult = DialogResult.Yes
                '-------------------------------------------------------------------------------------------------------------------------------------------

            Case sender Is ctrCancelar
                'Cierra la ventana de diálogo
                DialogResult = DialogResult.Cancel
        End Select
        '-------------------------------------------------------------------------------------------------------------------------------------------
        'Establece el rango de fechas según el botón seleccionado
        Select Case True
            ' Each range button sets both ends, and the end is the current moment, time of day
            ' included.
            Case sender Is ctrAño
                'Aquí modifica el valor de este año
                ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                ctrAlFecha.Value = Now()

            Case sender Is ctrMes
                'Aquí modifica el valor de este mes
                ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                ctrAlFecha.Value = Now()

            ' Steps back one day at a time until Monday, so on a Monday the start is today and on
            ' a Sunday it is six days earlier; the time of day from Now is kept.
            Case sender Is ctrSemana
                'Aquí modifica el valor de esta semana
                Dim FechaInicial As Date = Now()
                Do While Not FechaInicial.DayOfWeek = DayOfWeek.Monday
                    FechaInicial = FechaInicial.AddDays(-1)
                Loop
                ctrDelFecha.Value = FechaInicial
                ctrAlFecha.Value = Now()

            ' Start and end get the same moment, time included, rather than the start of the day.
            Case sender Is ctrDía
                'Aquí modifica el valor de hoy
                ctrDelFecha.Value = Now()
                ctrAlFecha.Value = Now()
        End Select
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches only tmpTiposMovdimientos, no control. Exceptions
    ''' inside the Try are caught and returned within Argumentos, so RunWorkerCompleted reads the
    ''' outcome from e.Result.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        '-------------------------------------------------------------------------------------------------------------------------------------------
        Dim oArgumentos As Argumentos = CType(e.Argument, Argumentos)
        Try
            Select Case oArgumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    tmpTiposMovdimientos.FillRecords(New Global.ZenriTor.Core.Database.Parámetros With {.Where = "WHERE Movimientos.TipoDeMovimientoDeAlmacén IN (1, 3, 4, 6) AND Estatus = " & Database.Módulos.EstatusEnum.Activo, .OrderBy = "Movimientos.Clave"})
            End Select
            '-------------------------------------------------------------------------------------------------------------------------------------------
            oArgumentos.OperaciónCorrecta = True
            ' The same Argumentos object goes back with OperaciónCorrecta set, the first thing
            ' RunWorkerCompleted checks.
            e.Result = CObj(oArgumentos)
            '-------------------------------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            ' The exception is kept for RunWorkerCompleted, which passes MySqlException and any
            ' other exception to separate ShowErrorMessage calls.
            oArgumentos.Excepción = ex
            oArgumentos.HasExcepción = True
            oArgumentos.OperaciónCorrecta = False
            e.Result = CObj(oArgumentos)
        End Try
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Back on the UI thread. A successful load binds the type list, preselects a type and returns
    ''' early, while an error is reported and the form unlocked. Every path except a successful load
    ''' reaches the Close at the end.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim oArgumentos As Argumentos = CType(e.Result, Argumentos)
        If oArgumentos.OperaciónCorrecta Then
            '-------------------------------------------------------------------------------------------------------------------------------------------
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            '-------------------------------------------------------------------------------------------------------------------------------------------
            Select Case oArgumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    With ctrTipo
                        .DisplayMember = "Nombre"
                        .ValueMember = "Clave"
                        ' DisplayMember and ValueMember are set before DataSource, so the binding
                        ' uses them from the start. An empty collection gives Math.Min(2, -1) =
                        ' -1, which leaves nothing selected.
                        .DataSource = tmpTiposMovdimientos
                        ' Preselects the third type, or the last one when fewer rows are loaded.
                        .SelectedIndex = Math.Min(2, .Items.Count - 1)
                        .Focus()
                    End With
                    '-------------------------------------------------------------------------------------------------------------------------------------------
                    ChangeNotificación(NotificaciónDeListo)
                    Cursor = Cursors.Default
                    ' This exit keeps a successful load from reaching the Close below.
                    Exit Sub
            End Select
        ElseIf oArgumentos.HasExcepción Then
            ' MySQL errors and any other error unlock the form and are shown to the user
            ' before it closes.
            If TypeOf oArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación(NotificaciónDeListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True) : Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(CType(oArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Error", True, Nothing, 0)
            Else
                ChangeNotificación(NotificaciónDeListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True) : Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(oArgumentos.Excepción, Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Error", True, Nothing, 0)
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------------
        Select Case oArgumentos.Operación
            ' Reached only when the load did not succeed: DatabaseAcción is reset and the form
            ' closes with ctrTipo still unbound.
            Case OperacionesEnum.CargandoInformación
                DatabaseAcción = DatabaseAcciónEnum.Ninguno
                Close()
        End Select
        '-------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

#End Region

End Class
End Namespace
