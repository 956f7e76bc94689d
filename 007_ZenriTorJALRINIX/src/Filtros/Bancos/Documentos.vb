' Runs a filter dialog for bank documents. The user picks an account record, a document type, a
' date range, an optional folio range and one or more statuses. On Accept, the form writes the
' chosen ranges, a composed WHERE clause, an ORDER BY and a select statement into objRetorno, then
' sets DialogResult.Yes. Document types load off the UI thread: Shown locks the controls and
' starts the worker, DoWork fills _Documentos, and the completion handler binds it to ctrTipo or,
' on failure, reports the error and closes the form. Change handlers keep the date and folio boxes
' consistent and recompute whether Accept is enabled, while key handlers make Enter behave like
' Tab and F6 open the focused lookup.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.Editors
Imports DevComponents
Imports DevComponents.DotNetBar.Controls

Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles

Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Métodos
Imports ZenriTor.JALRINIX.Database.Entidades
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.Estructuras
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Clases
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports Funciones = ZenriTor.Core.Funciones

Namespace Filtros.Bancos
Public Class Documentos
#Region "Atributos"
    ''' <summary>
    ''' Public result object for whoever opened the dialog; ctrAceptar_Click fills its ranges,
    ''' dates, Parámetros.Where, OrderBy and ConsultaSql before the form closes.
    ''' </summary>
    Public objRetorno As New Aplicaciones.FiltrosReturn
#End Region

#Region "Variables"
    ''' <summary>
    ''' Collection of document types that the background worker fills and the completion handler
    ''' then binds as ctrTipo's DataSource.
    ''' </summary>
    Private _Documentos As New Database.Módulos.Bancos.Configuración.Movimientos.Colección
#End Region

