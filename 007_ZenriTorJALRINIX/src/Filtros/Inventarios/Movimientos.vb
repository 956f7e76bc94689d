' Filter dialog for inventory movement reports, with a date range, a multi-select menu of movement
' types and a multi-select menu of document statuses, that turns the user's choices into report
' parameters in objRetorno. Load applies the user's permissions, sets the default dates and builds
' the fixed status menu, then Shown locks the form and starts a background load of the movement
' types. DoWork fills objLista off the UI thread, and RunWorkerCompleted turns each record into a
' checkable menu item, or shows the error and closes the form if the load failed. The menu
' handlers keep '|'-joined codes in each menu's Tag, and ctrAlFecha_ValueChanged enables Accept
' only when both Tags hold a selection. AsignaFecha's Accept branch splits those Tags into the
' WHERE clause and closes the dialog with DialogResult.Yes.
Namespace Filtros.Inventarios
Public Class Movimientos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Declaraciones"

    ''' <summary>
    ''' Result of the dialog, filled only by the Accept branch of AsignaFecha: both dates as
    ''' yyyy-MM-dd text, the WHERE and ORDER BY parameters, and the report query text.
    ''' </summary>
    Public objRetorno As Módulos.Aplicaciones.FiltrosReturn = New Módulos.Aplicaciones.FiltrosReturn

    'Conjunto de Datos para el combobox
    Private objLista As Database.Módulos.Inventarios.Configuración.Movimientos.Colección = New Database.Módulos.Inventarios.Configuración.Movimientos.Colección

#End Region

#Region "Procedimientos de Inicio"

    ''' <summary>
    ''' InitializeComponent runs before the base InicializaControles call, so the designer-created
    ''' controls already exist when the base class works on them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MyBase.InicializaControles()
    End Sub

    Private Sub Catálogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' Permissions come from the authorized action key: each of add, edit and delete is allowed
        ' only when that action's parameter constant is absent from the user's parameter list, so
        ' listing a parameter denies the action.
        MyBase.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        MyBase.CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        MyBase.CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        MyBase.CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)


        'Agrega los controles a bloquear del formulario
        MyBase.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' These containers are what the base BloquearControles and DesbloquearControles calls lock
        ' and unlock while work is in progress.
        MyBase.ControlesABloquear.Add(Me.ctrButtonsBar)

        'assigna la fecha al control
        Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1) 'Ene-1 
        ' The default range runs from January 1 of the current year to now, the same range the
        ' ctrAño shortcut sets.
        Me.ctrAlFecha.Value = Now 'hoy


        'carga los menús

        Dim ctrMenuActivo As DevComponents.DotNetBar.ButtonItem = New DevComponents.DotNetBar.ButtonItem
        ' AutoCheckOnClick lets a click toggle the item, and AutoCollapseOnClick = False keeps the
        ' drop-down open, so several statuses can be toggled in one visit.
        ctrMenuActivo.AutoCheckOnClick = True
        ctrMenuActivo.AutoCollapseOnClick = False
        ctrMenuActivo.Text = "[" & Módulos.Constantes.EstatusActivo & "] - Estatus"
        ' The Tag holds "code|label". MenuChequeado takes part 0 as the status code for the filter
        ' and part 1 as the caption when this is the only checked item.
        ctrMenuActivo.Tag = Módulos.Constantes.EstatusActivo & "|" & "Estatus"
        ctrMenuActivo.Checked = True
        AddHandler ctrMenuActivo.CheckedChanged, AddressOf MenuChequeado

        Dim ctrMenuCancelado As DevComponents.DotNetBar.ButtonItem = New DevComponents.DotNetBar.ButtonItem
        ctrMenuCancelado.AutoCheckOnClick = True
        ctrMenuCancelado.AutoCollapseOnClick = False
        ctrMenuCancelado.Text = "[" & Módulos.Constantes.EstatusCancelado & "] - Canceladas"
        ctrMenuCancelado.Tag = Módulos.Constantes.EstatusCancelado & "|" & "Canceladas"
        ' Both Checked values are set before their handlers are attached, so no CheckedChanged
        ' event fires during setup.
        ctrMenuCancelado.Checked = False
        AddHandler ctrMenuCancelado.CheckedChanged, AddressOf MenuChequeado

        'Anexa los nuevos sub menus
        Me.ctrEstatus.SubItems.Add(ctrMenuActivo)
        ' The items must be in SubItems before MenuChequeado is called below, because it walks
        ' this collection to build ctrEstatus.Tag. No event fired while they were set up, so that
        ' direct call is what first fills the Tag and caption.
        Me.ctrEstatus.SubItems.Add(ctrMenuCancelado)

        'Refresca el control del menú
        Me.ctrEstatus.Refresh()

        'Activa por defecto el menú
        MenuChequeado(ctrMenuActivo, EventArgs.Empty)

        'Habilita el combo
        Me.ctrEstatus.Enabled = True

        ' The form is shown and painted here so the user sees it before Shown locks it and starts
        ' the background load.
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Controls stay locked and the progress indicator stays on from here until RunWorkerCompleted
    ''' unlocks them or closes the form.
    ''' </summary>
    Private Sub Catálogo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        MyBase.BloquearControles(True)
        MyBase.ChangeProgresoControl(True, True)
        MyBase.ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)

        Me.Refresh()

        Dim objArgumentoTrabajo As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos
        With objArgumentoTrabajo
            .Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
        End With

        ' The IsBusy guard matters because calling RunWorkerAsync on a BackgroundWorker that is
        ' still running throws InvalidOperationException.
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentoTrabajo)
    End Sub

    ''' <summary>
    ''' Enter moves focus like Tab from the type menu and the start date. From the end date it wraps
    ''' back to the type menu. Marking the key handled stops its default processing.
    ''' </summary>
    Private Sub Catálogo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            Select Case True
                Case (Me.ActiveControl Is Me.ctrTipo)
                    Me.ProcessTabKey(True)
                Case (Me.ActiveControl Is Me.ctrDelFecha)
                    Me.ProcessTabKey(True)
                Case (Me.ActiveControl Is Me.ctrAlFecha)
                    Me.ctrTipo.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 is swallowed here. SuppressKeyPress also keeps the key from reaching the focused control.
    ''' </summary>
    Private Sub Catálogo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub Catálogo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

