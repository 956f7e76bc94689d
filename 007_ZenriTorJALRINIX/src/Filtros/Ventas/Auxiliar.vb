' A modal sales filter dialog where the user picks one client code, an issue-date range and a
' status, and the choices are packed into objRetorno for the caller. The client code is typed or
' comes from the search window. That window opens from the field's custom button, from F6, or from
' Enter on an empty field. A successful search fills the code, keeps the record in the field's
' Tag, shows its fiscal name and moves focus on. Changes made while a field has focus mark the
' form as modified and enable Aceptar only when a code is present. Aceptar builds the WHERE text,
' report query and display strings, then closes with DialogResult.Yes; Cancelar closes with
' Cancel, and the Día, Semana, Mes and Año buttons preset the date range.
#Region "Importaciones"
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.FElectronica
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports DevComponents.Editors.DateTimeAdv
Imports Aplicaciones = ZenriTor.JALRINIX.Módulos.Aplicaciones
#End Region
Namespace Filtros.Ventas
Public Class Auxiliar

#Region "Variables y/o constantes"

    ''' <summary>
    ''' Especifica el filtro de retorno
    ''' </summary>
    Public objRetorno As New FiltrosReturn

#End Region

#Region "Construtores"

    Public Sub New()
        InitializeComponent()
        InicializaControles()
        ' The search icon is shrunk to 12 by 12 pixels so it fits the small custom button of the
        ' registro field.
        ctrDelRegistro.ButtonCustom.Image = Imágenes.Resize(My.Resources.Recursos.BuscarRegistro, 12, 12)
    End Sub

#End Region

#Region "Eventos"
#Region "Ventana principal"

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The wait cursor set here is restored only in Me_Shown, so it covers the whole load
        ' sequence.
        Me.Cursor = Cursors.WaitCursor

        'Asignamos las acciones especiales
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Each flag is True when the action parameter list for ClaveAutorizada does not contain
        ' the matching constant; the list is fetched again for each of the three checks.
        CanAddNew = (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar) = False)
        CanEdit = (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar) = False)
        CanDelete = (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar) = False)

        'agregamos nuestras superclase controles a bloquear
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' Both containers are registered so that BloquearControles and DesbloquearControles in the
        ' Aceptar branch lock and release them while the filter is built.
        ControlesABloquear.Add(ctrButtonsBar)

        'Inicializamos los controles
        ctrNombreDelRegistro.Text = ""
        ' The default range matches the Año button: from January 1 of the current year to the
        ' present moment.
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ctrAlFecha.Value = Now

        ' Only one status item is created: it is checked from the start, and its Tag holds the
        ' active status value followed by BarraVertical.
        Dim itmFilterStatus As New ButtonItem
        itmFilterStatus.AutoCheckOnClick = True
        itmFilterStatus.AutoCollapseOnClick = False
        itmFilterStatus.Text = AbreParéntesis & Constantes.EstatusActivo & CierraParéntesis
        itmFilterStatus.Tag = Constantes.EstatusActivo & BarraVertical
        itmFilterStatus.Checked = True
        AddHandler itmFilterStatus.CheckedChanged, AddressOf ctrEstatus_CheckedChanged
        ctrEstatus.SubItems.Add(itmFilterStatus)

        ctrEstatus.Refresh()

        ' Checked was set before the handler was attached, so the handler is called by hand to
        ' fill ctrEstatus.Tag and its caption; Aceptar later splits that Tag to build the status
        ' condition.
        ctrEstatus_CheckedChanged(itmFilterStatus, EventArgs.Empty)

        ' With the dropdown disabled, the status filter stays fixed to the single active item for
        ' this dialog.
        ctrEstatus.Enabled = False

        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'Cambiamos la notificación
        ChangeNotificación()

        Me.Cursor = Cursors.Default

        ' Aceptar stays off until ctrCualquierCosa_TextChanged sees a non-empty registro code.
        ctrAceptar.Enabled = False
        'Establecemos el foco al primer control
        ctrDelRegistro.Focus()
    End Sub

    ''' <summary>
    ''' Enter works as navigation. On an empty registro field it opens the search instead of moving
    ''' on; otherwise it tabs forward. From the start date it tabs forward, and from the end date it
    ''' wraps back to the registro field. Handled keeps the key from reaching the focused control.
    ''' </summary>
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        'Si presionó la tecla enter ENTONCES
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrDelRegistro
                    If ctrDelRegistro.Text = "" Then
                        ctrDelRegistro.PerformButtonCustomClick()
                        Exit Select
                    End If
                    ProcessTabKey(True)
                Case ActiveControl Is ctrDelFecha
                    ProcessTabKey(True)
                Case ActiveControl Is ctrAlFecha
                    ctrDelRegistro.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 opens the client search only while the registro field is active, and the key is
    ''' suppressed so the control does not also process it.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                Select Case True
                    Case ActiveControl Is ctrDelRegistro
                        ctrDelRegistro.PerformButtonCustomClick()
                End Select
        End Select
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    'Duplica las comillas simples para usar el texto dentro de un literal SQL
    Private Shared Function EscaparLiteral(ByVal strValor As String) As String
        ' Nothing becomes an empty string; otherwise each single quote is doubled, so it's becomes
        ' it''s inside the SQL literal.
        If strValor Is Nothing Then
            Return ""
        End If
        Return strValor.Replace("'", "''")
    End Function

#End Region

    Private Sub Me_DatabaseActionChanged() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub Me_ToolBarItemActionChange(ByVal strAcción As String) Handles Me.ToolBarItemActionChange
    End Sub

    'Controla los estatus de lainterfaz
    Private Sub _ChangeToolBar(Optional ByVal blnGuardar As Boolean = True, Optional ByVal blnCerrar As Boolean = True, Optional ByVal blnNuevo As Boolean = True, Optional ByVal blnEditar As Boolean = True, Optional ByVal blnEliminar As Boolean = True, Optional ByVal blnBuscar As Boolean = True, Optional blnImprimir As Boolean = True)
        ctrToolItemSave.Enabled = blnGuardar
        ' Aceptar and Cancelar follow the enabled state of Save and Close.
        ctrAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = blnCerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ' A hidden toolbar item is always disabled, whatever flag is passed.
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, blnNuevo)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, blnEditar)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, blnEliminar)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, blnBuscar)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, blnImprimir)
    End Sub

    'Evento que muestra las opciones de click en el botón DropDown de los objetos de tipo TextBoxX
    Private Sub ctrDelRegistro_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrDelRegistro.ButtonCustomClick
        ' Through late binding this reduces to ButtonDropDown.Visible, so the search runs only
        ' while the field's dropdown button is showing.
        If Not CBool(Not sender.ButtonDropDown.Visible) Then
            Dim siguiente As New Database.Módulos.Ventas.Clientes.Registro
            ' The result replaces the instance created just above, and it is checked for Nothing
            ' and for an empty Código before use.
            siguiente = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.VENCLI, ModificadoresSqlEnum.OR_, CierraParéntesis & BarraVertical, 0, "", False)

            If Not siguiente Is Nothing AndAlso siguiente.Código <> "" Then
                ' Text is set before Tag and the name because the TextChanged handler clears both
                ' when the field is focused; reversing the order would wipe the chosen record.
                sender.Text = siguiente.Código
                sender.Tag = siguiente
                ctrNombreDelRegistro.Text = siguiente.NombreFiscal
                ' A simulated Enter: while the registro field is active and no longer empty,
                ' Me_KeyPress tabs onward instead of reopening the search.
                Me_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ctrEstatus.Tag and its caption from the checked items, splitting each item Tag on
    ''' the bar into a filter value and a label. From the second checked item on, the caption
    ''' restarts from the values: items tagged A|Uno and B|Dos give both Tag and caption A, Coma, B.
    ''' </summary>
    Private Sub ctrEstatus_CheckedChanged(sender As Object, e As EventArgs)
        Dim Status As String = ""
        Dim StatusText As String = ""

        For Each item As ButtonItem In ctrEstatus.SubItems
            If item.Checked Then
                If StatusText = "" Then
                    Status = item.Tag.ToString.Split("|"c)(0)
                    StatusText = item.Tag.ToString.Split("|"c)(1)
                Else
                    StatusText = Status
                    Status &= Coma & item.Tag.ToString.Split("|"c)(0)
                    StatusText &= Coma & item.Tag.ToString.Split("|"c)(0)
                End If
            End If
        Next
        'Almacenamos el estatus
        ctrEstatus.Tag = Status

        ' With no checked item, or a checked item whose label part is empty, the caption falls
        ' back to Constantes.Estatus, while Tag keeps whatever values were found.
        If StatusText = "" Then
            StatusText = Constantes.Estatus
        End If

        'Obtenemos el texto de la opción y lo mostramos
        ctrEstatus.Text = SeparadorItemDropDown & StatusText & ":"

        ' This forwards to the shared change logic, which does nothing unless ctrEstatus has
        ' focus.
        ctrCualquierCosa_TextChanged(ctrEstatus, EventArgs.Empty)

    End Sub

    'Carga las longitudes permitidas en textboxes
    Private Sub ctrTampCaracteres(ByVal sender As Object, ByVal e As EventArgs) Handles ctrDelRegistro.GotFocus, ctrDelFecha.GotFocus, ctrAlFecha.GotFocus, ctrEstatus.GotFocus
        ' The counter reads length, LetraDe, MaxLength and is shown only for text-box senders;
        ' other senders leave it as it was, though the LostFocus handler still hides it.
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text =
                FormatNumber(CType(sender, Object).Text.Length, 0) & Constantes.LetraDe &
                FormatNumber(CType(sender, Object).MaxLength, 0)
            If ctrStatusBarCaracteresDisponibles.Visible = False Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ' Changing the visibility of a status bar item needs RecalcLayout so the bar
                ' rearranges its items.
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrTampCaracteres_Salir(ByVal sender As Object, ByVal e As EventArgs) Handles ctrDelRegistro.LostFocus, ctrDelFecha.LostFocus, ctrAlFecha.LostFocus, ctrEstatus.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible = True Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrCualquierCosa_TextChanged(sender As Object, e As EventArgs) Handles ctrDelFecha.ValueChanged,
                                                                                       ctrAlFecha.ValueChanged,
                                                                                       ctrDelRegistro.TextChanged
        ' Through late binding this reduces to sender.Focused, so only changes made while the
        ' control has focus count. Values set from code on unfocused controls skip all of this,
        ' including the MinDate update; this covers the quick-range buttons and the Load defaults.
        If Not CBool(Not sender.Focused) Then

            'Actualizamos la bandera de modificado
            Modificado = True

            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text =
                    FormatNumber(CType(sender, Object).Text.Length, 0) & Constantes.LetraDe &
                    FormatNumber(CType(sender, Object).MaxLength, 0)
            End If

            ChangeNotificación()

            Select Case True
                Case sender Is ctrDelRegistro
                    ' Typing over the code discards the record stored by an earlier search and the
                    ' name it displayed.
                    ctrDelRegistro.Tag = ""
                    ctrNombreDelRegistro.Text = ""
                Case sender Is ctrDelFecha
                    ' This keeps the end date from being picked earlier than the start date.
                    ctrAlFecha.MinDate = ctrDelFecha.Value
            End Select

            ' Aceptar depends only on the code text, not on whether a searched record is attached.
            ctrAceptar.Enabled = ctrDelRegistro.Text <> ""

        End If

    End Sub

    Private Sub CualquierBotón_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click, ctrAño.Click, ctrMes.Click, ctrSemana.Click, ctrDía.Click

        ' Through late binding, a click on a disabled button is ignored.
        If Not CBool(Not sender.Enabled) Then

            Select Case True
                Case sender Is ctrAceptar

                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    'Refrescamos los datos
                    Refresh()
                    Cursor = Cursors.WaitCursor

                    Dim strWhere As String = ""
                    'Creamos la condición del registro
                    If ctrNombreDelRegistro.Text = "" Then
                        ' Start and end always hold the same value: the bare code when no name is
                        ' shown, or the code, Coma and fiscal name after a search.
                        objRetorno.RegistroInicial = ctrDelRegistro.Text
                        objRetorno.RegistroFinal = ctrDelRegistro.Text
                    Else
                        objRetorno.RegistroInicial = ctrDelRegistro.Text & Coma & ctrNombreDelRegistro.Text
                        objRetorno.RegistroFinal = ctrDelRegistro.Text & Coma & ctrNombreDelRegistro.Text
                    End If

                    ' An exact match on the escaped code text; it is the first condition in the
                    ' clause.
                    strWhere = Constantes.NombreDelRegistro & igualc & Comilla & EscaparLiteral(ctrDelRegistro.Text) & Comilla

                    'Validamos la fecha
                    objRetorno.FechaInicial = ctrDelFecha.Value.ToString(SoloFechaISO)
                    ' These date-only strings are for display. The SQL conditions below use
                    ' FechaYHoraISO instead, so a start set by the quick-range buttons is midnight
                    ' and an end set from Now carries the current time.
                    objRetorno.FechaFinal = ctrAlFecha.Value.ToString(SoloFechaISO)

                    ' The dates form an inclusive range on FechaEmision and join any earlier
                    ' condition with OperadorAnd.
                    If strWhere = "" Then
                        strWhere = Constantes.FechaEmision & mayorigualc & Comilla & Format(ctrDelFecha.Value, FechaYHoraISO) _
                            & Comilla & OperadorAnd & Constantes.FechaEmision & menorigualc & Comilla & Format(ctrAlFecha.Value, FechaYHoraISO) & Comilla
                    Else
                        strWhere &= OperadorAnd _
                            & Constantes.FechaEmision & mayorigualc & Comilla & Format(ctrDelFecha.Value, FechaYHoraISO) _
                            & Comilla & OperadorAnd & Constantes.FechaEmision & menorigualc & Comilla & Format(ctrAlFecha.Value, FechaYHoraISO) & Comilla
                    End If

                    Dim strStatus As String = ""

                    'Creamos el filtro de la consulta
                    For Each Status As String In ctrEstatus.Tag.ToString.Split(","c)

                        ' Each value from ctrEstatus.Tag becomes one Estatus comparison, and the
                        ' comparisons are joined with OperadorOr after an opening parenthesis that
                        ' CierraCondición closes. For example, Tag A,B yields a group like
                        ' (Estatus='A' OR Estatus='B').
                        Status = Status.Trim
                        If strStatus = "" Then
                            strStatus = AbreParéntesis & Constantes.Estatus & IgualComilla & Status & Comilla
                        Else
                            strStatus &= OperadorOr & Constantes.Estatus & IgualComilla & Status & Comilla
                        End If
                    Next

                    'Verificamos que no haya estado vacío
                    If strStatus <> "" Then

                        strStatus &= CierraCondición

                        If strWhere = "" Then
                            strWhere = strStatus
                        Else
                            strWhere &= OperadorAnd & strStatus
                        End If

                    End If

                    ' The user conditions are appended inside parentheses so that their OR group
                    ' stays bound under the mandatory branch filter.
                    objRetorno.Parámetros.Where = Constantes.TipoConstante & igualc & Comilla & EstructuraGlobal.SucursalDeTrabajo.Código & Comilla 'Regresamos las condiciones OBLIGATORIAS
                    If strWhere <> "" Then
                        objRetorno.Parámetros.Where &= AndAbreParéntesis & strWhere & CierraCondición
                    End If
                    ' ConsultaSql holds the report select from the sales documents module, built
                    ' with Nothing and True; the WHERE text travels separately in
                    ' Parámetros.Where.
                    objRetorno.ConsultaSql = Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(Nothing, True)

                    '' En esta propiedad se almacena la consulta inicial que es la misma que la consulta de arriba,
                    '' esta se utiliza se utiliza para mostrar el filtro en el cuadro de dialogo del filtro 
                    objRetorno.ConsultaInicial = "AND [" & Constantes.NumeroDeRegistro & "] " & mayorigualc & Comilla & EscaparLiteral(ctrDelRegistro.Text) & Comilla _
                        & " AND [" & Constantes.Estatus & "] IN (" & Constantes.EstatusActivo & ")" &
                        " AND [" & Constantes.TipoConstante & "] IN (" & ComillaSucursal & EstructuraGlobal.SucursalDeTrabajo.Código & ComillaSucursal & ")" &
                        " AND [" & Constantes.FechaEmision & "] " & mayorigualc & Comilla & Format(ctrDelFecha.Value, FechaYHoraISO) & Comilla

                    ' The flag is reset because the choices are now packed into objRetorno.
                    Modificado = False

                    'desbloqueamos los controles
                    DesbloquearControles(True)
                    ChangeProgresoControl(False, True)

                    'Cambiamos la notificación
                    ChangeNotificación()

                    Cursor = Cursors.Default

                    ' Setting DialogResult closes a form shown modally, and Yes signals that
                    ' objRetorno has been filled.
                    DialogResult = DialogResult.Yes

                Case sender Is ctrCancelar
                    DialogResult = DialogResult.Cancel
                Case sender Is ctrDía
                    ' Today is midnight, so the range covers the whole current day up to the
                    ' present moment.
                    ctrDelFecha.Value = Today
                    ctrAlFecha.Value = Now
                Case sender Is ctrSemana

                    ' This walks back at most six days, starting at midnight today. On a
                    ' Monday it stays at today; on a Thursday it goes back three days.
                    Dim dtmLunes As DateTime = Today

                    'Buscamos el día lunes ANTES de la fecha de hoy
                    Do
                        If dtmLunes.DayOfWeek = DayOfWeek.Monday Then
                            Exit Do
                        End If
                        dtmLunes = dtmLunes.AddDays(-1)
                    Loop

                    ' The range runs from that Monday at midnight to the present moment.
                    ctrDelFecha.Value = dtmLunes
                    ctrAlFecha.Value = Now

                Case sender Is ctrMes
                    ' The range starts on the first day of the current month at midnight.
                    ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                    ctrAlFecha.Value = Now
                Case sender Is ctrAño
                    ' This is the same range that Main_Load sets by default.
                    ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                    ctrAlFecha.Value = Now
            End Select

        End If

    End Sub

#End Region

End Class
End Namespace