#Region "Constructores"
    ''' <summary>
    ''' InitializeComponent must run first, because InicializaControles and the image assignments
    ''' below touch controls created by the designer.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()
        Call Me.InicializaControles()

        CheckForIllegalCrossThreadCalls = False

        ' Each of the three lookup boxes gets a 12x12 copy of the red button image on its custom
        ' button; clicking that button is handled by PositionBoxtextBox_Click.
        DirectCast(Me.ctrDelRegistro, TextBoxX).ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.BackgroundRedButton16, 12, 12)
        DirectCast(Me.ctrDelFolio, TextBoxX).ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.BackgroundRedButton16, 12, 12)
        DirectCast(Me.ctrAlFolio, TextBoxX).ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.BackgroundRedButton16, 12, 12)
    End Sub
#End Region

#Region "Métodos"

#Region "Eventos personalizados"
    Private Sub Documentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' Permissions, default values and the status menu are prepared here before the form is
        ' visible, while the slow data load is left to the Shown handler.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        '*** Nota: Es necesario poner estas asignaciones despues de asignar los parametros de las acciones
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' Registers the work area and button bar in ControlesABloquear before the first
        ' BloquearControles call, which happens in Shown.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        Me.ctrNombreDelRegistro.Text = ML_0000
        ' Default range runs from January 1 of the current year up to the present moment, the same
        ' range the ctrAño button sets.
        Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        Me.ctrAlFecha.Value = Now

        ' ctrEstatus_CheckedChanged splits each status Tag on '|' and reads parts 0 and 1, so each
        ' Tag built here must contain that separator.
        Dim btnActivo As New DevComponents.DotNetBar.ButtonItem
        btnActivo.AutoCheckOnClick = True
        btnActivo.AutoCollapseOnClick = False
        btnActivo.Text = ML_0012 + Constantes.EstatusActivo + ML_0145
        btnActivo.Tag = Constantes.EstatusActivo + ML_0146
        ' Active starts checked and Cancelled unchecked, so the initial status filter covers
        ' active documents only.
        btnActivo.Checked = True
        '*** Con esta linea podremos saber cuando cambió su estado como uncheck o check
        AddHandler btnActivo.CheckedChanged, AddressOf Me.ctrEstatus_CheckedChanged

        Dim btnCancelador As New DevComponents.DotNetBar.ButtonItem
        btnCancelador.AutoCheckOnClick = True
        btnCancelador.AutoCollapseOnClick = False
        btnCancelador.Text = ML_0012 + Constantes.EstatusCancelado + ML_0398
        btnCancelador.Tag = Constantes.EstatusCancelado + ML_0399
        btnCancelador.Checked = False
        '*** Con esta linea podremos saber cuando cambió su estado como uncheck o check
        AddHandler btnCancelador.CheckedChanged, AddressOf Me.ctrEstatus_CheckedChanged

        Me.ctrEstatus.SubItems.Add(btnActivo)
        Me.ctrEstatus.SubItems.Add(btnCancelador)
        Me.ctrEstatus.Refresh()

        ' Checked was set before the handler was attached, so no event fired; calling it once by
        ' hand makes ctrEstatus.Tag and its caption match the default selection.
        Call Me.ctrEstatus_CheckedChanged(btnActivo, EventArgs.Empty)
        Me.ctrEstatus.Enabled = True

        '*** Mostramos la pantalla
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The load starts only after the window is visible, so the locked controls, the progress bar
    ''' and the loading notice are painted first.
    ''' </summary>
    Private Sub Documentos_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Call Me.BloquearControles(True)
        Call Me.ChangeProgresoControl(True, True)

        '*** Nota: El evento shown se manda a disparar despues de que el formulario ha sido mostrado. 
        Call Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        '*** Configurar los parámetros del backgroundWorker
        Dim w As New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' RunWorkerAsync throws InvalidOperationException while a run is in progress, so a second
        ' start is skipped instead.
        If Not Me.ctrBackgroundWorker.IsBusy Then
            Me.ctrBackgroundWorker.RunWorkerAsync(w)
        End If
    End Sub

    Private Sub Documentos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        '*** Nota: Esta señal se manda a disparar hasta que el 'key preview = true' y presiona una tecla.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            '*** Desbloquemos la tecla de enter para que funcione como tab
            e.Handled = True

            '*** Si esta pulsando Enter sobre los siguientes controles, entonces no mandar a ejecutar el botón aceptar.
            Select Case True
                ' In the account box, Enter on a field whose text equals ML_0000 opens the lookup
                ' instead of moving on. Any other text advances focus.
                Case Me.ActiveControl Is Me.ctrDelRegistro
                    If DirectCast(Me.ctrDelRegistro, TextBoxBase).Text = ML_0000 Then
                        '*** Provocar el evento clic
                        DirectCast(Me.ctrDelRegistro, TextBoxX).PerformButtonCustomClick()
                    Else
                        '*** Pasar al siguiente campo 
                        Call Me.ProcessTabKey(True)
                    End If
                ' ProcessTabKey follows the designer's tab order, so where each Enter lands
                ' depends on the controls' TabIndex values.
                Case Me.ActiveControl Is Me.ctrTipo
                    '*** Pasar al siguiente campo 
                    Call Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrDelFecha
                    '*** Pasar al siguiente campo 
                    Call Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrAlFecha
                    '*** Pasar al siguiente campo 
                    Call Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrDelFolio
                    '*** Pasar al siguiente campo
                    Call Me.ProcessTabKey(True)
                ' The last folio box sends focus back to ctrTipo, so repeated Enter presses cycle
                ' through the filter fields.
                Case Me.ActiveControl Is Me.ctrAlFolio
                    Me.ctrTipo.Focus()
            End Select
        End If
    End Sub

    Private Sub Documentos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' F6 opens the lookup of whichever of the three lookup boxes has focus. The key is
            ' marked handled and suppressed even when no lookup box is focused, so it never
            ' reaches the control.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                Select Case True
                    Case Me.ActiveControl Is Me.ctrDelRegistro
                        '*** Provocar el evento clic
                        DirectCast(Me.ctrDelRegistro, TextBoxX).PerformButtonCustomClick()
                    Case Me.ActiveControl Is Me.ctrDelFolio
                        '*** Provocar el evento clic
                        DirectCast(Me.ctrDelFolio, TextBoxX).PerformButtonCustomClick()
                    Case Me.ActiveControl Is Me.ctrAlFolio
                        '*** Provocar el evento clic
                        DirectCast(Me.ctrAlFolio, TextBoxX).PerformButtonCustomClick()
                End Select
        End Select
    End Sub

    Private Sub Documentos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub Documentos_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub

    Private Sub Documentos_ToolBarItemActionChange(botón As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' An invisible toolbar item is always disabled, whatever argument is passed; the Accept and
    ''' Cancel buttons copy the Save and Close items' state.
    ''' </summary>
    Private Sub Documentos_HabilitarControles(Optional ctrGuardar As Boolean = True, Optional ctrCerrar As Boolean = True, Optional ctrNuevo As Boolean = True, Optional ctrEditar As Boolean = True, Optional ctrEliminar As Boolean = True, Optional ctrBuscar As Boolean = True, Optional ctrImprimir As Boolean = True)
        Me.ctrToolItemSave.Enabled = ctrGuardar
        Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = ctrCerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, ctrNuevo)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, ctrEditar)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, ctrEliminar)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, ctrBuscar)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, ctrImprimir)
    End Sub

    Private Sub PositionBoxtextBox_Click(sender As Object, e As EventArgs) Handles ctrAlFolio.ButtonCustomClick, ctrDelFolio.ButtonCustomClick, ctrDelRegistro.ButtonCustomClick
        ' The two Nots cancel out, so the lookup proceeds only when the custom button's Value
        ' converts to True; sender is late-bound.
        If Not CBool(Not sender.ButtonCustom.Value) Then
            Select Case True
                Case sender Is Me.ctrDelRegistro
                    Dim registro As New Database.Módulos.Bancos.Cuentas.Registro
                    ' Account lookup for BANCTA; a Nothing result, or a record whose code equals
                    ' ML_0000, leaves the box untouched.
                    registro = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.BANCTA, ModificadoresSqlEnum.None, ML_0324, 0, ML_0000, False)

                    If Not registro Is Nothing Then
                        If registro.Código <> ML_0000 Then
                            '*** Agregar el contenido del usuario
                            sender.Text = registro.Código
                            ' Text is set before Tag and the name because the TextChanged path
                            ' through ctrTipo_SelectedIndexChanged clears both for ctrDelRegistro.
                            sender.Tag = registro

                            '*** Agregar la descripción de esta clave al campo de descripción
                            Me.ctrNombreDelRegistro.Text = registro.Nombre
                            '*** Pasar al siguiente campo (https://www.daniweb.com/programming/software-development/code/216521/change-focus-from-one-control-to-another)
                            Call Me.Documentos_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If
                    End If
                Case Else
                    Dim registro As New Database.Módulos.Bancos.Documentos.Registro
                    ' The folio lookup is filtered by the Id of the selected document type, so
                    ' ctrTipo must already have a selected item, which the worker's completion
                    ' sets.
                    registro = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.BANDOC, ModificadoresSqlEnum.None, ML_0490, CInt(Me.ctrTipo.SelectedItem.Id), ML_0000, False)

                    If Not registro Is Nothing Then
                        If registro.Folio <> ML_0000 Then
                            '*** Agregar el contenido del usuario
                            sender.Text = registro.Folio
                            sender.Tag = registro

                            '*** Si es fecha mayor a la fecha actual entonces modificarla
                            If sender Is Me.ctrDelFolio Then
                                ' The date range widens to include the picked document. For
                                ' example, with a range of Jan 1 to Mar 31, a From folio dated Dec
                                ' 15 of the year before moves the start to Dec 15, and a To folio
                                ' dated Apr 10 moves the end to Apr 10.
                                If registro.Fecha < Me.ctrDelFecha.Value Then Me.ctrDelFecha.Value = registro.Fecha
                            Else
                                If registro.Fecha > Me.ctrAlFecha.Value Then Me.ctrAlFecha.Value = registro.Fecha
                            End If

                            ' Picking a From folio while To still equals ML_0000 copies the same
                            ' document into To, giving a one-document range, and widens the end
                            ' date for it too.
                            If sender Is Me.ctrDelFolio AndAlso Me.ctrAlFolio.Text = ML_0000 Then
                                Me.ctrAlFolio.Text = registro.Folio
                                Me.ctrAlFolio.Tag = registro
                                Me.ctrAlFolio.Text = registro.Folio

                                '*** Validar que la fecha se encuentre en el rango
                                If registro.Fecha > Me.ctrAlFecha.Value Then Me.ctrAlFecha.Value = registro.Fecha
                            End If

                            '*** Pasar al siguiente campo (https://www.daniweb.com/programming/software-development/code/216521/change-focus-from-one-control-to-another)
                            Call Me.Documentos_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ctrEstatus.Tag from the checked status items and sets the button caption, then
    ''' reruns the shared change handler so Accept's enabled state follows.
    ''' </summary>
    Private Sub ctrEstatus_CheckedChanged(sender As Object, e As EventArgs)
        Dim Identificador As String = ML_0000
        Dim Descripción As String = ML_0000

        '*** Agregar cada uno de los estatus
        For Each ítem As DevComponents.DotNetBar.ButtonItem In Me.ctrEstatus.SubItems
            '*** Agregar las variables
            If ítem.Checked Then
                ' The first checked item supplies both identifier and description. Each later one
                ' appends its identifier with ML_0878, so with both items checked the caption
                ' lists identifiers, not descriptions.
                If Descripción = ML_0000 Then
                    Identificador = ítem.Tag.ToString.Split("|")(0)
                    Descripción = ítem.Tag.ToString.Split("|")(1)
                Else
                    Descripción = Identificador
                    Identificador += ML_0878 & ítem.Tag.ToString.Split("|")(0)
                    Descripción += ML_0878 & ítem.Tag.ToString.Split("|")(0)
                End If
            End If
        Next

        ' With nothing checked the Tag stays ML_0000, which keeps Accept disabled.
        ' ctrAceptar_Click later splits this Tag on commas.
        Me.ctrEstatus.Tag = Identificador

        '*** Agregar el caracter *
        If Descripción = ML_0000 Then Descripción = ML_0012

        Me.ctrEstatus.Text = ML_0358 & Descripción & ML_0140

        ' ctrEstatus matches no branch of that handler's Select, so only the modified flag, the
        ' notification and the Accept state are refreshed.
        Call Me.ctrTipo_SelectedIndexChanged(Me.ctrEstatus, EventArgs.Empty)
    End Sub

    Private Sub ctrTipo_GotFocus(sender As Object, e As EventArgs) Handles ctrTipo.GotFocus, ctrAlFolio.GotFocus, ctrDelFolio.GotFocus, ctrAlFecha.GotFocus, ctrDelFecha.GotFocus, ctrDelRegistro.GotFocus, ctrEstatus.GotFocus
        If TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX OrElse
           TypeOf (sender) Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ' Shows the current length against MaxLength for text boxes. For example, 4 typed
            ' characters with MaxLength 10 gives "4" & ML_0436 & "10". The panel is made visible
            ' once and the status bar is laid out again.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & ML_0436 & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                '*** Poner visible el campo de caracteres disponibles.
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                '*** Obligar a que se vuelva a ajustar la barra de acciones.
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter shown by GotFocus and zero-pads the folio boxes when they are
    ''' left.
    ''' </summary>
    Private Sub ctrTipo_LostFocus(sender As Object, e As EventArgs) Handles ctrTipo.LostFocus, ctrAlFolio.LostFocus, ctrDelFolio.LostFocus, ctrAlFecha.LostFocus, ctrDelFecha.LostFocus, ctrDelRegistro.LostFocus, ctrEstatus.LostFocus
        '*** resetear los textos informativos de la barra de acciones.
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            '*** Poner invisible el campo de caracteres disponibles.
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            '*** Obligar a que se vuelva a ajustar la barra de acciones.
            Me.ctrStatusBar.RecalcLayout()
        End If

        If sender Is Me.ctrDelFolio Then
            '*** Validar que el registro tenga contenido
            If DirectCast(Me.ctrDelFolio, TextBoxBase).Text.Trim <> ML_0000 Then
                ' Left-pads the folio with zeros to MaxLength. With MaxLength 8, "123" becomes
                ' "00000123"; a value at full length is unchanged, and a longer one keeps its
                ' rightmost characters.
                DirectCast(Me.ctrDelFolio, TextBoxBase).Text = Strings.Right(New String("0"c, DirectCast(Me.ctrDelFolio, TextBoxBase).MaxLength) + DirectCast(Me.ctrDelFolio, TextBoxBase).Text.Trim, DirectCast(Me.ctrDelFolio, TextBoxBase).MaxLength)
                ' An empty To folio takes the padded From folio, so leaving To blank means a
                ' one-folio range.
                If Me.ctrAlFolio.Text = ML_0000 Then DirectCast(Me.ctrAlFolio, TextBoxBase).Text = DirectCast(Me.ctrDelFolio, TextBoxBase).Text
            End If
        ElseIf sender Is Me.ctrAlFolio Then
            '*** Validar que el registro tenga contenido
            If DirectCast(Me.ctrAlFolio, TextBoxBase).Text.Trim <> ML_0000 Then
                DirectCast(Me.ctrAlFolio, TextBoxBase).Text = Strings.Right(New String("0"c, DirectCast(Me.ctrAlFolio, TextBoxBase).MaxLength) + DirectCast(Me.ctrAlFolio, TextBoxBase).Text.Trim, DirectCast(Me.ctrAlFolio, TextBoxBase).MaxLength)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared change handler: any edit marks the form modified, drops stale lookup data for the
    ''' edited box and recomputes whether Accept is allowed.
    ''' </summary>
    Private Sub ctrTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrTipo.SelectedIndexChanged, ctrAlFolio.TextChanged, ctrDelFolio.TextChanged, ctrAlFecha.ValueChanged, ctrDelFecha.ValueChanged, ctrDelRegistro.TextChanged
        ' As in the lookup handler, the two Nots cancel out, so the body runs only when the
        ' late-bound IsPopupCalendarOpen converts to True.
        If Not CBool(Not sender.IsPopupCalendarOpen) Then
            Me.Modificado = True

            If TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX OrElse
               TypeOf (sender) Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & ML_0436 & FormatNumber(sender.MaxLength, 0)
            End If

            '*** Actualizar la expresión
            Call Me.ChangeNotificación(ML_0112)

            Select Case True
                Case sender Is Me.ctrDelRegistro
                    ' Typing over the account code discards the looked-up record and its name, so
                    ' they come only from a lookup.
                    Me.ctrDelRegistro.Tag = ML_0000

                    Me.ctrNombreDelRegistro.Text = ML_0000
                Case sender Is Me.ctrTipo
                Case sender Is Me.ctrDelFolio
                    '*** Obligar a que la información se recargue
                    DirectCast(Me.ctrDelFolio, TextBoxBase).Tag = Nothing
                Case sender Is Me.ctrAlFolio
                    '*** Obligar a que la información se recargue
                    DirectCast(Me.ctrAlFolio, TextBoxBase).Tag = Nothing
                ' The end date cannot precede the start. For example, moving the start to Mar 1
                ' makes Mar 1 the earliest date ctrAlFecha accepts.
                Case sender Is Me.ctrDelFecha
                    '*** Poner como mínimo la fecha del periodo actual
                    Me.ctrAlFecha.MinDate = DirectCast(Me.ctrDelFecha, DateTimeInput).Value
            End Select

            '*** Habilitar o desabilitar el botón de selección de registros para la aplicación seleccionada 
            Me.ctrAceptar.Enabled = (DirectCast(Me.ctrDelRegistro, TextBoxBase).Text <> ML_0000 AndAlso Not Me.ctrEstatus.Tag Is Nothing AndAlso Me.ctrEstatus.Tag <> ML_0000)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves Accept, Cancel and the four quick date-range buttons, told apart by
    ''' sender.
    ''' </summary>
    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click, ctrAño.Click, ctrMes.Click, ctrSemana.Click, ctrDía.Click
        If Not CBool(Not sender.IsPopupCalendarOpen) Then
            Select Case True
                Case sender Is Me.ctrAceptar
                    Call Me.BloquearControles(True)
                    Call Me.ChangeProgresoControl(True, True)

                    '*** Actualizar la expresión 
                    Call Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Me.Refresh()

                    Me.Cursor = Cursors.WaitCursor

                    '*** Definir el where de los rangos
                    Dim where As String = ML_0000

                    ' Without a name both ranges hold only the code; otherwise code and name are
                    ' joined with ML_0834. Start and end are equal because one account is chosen.
                    If Me.ctrNombreDelRegistro.Text = ML_0000 Then
                        Me.objRetorno.RegistroInicial = DirectCast(Me.ctrDelRegistro, TextBoxBase).Text
                        Me.objRetorno.RegistroFinal = DirectCast(Me.ctrDelRegistro, TextBoxBase).Text
                    Else
                        Me.objRetorno.RegistroInicial = DirectCast(Me.ctrDelRegistro, TextBoxBase).Text & ML_0834 & Me.ctrNombreDelRegistro.Text
                        Me.objRetorno.RegistroFinal = DirectCast(Me.ctrDelRegistro, TextBoxBase).Text & ML_0834 & Me.ctrNombreDelRegistro.Text
                    End If

                    '*** Agregar la clave del movimiento inicial
                    where = ML_0974 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(DirectCast(Me.ctrDelRegistro, TextBoxBase).Text) & ML_0975

                    '*** Agregar las fechas inicial y final 
                    Me.objRetorno.FechaInicial = Me.ctrDelFecha.Value.ToString(ML_0537)
                    Me.objRetorno.FechaFinal = Me.ctrAlFecha.Value.ToString(ML_0537)
                    ' Each filter is either the first clause or appended with a joining prefix;
                    ' the folio bounds below follow the same pattern, and dates are formatted with
                    ' ML_0543.
                    If where = ML_0000 Then
                        where = ML_0976 & Format(Me.ctrDelFecha.Value, ML_0543) & ML_0762 & Format(Me.ctrAlFecha.Value, ML_0543) & ML_0974
                    Else
                        where += ML_0977 & Format(Me.ctrDelFecha.Value, ML_0543) & ML_0762 & Format(Me.ctrAlFecha.Value, ML_0543) & ML_0974
                    End If

                    ' Folio bounds are added only when typed, and the text is passed through
                    ' MySqlHelper.EscapeString before it is concatenated.
                    If DirectCast(Me.ctrDelFolio, TextBoxBase).Text.Trim <> ML_0000 Then
                        If where = ML_0000 Then
                            where = ML_0978 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(DirectCast(Me.ctrDelFolio, TextBoxBase).Text) & ML_0451
                        Else
                            where += ML_0979 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(DirectCast(Me.ctrDelFolio, TextBoxBase).Text) & ML_0975
                        End If
                    End If

                    If DirectCast(Me.ctrAlFolio, TextBoxBase).Text.Trim <> ML_0000 Then
                        If where = ML_0000 Then
                            where = ML_0980 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(DirectCast(Me.ctrAlFolio, TextBoxBase).Text) & ML_0451
                        Else
                            where += ML_0981 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(DirectCast(Me.ctrAlFolio, TextBoxBase).Text) & ML_0975
                        End If
                    End If

                    '*** Obtener los parámetros del estatus
                    Dim params As String = ML_0000

                    ' Each comma-separated identifier in ctrEstatus.Tag is trimmed and becomes one
                    ' term. For example, two statuses give ML_0982 & id1 & ML_0451 & ML_0965 & id2
                    ' & ML_0451, and ML_0983 then closes the group.
                    For Each p As String In Me.ctrEstatus.Tag.ToString.Split(","c)
                        '*** Eliminar los espacios en blanco que puedan llegar
                        p = p.Trim
                        If params = ML_0000 Then
                            params = ML_0982 & p & ML_0451
                        Else
                            params += ML_0965 & p & ML_0451
                        End If
                    Next

                    '*** Validar que si hay estatus sea correcto
                    If params <> ML_0000 Then
                        params += ML_0983
                        If where = ML_0000 Then
                            where = params
                        Else
                            where += ML_0509 & params
                        End If
                    End If

                    ' The final Where always restricts to the working branch code and the selected
                    ' type Id, and appends the composed filters after ML_0442 only when there are
                    ' any.
                    Me.objRetorno.Parámetros.Where = ML_0984 & EstructuraGlobal.SucursalDeTrabajo.Código & ML_0985 & Me.ctrTipo.SelectedItem.Id & ML_0983
                    If where <> ML_0000 Then
                        Me.objRetorno.Parámetros.Where += ML_0442 & where & ML_0983
                    End If

                    Me.objRetorno.Parámetros.OrderBy = ML_0986
                    Me.objRetorno.ConsultaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Nothing)

                    ' State is reset and the controls unlocked before DialogResult is set, because
                    ' setting DialogResult on a modal form closes it.
                    Me.Modificado = False
                    Call Me.DesbloquearControles(True)
                    Call Me.ChangeProgresoControl(False, True)

                    Call Me.ChangeNotificación(ML_0112)
                    Me.Cursor = Cursors.Default

                    '*** Ocultar el formulario
                    Me.DialogResult = DialogResult.Yes
                Case sender Is Me.ctrCancelar
                    Me.DialogResult = DialogResult.Cancel
                Case sender Is Me.ctrDía
                    Me.ctrDelFecha.Value = Now
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrSemana
                    ' Steps back a day at a time to the most recent Monday, today included. For
                    ' example, from a Thursday it steps back three days, and on a Monday it does
                    ' not move.
                    Dim ini As Date = Now
                    While ini.DayOfWeek <> DayOfWeek.Monday
                        ini = ini.AddDays(-1)
                    End While
                    Me.ctrDelFecha.Value = ini
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrMes
                    ' Month button starts the range on day 1 of the current month; all quick
                    ' buttons end the range at the present moment.
                    Me.ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrAño
                    Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                    Me.ctrAlFecha.Value = Now
            End Select
        End If
    End Sub
#End Region


#Region "BackgroundWorker"
    ''' <summary>
    ''' Runs on a worker thread and touches only _Documentos. Success and failure both go back
    ''' through e.Result, so the completion handler never has to read a raised exception.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        '*** Cargar la información del tipo de registrosi
        Dim w As BackgroundWorker.Argumentos = DirectCast(e.Argument, BackgroundWorker.Argumentos)

        '*** Obtener los parámetros del worker
        Try
            '*** Determinar la operacion a realizar
            Select Case w.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Loads the document types with a fixed filter and order; the result is bound
                    ' to ctrTipo only after the worker finishes.
                    Call Me._Documentos.FillRecords(New Parámetros With {.Where = ML_0987, .OrderBy = ML_0988})
            End Select

            w.OperaciónCorrecta = True
            e.Result = w
        Catch ex As Exception
            ' The exception is stored rather than rethrown, so RunWorkerCompleted always receives
            ' an Argumentos object in e.Result.
            w.Excepción = ex
            w.HasExcepción = True
            w.OperaciónCorrecta = False
            e.Result = w
        End Try
    End Sub
    Private Sub ctrBackgroundWorker_WorkRunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Reading e.Result directly works because DoWork catches its own exceptions and always
        ' sets Result.
        Dim w As BackgroundWorker.Argumentos = DirectCast(e.Result, BackgroundWorker.Argumentos)

        '*** Obtener los parámetros del worker
        If w.OperaciónCorrecta Then
            Me.Modificado = False
            Call Me.ChangeProgresoControl(False, True)
            Call Me.DesbloquearControles(True)

            '*** Obtener los parámetros del worker
            Select Case w.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    '*** Cargar los datos en el control
                    Me.ctrTipo.DisplayMember = ML_0334
                    Me.ctrTipo.ValueMember = ML_0333
                    ' DisplayMember and ValueMember are set before DataSource so the binding uses
                    ' them from the start.
                    Me.ctrTipo.DataSource = Me._Documentos

                    ' Selecting the first type gives ctrTipo a SelectedItem, which the folio
                    ' lookup and Accept read through its Id.
                    If Me.ctrTipo.Items.Count > 0 Then Me.ctrTipo.SelectedIndex = 0

                    Me.ctrDelRegistro.Focus()

                    Call Me.ChangeNotificación(ML_0112)
                    Me.Cursor = Cursors.Default
                    ' Returning here skips the Close at the end, so the form closes only when the
                    ' load did not succeed.
                    Return
            End Select
        ElseIf w.HasExcepción Then
            '*** Aquí se pondrán todas las excepciones adicionales
            If TypeOf w.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                '*** Poner la barra de progreso a su estado original
                Call Me.ChangeNotificación(ML_0112)
                Call Me.ChangeProgresoControl(False, True)
                Call Me.DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                ' MySQL errors show this message, and other exceptions show their own text. Both
                ' then fall through to the Close below.
                Call Mensajes.ShowErrorMessage(DirectCast(w.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
            Else
                '*** Poner la barra de progreso a su estado original
                Call Me.ChangeNotificación(ML_0112)
                Call Me.ChangeProgresoControl(False, True)
                Call Me.DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                MessageBox.Show(Me, w.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        ' Without document types there is nothing to filter by, so a failed load resets
        ' DatabaseAcción and closes the form.
        If w.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            '*** Cerrar el formulario actual
            Me.Close()
        End If
    End Sub
#End Region
#End Region


End Class
End Namespace