#End Region

#Region "Personalizaciones"

#Region "Sobre escribir propiedades"

    Private Overloads Sub OnDatabaseActionChanged() _
     Handles MyBase.DatabaseActionChanged

    End Sub

    Private Overloads Sub OnToolBarItemActionChange(ByVal Context As String) _
      Handles MyBase.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Accept follows Save and Cancel follows Close. The other toolbar items take their argument
    ''' only while visible, so a hidden item is always left disabled, whatever is passed.
    ''' </summary>
    Private Overloads Sub UpdateInformationBar(Optional ctrGuardar As Boolean = True, Optional ctrCerrar As Boolean = True, Optional ctrAgregar As Boolean = True, Optional ctrEditar As Boolean = True, Optional ctrEliminar As Boolean = True, Optional ctrBuscar As Boolean = True, Optional ctrImprimir As Boolean = True)
        'Guarda la visibilidad del botón para guardar
        Me.ctrToolItemSave.Enabled = ctrGuardar
        Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled

        'Guarda la visibilidad del botón para cerrar
        Me.ctrToolItemClose.Enabled = ctrCerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        'Guarda la visibilidad del botón para la edición
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, ctrAgregar)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, ctrEditar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, ctrEliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, ctrBuscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, ctrImprimir)
    End Sub

#End Region

#Region "Menus"

