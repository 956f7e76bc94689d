' Shows a date-range dialog that turns a chosen start and end date into report query parameters
' for one of several modules. The caller sets Módulo and Tipo, shows the form, and after a Yes
' result reads objRetorno. Load sets permission flags and a default range; the Día, Semana, Mes
' and Año buttons replace the range with preset spans, and changing the start date raises the end
' picker's minimum. Pressing Aceptar picks a database object and filter strings by the Módulo and
' Tipo pair, copies them with both dates into objRetorno and sets DialogResult to Yes.
Imports ZenriTor.Core.Forms

Namespace Filtros.Comunes
Public Class RangoFechas

    ''' <summary>
    ''' Module key compared against the Módulos.Constantes module values when Aceptar is pressed;
    ''' the caller assigns it before showing the form.
    ''' </summary>
    Public Módulo As String = My.Resources.str_False
    ''' <summary>
    ''' Report variant within Módulo; the default 0 matches none of the Tipo cases in the Aceptar
    ''' path.
    ''' </summary>
    Public Tipo As Integer = 0
    ''' <summary>
    ''' Result read by the caller: both dates, the Where and OrderBy parameters and the report
    ''' query, all filled only in the Aceptar path.
    ''' </summary>
    Public objRetorno As New Módulos.Aplicaciones.FiltrosReturn

    Public Sub New()
        InitializeComponent()
        InicializaControles()
    End Sub

    Private Sub RangoFechas_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        ' Permission flags come from the working user's action parameters for ClaveAutorizada;
        ' each Can flag is True when its constant is absent from that list.
        AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

        ' The work area and button bar are registered before the user can press Aceptar, which
        ' locks and unlocks controls around building the query.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' The default range runs from January 1 of the current year to the current moment, the
        ' same span the Año button sets.
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ctrAlFecha.Value = Now

        ' Showing and refreshing inside Load paints the form with its defaults before Shown runs
        ' and restores the normal cursor.
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub RangoFechas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ChangeNotificación(My.Resources.str_Listo)
        Me.Cursor = Cursors.Default
        ' Focus starts on the start date so the Enter navigation below begins there.
        ctrDelFecha.Focus()
    End Sub

    Private Sub RangoFechas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is swallowed and used for navigation: from the start date it moves to the next
        ' control in tab order, from the end date it jumps back to the start date, and on any
        ' other control it does nothing.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case ActiveControl Is ctrDelFecha
                Case True
                    ProcessTabKey(True)
                Case False
                    Select Case ActiveControl Is ctrAlFecha
                        Case True
                            ctrDelFecha.Focus()
                    End Select
            End Select
        End If
    End Sub

    Private Sub RangoFechas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub CatalogForm1_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub CatalogoFechasForm_ToolBarItemActionChange(ByVal Legend As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Aceptar follows the Save flag and Cancelar follows Close, while a hidden toolbar item stays
    ''' disabled whatever flag is passed.
    ''' </summary>
    Private Sub ArmaBarra(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        ctrAceptar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = Cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, Nuevo)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, Editar)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, Eliminar)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, Buscar)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, Imprimir)
    End Sub

    Private Sub MuestraCaracteresDisponibles(sender As Object, e As EventArgs) Handles ctrAlFecha.GotFocus, ctrDelFecha.GotFocus
        ' The length:max-length counter is shown only for TextBoxX or PasswordTextBoxX senders,
        ' and RecalcLayout runs only when the counter's visibility actually changes.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & ":" & FormatNumber(sender.MaxLength, 0)
            If ctrStatusBarCaracteresDisponibles.Visible = False Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub OcultaCaracteresDisponibles(sender As Object, e As EventArgs) Handles ctrAlFecha.LostFocus, ctrDelFecha.LostFocus
        ' Relayout happens only when the counter was visible, so repeated focus loss does no extra
        ' work.
        If ctrStatusBarCaracteresDisponibles.Visible = True Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ChangeModificado(sender As Object, e As EventArgs) Handles ctrDelFecha.TextChanged, ctrAlFecha.TextChanged
        ' Read-only senders are ignored; any other change marks the form as modified and resets
        ' the notification.
        If CBool(sender.GetReadOnly) = False Then
            Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & ":" & FormatNumber(sender.MaxLength, 0)
            End If

            ChangeNotificación(My.Resources.str_Listo)

            ' Raising ctrAlFecha.MinDate to the new start date keeps the end date from being
            ' picked earlier than the start.
            Select Case sender Is ctrDelFecha
                Case True
                    ctrAlFecha.MinDate = ctrDelFecha.Value
            End Select
        End If
    End Sub

    Private Sub ctrBotones_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click, ctrDía.Click, ctrSemana.Click, ctrMes.Click, ctrAño.Click
        ' One handler serves all six buttons: Aceptar builds the result, and every other button
        ' falls into the Case False branch, where each is tested on its own.
        If CBool(sender.GetReadOnly) = False Then
            Select Case sender Is ctrAceptar
                Case True
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
                    Me.Refresh()
                    Me.Cursor = Cursors.WaitCursor

                    Dim ctrDatabaseObject As Object = Nothing
                    ' str_False acts as an unset marker for both strings; they are copied into
                    ' objRetorno only when a case replaced them, so an unmatched pair leaves any
                    ' earlier Where and OrderBy in place.
                    Dim strWhere As String = My.Resources.str_False
                    Dim strOrderBy As String = My.Resources.str_False

                    ' Only the Módulo and Tipo pairs below assign ctrDatabaseObject, and
                    ' ConsultaSql is its GetSentenciaSelectForReports, so callers must set a
                    ' listed pair before Aceptar is pressed.
                    Select Case Módulo
                        Case Módulos.Constantes.MóduloBancos
                            Select Case Tipo
                                Case 3
                                    ctrDatabaseObject = New Database.Módulos.Bancos.Cuentas.Registro
                                    ' Bank accounts are filtered only by the working branch code,
                                    ' so the chosen dates do not narrow this query.
                                    strWhere = My.Resources.str_empresa & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & ";"

                                Case 5
                                    ctrDatabaseObject = New Database.Módulos.Bancos.Documentos.Registro
                                    ' Each date filter joins a resource prefix, both dates in
                                    ' str_FormatoFechaInterno and closing resource pieces, then
                                    ' adds the working branch code; ordering comes from
                                    ' str_empresa_12.
                                    strWhere = My.Resources.str_fecha_documento & Format(ctrDelFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_y_less & Format(ctrAlFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_less
                                    strWhere = strWhere & My.Resources.str_y_empresa & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & ";"
                                    strOrderBy = My.Resources.str_empresa_12
                            End Select

                        Case Módulos.Constantes.MóduloInventarios
                            Select Case Tipo
                                Case 5
                                    ctrDatabaseObject = New Database.Módulos.Inventarios.Documentos.Registro
                                    strWhere = My.Resources.str_fecha_documento & Format(ctrDelFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_y_less & Format(ctrAlFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_less
                                    strWhere = strWhere & My.Resources.str_y_empresa & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & ";"
                                    strOrderBy = My.Resources.str_empresa_12
                            End Select
                        Case Módulos.Constantes.MóduloCompras
                            Select Case Tipo
                                Case 4
                                    ctrDatabaseObject = New Database.Módulos.Compras.Documentos.Registro
                                    strWhere = My.Resources.Compras_Documentos_Fecha & Format(ctrDelFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_y_less & Format(ctrAlFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_less
                                    strWhere = strWhere & My.Resources.str_y_empresa & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & ";"
                                    strOrderBy = My.Resources.str_empresa_12
                            End Select
                        Case Módulos.Constantes.MóduloVentas
                            Select Case Tipo
                                Case 6
                                    ctrDatabaseObject = New Database.Módulos.Ventas.Documentos.Registro
                                    strWhere = My.Resources.Ventas_Documentos_Fecha & Format(ctrDelFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_y_less & Format(ctrAlFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_less
                                    strWhere = strWhere & My.Resources.str_y_empresa & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & ";"
                                    strOrderBy = My.Resources.str_empresa_12
                            End Select
                        Case Módulos.Constantes.MóduloPuntoDeVenta
                            Select Case Tipo
                                Case 1
                                    ctrDatabaseObject = New Database.Módulos.PuntoDeVenta.Efectivo.Registro
                                    strWhere = My.Resources.PuntoDeVenta_Efectivo_Fecha & Format(ctrDelFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_y_less & Format(ctrAlFecha.Value, My.Resources.str_FormatoFechaInterno) & My.Resources.str_less
                                    strWhere = strWhere & My.Resources.str_y_empresa & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                                    strOrderBy = My.Resources.str_empresa_12
                            End Select
                    End Select

                    ' The returned dates use str_FormatoUS, a different resource format from the
                    ' one inside the Where text, so consumers should read each value from its own
                    ' field.
                    objRetorno.FechaInicial = ctrDelFecha.Value.ToString(My.Resources.str_FormatoUS)
                    objRetorno.FechaFinal = ctrAlFecha.Value.ToString(My.Resources.str_FormatoUS)

                    If strWhere <> My.Resources.str_False Then objRetorno.Parámetros.Where = strWhere
                    If strOrderBy <> My.Resources.str_False Then objRetorno.Parámetros.OrderBy = strOrderBy
                    objRetorno.ConsultaSql = ctrDatabaseObject.GetSentenciaSelectForReports()

                    ' Clearing Modificado and unlocking before setting DialogResult leaves the
                    ' form idle; setting DialogResult on a modally shown form closes it.
                    Modificado = False
                    DesbloquearControles(True)
                    ChangeProgresoControl(False, True)
                    ChangeNotificación(My.Resources.str_Listo)
                    Me.Cursor = Cursors.Default
                    Me.DialogResult = Windows.Forms.DialogResult.Yes

                Case False
                    Select Case sender Is ctrCancelar
                        Case True
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    End Select
                    Select Case sender Is ctrDía
                        Case True
                            ' Día gives both ends the current time of day, so the start is now
                            ' rather than midnight.
                            ctrDelFecha.Value = Now
                            ctrAlFecha.Value = Now
                    End Select
                    Select Case sender Is ctrSemana
                        Case True
                            ' Walks back one day at a time until Monday; from a Thursday it steps
                            ' three times, and on a Monday the loop doesn't run. The time of day
                            ' from Now is kept.
                            Dim Fecha As Date = DateAndTime.Now
                            Do Until Fecha.DayOfWeek = DayOfWeek.Monday
                                Fecha = Fecha.AddDays(-1)
                            Loop
                            ctrDelFecha.Value = Fecha
                            ctrAlFecha.Value = Now
                    End Select
                    Select Case sender Is ctrMes
                        Case True
                            ' Mes starts the range at day 1 of the current month and ends it at
                            ' the current moment.
                            ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                            ctrAlFecha.Value = Now
                    End Select
                    Select Case sender Is ctrAño
                        Case True
                            ' Año starts the range at January 1 of the current year and ends it at
                            ' the current moment, matching the Load default.
                            ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                            ctrAlFecha.Value = Now
                    End Select

            End Select
        End If
    End Sub

End Class
End Namespace