#Region "Menu Ordenar por:"

    ''' <summary>
    ''' Builds ctrEstatus.Tag from the checked status items. The first checked item sets Valor to
    ''' its code and the caption to its label. Each further checked item sets the caption to the
    ''' codes gathered so far plus its own code. With both items checked, Valor and the caption both
    ''' end as EstatusActivo|EstatusCancelado. With only Activo checked, the caption is "Estatus".
    ''' </summary>
    Private Sub MenuChequeado(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Valor As String = Global.a.ag.hen()
        Dim LastContexto As String = Global.a.ag.hen()

        For Each menu As DevComponents.DotNetBar.ButtonItem In Me.ctrEstatus.SubItems
            If menu.Checked Then
                If LastContexto = Global.a.ag.hen() Then
                    Valor = menu.Tag.ToString.Split("|")(0)
                    LastContexto = menu.Tag.ToString.Split("|")(1)
                Else
                    LastContexto = Valor
                    Valor += "|" & menu.Tag.ToString.Split("|")(0)
                    LastContexto += "|" & menu.Tag.ToString.Split("|")(0)
                End If
            End If
        Next
        ' AsignaFecha splits this Tag on '|' to build the Documento.Estatus condition, so it must
        ' stay a '|'-joined list of status codes. With nothing checked, it keeps the starting
        ' value from hen().
        Me.ctrEstatus.Tag = Valor
        If LastContexto = Global.a.ag.hen() Then LastContexto = Global.a.ag.htz()

        Me.ctrEstatus.Text = Global.a.ag.hua() & LastContexto & Global.a.ag.hfq()
        ' Calling the value-changed handler with ctrEstatus as sender marks the form modified and
        ' re-evaluates whether Accept is enabled.
        Call ctrAlFecha_ValueChanged(Me.ctrEstatus, EventArgs.Empty)
    End Sub

#End Region

#Region "Menu Agrupar por:"

    ''' <summary>
    ''' Works like MenuChequeado for the type menu, but the Tag collects each checked item's Tag
    ''' (the record's Código) and the caption collects the text before ']' with '[' replaced. For an
    ''' item with the text "[X] - Name", Split("]")(0) gives "[X" before that replacement.
    ''' </summary>
    Private Sub MenuDetallado(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Valor As String = Global.a.ag.hen()
        Dim LastContexto As String = Global.a.ag.hen()

        For Each menu As DevComponents.DotNetBar.ButtonItem In Me.ctrTipo.SubItems
            If menu.Checked Then
                If LastContexto = Global.a.ag.hen() Then
                    Valor = CType(menu.Tag, String)
                    LastContexto = menu.Text.Split("]")(0).Replace("[", Global.a.ag.hen())
                Else
                    Valor = Valor & "|" & menu.Tag
                    LastContexto += "|" & menu.Text.Split("]")(0).Replace("[", Global.a.ag.hen())
                End If
            End If
        Next

        ' AsignaFecha splits this value on '|' to build the type condition.
        Me.ctrTipo.Tag = Valor
        If LastContexto = Global.a.ag.hen() Then LastContexto = Global.a.ag.htz()

        Me.ctrTipo.Text = Global.a.ag.hua() & LastContexto & Global.a.ag.hfq()
        Call ctrAlFecha_ValueChanged(Me.ctrTipo, EventArgs.Empty)

    End Sub

#End Region

#End Region

#Region "Evento del Control"

    ''' <summary>
    ''' Shows "n de max", the text length over MaxLength, only when the focused sender is a TextBoxX
    ''' or PasswordTextBoxX. The status bar layout is recalculated only when the panel changes
    ''' visibility.
    ''' </summary>
    Private Sub ShowProgresoBarra(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelFecha.GotFocus, ctrAlFecha.GotFocus, ctrTipo.GotFocus, ctrEstatus.GotFocus

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter again and recalculates the layout only when it was visible, so
    ''' repeated focus changes cost nothing.
    ''' </summary>
    Private Sub HideProgresoBarra(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelFecha.LostFocus, ctrAlFecha.LostFocus, ctrTipo.LostFocus, ctrEstatus.LostFocus

        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for both date pickers, also called directly by the two menu handlers. It
    ''' marks the form modified and, when the start date changes, raises the end date's MinDate to
    ''' it so the end cannot be picked before the start.
    ''' </summary>
    Private Sub ctrAlFecha_ValueChanged(sender As Object, e As EventArgs) Handles ctrAlFecha.ValueChanged, ctrDelFecha.ValueChanged


        If Not sender.IsInitializing Then
            MyBase.Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            End If

            MyBase.ChangeNotificación(Global.a.ag.hts())

            Select Case True
                Case (sender Is Me.ctrTipo)
                Case (sender Is Me.ctrDelFecha)
                    Me.ctrAlFecha.MinDate = Me.ctrDelFecha.Value
            End Select

            ' Accept is enabled only when both menu Tags are set and differ from the starting
            ' value the menu handlers use for Valor. So it stays disabled while either menu has no
            ' checked item, and AsignaFecha can rely on both Tags being non-Nothing.
            Me.ctrAceptar.Enabled = (Me.ctrTipo.Tag IsNot Nothing AndAlso Me.ctrTipo.Tag <> Global.a.ag.hen()) AndAlso (Me.ctrEstatus.Tag IsNot Nothing AndAlso Me.ctrEstatus.Tag <> Global.a.ag.hen())

        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked control. Accept builds the report filter and closes the dialog,
    ''' Cancel closes it, and the Día, Semana, Mes and Año shortcuts only set the two dates, which
    ''' in turn raise the value-changed handler.
    ''' </summary>
    Private Sub AsignaFecha(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click, ctrAño.Click, ctrMes.Click, ctrSemana.Click, ctrDía.Click

        If Not sender.IsInitializing Then

            Select Case True

                Case (sender Is Me.ctrAceptar)
                    MyBase.BloquearControles(True)
                    MyBase.ChangeProgresoControl(True, True)
                    MyBase.ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)

                    Refresh()
                    Cursor = Cursors.WaitCursor

                    'creacion de parametros[s]

                    Dim parametrosfinales As String = Global.a.ag.hen()

                    'Updaetar titulos
                    Dim Valorcondicion As String = Global.a.ag.hen()
                    ' Each type code is trimmed, then backslashes and single quotes are doubled
                    ' before being placed in quotes, so a code E'1 becomes 'E''1'. The first term
                    ' starts with the prefix from iex(), and later terms are joined with OR. The
                    ' closing ")" is added after the loop.
                    For Each condicion As String In Me.ctrTipo.Tag.ToString.Split("|")
                        condicion = condicion.Trim.Replace("\", "\\").Replace("'", "''")
                        If Valorcondicion = Global.a.ag.hen() Then
                            Valorcondicion = Global.a.ag.iex() & condicion & "'"
                        Else
                            Valorcondicion = Valorcondicion & " OR Documento.Abreviatura = '" & condicion & "'"
                        End If
                    Next

                    If Valorcondicion <> Global.a.ag.hen() Then
                        Valorcondicion = Valorcondicion & ")"
                        If parametrosfinales = Global.a.ag.hen() Then
                            parametrosfinales = Valorcondicion
                        Else
                            parametrosfinales &= " AND " & Valorcondicion
                        End If
                    End If

                    ' These yyyy-MM-dd strings are set apart from the WHERE text, which formats
                    ' the same dates with the pattern from huj().
                    Me.objRetorno.FechaInicial = Me.ctrDelFecha.Value.ToString("yyyy-MM-dd")

                    Me.objRetorno.FechaFinal = Me.ctrAlFecha.Value.ToString("yyyy-MM-dd")

                    ' With types chosen, the result has the form "(…type terms…) AND
                    ' (Documento.FechaDeEmision >= start AND Documento.FechaDeEmision <= end)",
                    ' and the status group is then added with AND.
                    If parametrosfinales = Global.a.ag.hen() Then
                        parametrosfinales = " (Documento.FechaDeEmision >= " & Format(Me.ctrDelFecha.Value, Global.a.ag.huj()) & " AND Documento.FechaDeEmision <= " & Format(Me.ctrAlFecha.Value, Global.a.ag.huj()) & ")"
                    Else
                        parametrosfinales &= " AND (Documento.FechaDeEmision >= " & Format(Me.ctrDelFecha.Value, Global.a.ag.huj()) & " AND Documento.FechaDeEmision <= " & Format(Me.ctrAlFecha.Value, Global.a.ag.huj()) & ")"
                    End If


                    'Check Box Estatus Inicio 
                    'Updaetar titulos
                    Dim ValorcondicionCheckBoxEstatus As String = Global.a.ag.hen()

                    ' Same escaping and OR-joining as the type loop, applied to the status codes
                    ' from ctrEstatus.Tag. The first term starts with the prefix from ibi().
                    For Each condicion As String In Me.ctrEstatus.Tag.ToString.Split("|")
                        condicion = condicion.Trim.Replace("\", "\\").Replace("'", "''")
                        If ValorcondicionCheckBoxEstatus = Global.a.ag.hen() Then
                            ValorcondicionCheckBoxEstatus = Global.a.ag.ibi() & condicion & "'"
                        Else
                            ValorcondicionCheckBoxEstatus = ValorcondicionCheckBoxEstatus & " OR Documento.Estatus = '" & condicion & "'"
                        End If
                    Next

                    If ValorcondicionCheckBoxEstatus <> Global.a.ag.hen() Then
                        ValorcondicionCheckBoxEstatus = ValorcondicionCheckBoxEstatus & ")"
                        If parametrosfinales = Global.a.ag.hen() Then
                            parametrosfinales = ValorcondicionCheckBoxEstatus
                        Else
                            parametrosfinales &= " AND " & ValorcondicionCheckBoxEstatus
                        End If
                    End If
                    'Check Box Estatus fin 


                    'Parámetros para reporte
                    objRetorno.Parámetros.Where = "(Documento.Sucursal = " & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & ""
                    ' Everything is wrapped after the branch condition "(Documento.Sucursal =
                    ' code", so the whole filter is limited to the working branch. The closing
                    ' parenthesis is added together with the joined conditions.
                    If parametrosfinales <> Global.a.ag.hen() Then
                        objRetorno.Parámetros.Where &= " AND " & parametrosfinales & ")"
                    End If
                    objRetorno.Parámetros.OrderBy = "Número ASC"


                    'Asignar La consulta
                    objRetorno.ConsultaSql = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Documentos.Registro.GetSentenciaSelectForReports(Nothing)

                    Modificado = False
                    DesbloquearControles(True)
                    ChangeProgresoControl(False, True)
                    ChangeNotificación(Global.a.ag.hts())

                    Me.Cursor = Cursors.Default
                    ' Setting DialogResult on a form shown with ShowDialog closes it. Yes tells
                    ' the caller that objRetorno has been filled.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes

                Case (sender Is Me.ctrCancelar)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel

                Case (sender Is Me.ctrDía)
                    Me.ctrDelFecha.Value = Now 'hoy
                    Me.ctrAlFecha.Value = Now

                Case (sender Is Me.ctrSemana)

                    ' Steps back one day at a time until Monday. Today's time of day is kept. On a
                    ' Monday it steps zero times, on a Thursday three, and on a Sunday six.
                    Dim objetofechaSemana As Date = Now
                    Do
                        If Not objetofechaSemana.DayOfWeek = DayOfWeek.Monday Then
                            objetofechaSemana = objetofechaSemana.AddDays(-1)
                        Else
                            Exit Do
                        End If
                    Loop

                    Me.ctrDelFecha.Value = objetofechaSemana 'primer día de la semana (lunes)
                    Me.ctrAlFecha.Value = Now 'Días actuales de la semana hoy

                Case (sender Is Me.ctrMes)
                    ' DateSerial gives the first day of the current month at midnight. The end
                    ' stays at the current moment.
                    Me.ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1) 'Primer día del mes en curso
                    Me.ctrAlFecha.Value = Now 'Hoy
                Case (sender Is Me.ctrAño)
                    Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1) 'Ene-1 
                    Me.ctrAlFecha.Value = Now 'hoy

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and only fills objLista, touching no controls. Any exception is
    ''' stored in the argument object instead of being thrown, so e.Result is set on both paths and
    ''' RunWorkerCompleted can always cast it.
    ''' </summary>
    Private Sub Information_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArg As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            Select Case objArg.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' All records are loaded with no WHERE text, ordered by C.Codigo_Naturaleza,
                    ' which sets the order of the type menu items.
                    objLista.FillRecords(New Core.Database.Parámetros With {.Where = "", .OrderBy = "C.Codigo_Naturaleza"})

            End Select

            objArg.OperaciónCorrecta = True

            e.Result = objArg

        Catch ex As Exception
            objArg.Excepción = ex
            objArg.HasExcepción = True
            objArg.OperaciónCorrecta = False
            e.Result = objArg
        End Try
    End Sub

    Private Sub Information_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        ' The result is the argument object DoWork stored on both its success and failure paths.
        Dim objArg As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        If objArg.OperaciónCorrecta Then
            MyBase.Modificado = False
            MyBase.ChangeProgresoControl(False, True)
            MyBase.DesbloquearControles(True)
            Select Case objArg.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    Dim items As DevComponents.DotNetBar.ButtonItem
                    ' One item is created per loaded record, with the text "[Abreviatura] -
                    ' Nombre" and the Tag Código. Each starts checked, and its handler is attached
                    ' after Checked is set so no event fires while the menu is built.
                    For Each registro In objLista
                        ' crearmenu
                        items = New DevComponents.DotNetBar.ButtonItem
                        items.AutoCheckOnClick = True
                        items.AutoCollapseOnClick = False
                        items.Text = "[" & registro.Abreviatura & "] - " & registro.Nombre
                        items.Tag = registro.Código
                        items.Checked = True
                        AddHandler items.CheckedChanged, AddressOf MenuDetallado
                        Me.ctrTipo.SubItems.Add(items)
                    Next registro

                    'Refesca menu
                    Me.ctrTipo.Refresh()
                    ' One direct MenuDetallado call computes the Tag and caption from all the
                    ' checked items at once. With no records it is not called, and this code
                    ' leaves ctrTipo.Tag unset.
                    If Me.ctrTipo.SubItems.Count > 0 Then MenuDetallado(Me.ctrTipo.SubItems(0), EventArgs.Empty)
                    Me.ctrTipo.Enabled = True

                    Me.ctrTipo.Focus()

                    MyBase.ChangeNotificación(Global.a.ag.hts())
                    Me.Cursor = Cursors.Default
                    ' Exit Sub on success skips the closing block at the end of this handler.
                    Exit Sub

            End Select
        Else
            If objArg.HasExcepción Then
                ' Database errors go to the ShowErrorMessage overload that takes a MySqlException
                ' and extra display options. Any other exception uses the short overload. Both
                ' paths unlock the form and reset the cursor before the message appears.
                If TypeOf (objArg.Excepción) Is MySql.Data.MySqlClient.MySqlException Then
                    MyBase.ChangeNotificación(Global.a.ag.hts())
                    MyBase.ChangeProgresoControl(False, True)
                    MyBase.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(CType(objArg.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Global.a.ag.het(), True, Nothing, 0)
                Else
                    MyBase.ChangeNotificación(Global.a.ag.hts())
                    MyBase.ChangeProgresoControl(False, True)
                    MyBase.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(objArg.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado)
                End If
            End If
        End If

        ' Any failed load ends here and closes the dialog. That includes a database error and
        ' any other exception, after its message is shown.
        If objArg.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            ' The base class's database action is reset to Ninguno before the form is closed.
            MyBase.DatabaseAcción = DatabaseAcciónEnum.Ninguno
            Me.Close()
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
