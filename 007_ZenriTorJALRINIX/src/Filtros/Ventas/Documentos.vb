' Collects the criteria for a sales-document report (customer, movement type, date range, folio
' range, statuses and a serial-number switch) and returns them through objRetorno as a WHERE text,
' the captured dates and the report's base SELECT. On Load the form applies the user's
' permissions, the default dates and a two-item status menu. On Shown it starts the background
' worker, which fills colMovimientos off the UI thread, and the completion handler then binds that
' collection to ctrTipo. Lookups, the Enter and F6 keys and the focus handlers fill and normalize
' the text boxes, and TextChanged enables the accept button only while a status is selected.
' Accepting sets DialogResult to Yes, cancelling sets it to Cancel, and a failed load closes the
' form.
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports DevComponents.DotNetBar
Imports Aplicaciones = ZenriTor.JALRINIX.Módulos.Aplicaciones

Namespace Filtros.Ventas
''' <summary>
''' Dialog whose public objRetorno is filled only when Aceptar is pressed, so a caller should read
''' it only after a Yes dialog result.
''' </summary>
Public Class Documentos
    Inherits CatalogForm

    'Filtros de Documentos por Fecha
    Public objRetorno As Módulos.Aplicaciones.FiltrosReturn = New Módulos.Aplicaciones.FiltrosReturn

    ''' <summary>
    ''' Active movements loaded by the background worker; this collection becomes ctrTipo's data
    ''' source, so the ctrTipo.SelectedItem.Código used by the lookups and by Aceptar comes from its
    ''' elements.
    ''' </summary>
    Private colMovimientos As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Movimientos.Colección = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Movimientos.Colección

    Public Sub New()
        InitializeComponent()

        InicializaControles()

        ' Each lookup box gets the same search icon shrunk to 12 by 12 pixels.
        ctrDelRegistro.ButtonCustom.Image = Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.Resources.buscar_16, 12, 12)
        ctrDelFolio.ButtonCustom.Image = Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.Resources.buscar_16, 12, 12)
        ctrAlFolio.ButtonCustom.Image = Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.Resources.buscar_16, 12, 12)
    End Sub

    Private Sub Documentos_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The wait cursor stays on until the background load finishes, where the completion
        ' handler sets it back to Default.
        Me.Cursor = Cursors.WaitCursor

        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each of the three flags is True when its parameter constant is absent from the user's
        ' action parameters for ClaveAutorizada, and False when it is listed there.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' Both containers are added to the base form's ControlesABloquear list before the Shown
        ' handler calls BloquearControles.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        'Valores por Default
        ctrNombreDelRegistro.Text = ""
        ' The default range runs from January 1 of the current year to the current moment; for
        ' example, on March 10 it is January 1 to March 10, with today's time of day on the end
        ' value.
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ctrAlFecha.Value = Now

        'Menú Popup para el Control de Estatus
        Dim botón1 As DevComponents.DotNetBar.ButtonItem = New DevComponents.DotNetBar.ButtonItem
        ' AutoCheckOnClick toggles the item on each click, and AutoCollapseOnClick False keeps the
        ' popup open, so several statuses can be ticked in one visit.
        botón1.AutoCheckOnClick = True
        botón1.AutoCollapseOnClick = False
        botón1.Text = ImágenStatusActivoItemSmall & EstatusActivo & EtiquetaControlesActivos
        ' ctrEstatus_Click splits this Tag on the bar character, using the first part as the
        ' status value and the second part as the caption when only one item is checked.
        botón1.Tag = EstatusActivo & PrefijoUsarMismoProceso
        ' Starting with only the active item checked makes the active status the initial filter.
        botón1.Checked = True
        ' Every check change on either item rebuilds ctrEstatus.Tag and its caption from all
        ' checked items.
        AddHandler botón1.CheckedChanged, AddressOf ctrEstatus_Click

        Dim botón2 As DevComponents.DotNetBar.ButtonItem = New DevComponents.DotNetBar.ButtonItem
        botón2.AutoCheckOnClick = True
        botón2.AutoCollapseOnClick = False
        botón2.Text = ImágenStatusActivoItemSmall & EstatusCancelado & EtiquetaControlesCancelados
        botón2.Tag = EstatusCancelado & PrefijoUsarMismoProceso
        botón2.Checked = False
        AddHandler botón2.CheckedChanged, AddressOf ctrEstatus_Click

        ctrEstatus.SubItems.Add(botón1)
        ctrEstatus.SubItems.Add(botón2)
        ctrEstatus.Refresh()

        'Aquí dispara los eventos el Switch y se establece el valor por default
        ctrEstatus_Click(botón1, EventArgs.Empty)
        ctrEstatus.Enabled = True

        ' Showing and refreshing here paints the form with its defaults before the Shown handler
        ' locks it and starts the load.
        Me.Show()
        Me.Refresh()
    End Sub


    Private Sub Documentos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The controls stay locked until RunWorkerCompleted unlocks them, so ctrTipo cannot be
        ' used before it has its data source.
        BloquearControles(True)

        'Indicar al Usuario que se está trabajando
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)
        Me.Refresh()

        ' The argument object carries the operation to DoWork and comes back as e.Result, holding
        ' the success flag and any exception.
        Dim argumentos As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' RunWorkerAsync throws InvalidOperationException when the worker is already busy, so this
        ' guard skips a second start.
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(argumentos)
        End If
    End Sub

    Private Sub Documentos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter (character 13) acts as Tab across the filter fields; Handled stops the key's
        ' default handling.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            ' Matches on the active control, not on sender, so the synthetic Enter sent by the
            ' lookup handler moves focus only if the looked-up box is still the active control.
            Select Case True
                Case Me.ActiveControl Is ctrDelRegistro
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTipo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDelFecha
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrAlFecha
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDelFolio
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrAlFolio
                    ' From the last field, focus wraps back to the type selector.
                    ctrTipo.Focus()
            End Select
        End If
    End Sub

    Private Sub Documentos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F6 opens the lookup of whichever search box has focus; SuppressKeyPress keeps the
            ' key from also reaching that box as a KeyPress.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                Select Case True
                    Case Me.ActiveControl Is ctrDelRegistro
                        ctrDelRegistro.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrDelFolio
                        ctrDelFolio.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrAlFolio
                        ctrAlFolio.PerformButtonCustomClick()
                End Select
        End Select
    End Sub

    Private Sub Documentos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Documentos_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub Documentos_ToolBarItemActionChange(ControlName As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Save and Aceptar follow Modificado, and Close and Cancelar follow GrabarRegistro; the
    ''' remaining toolbar items take their argument only when they are visible.
    ''' </summary>
    Private Sub SetMenúToolBar(Optional Modificado As Boolean = True, Optional GrabarRegistro As Boolean = True, Optional NuevoRegistro As Boolean = True, Optional EditarRegistro As Boolean = True,
                               Optional EliminarRegistro As Boolean = True, Optional BuscarRegistro As Boolean = True, Optional ImprimirRegistro As Boolean = True)

        'Menú y Toolbar
        ctrToolItemSave.Enabled = Modificado
        ctrAceptar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = GrabarRegistro
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' A hidden toolbar item is always disabled, whatever argument is passed.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, NuevoRegistro)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, EditarRegistro)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, EliminarRegistro)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, BuscarRegistro)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, ImprimirRegistro)
    End Sub

    ''' <summary>
    ''' sender is used late-bound, so ButtonCustom, Text and RegistroSeleccionado are resolved at
    ''' run time on whichever of the three boxes raised the click.
    ''' </summary>
    Private Sub ctrDelRegistro_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrAlFolio.ButtonCustomClick, ctrDelFolio.ButtonCustomClick, ctrDelRegistro.ButtonCustomClick
        ' A hidden lookup button ignores both clicks and F6, because F6 reaches this same handler
        ' through PerformButtonCustomClick.
        If Not sender.ButtonCustom.Visible Then
            Exit Sub
        End If

        'CustomTextBox
        Select Case True
            Case sender Is ctrDelRegistro
                Dim documento As ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro()
                ' Customer lookup with no extra filter; the instance created above is replaced by
                ' whatever BuscarRegistro returns, and a Nothing result ends the handler.
                documento = BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.VENCLI, ModificadoresSqlEnum.Like,
                                           Nothing,
                                           0,
                                           "", False)
                If documento Is Nothing Then
                    Exit Sub
                End If

                ' An empty code leaves the box untouched; otherwise the code, the selected record
                ' and its fiscal name are stored, and a synthetic Enter moves focus onward.
                If documento.Código <> "" Then
                    sender.Text = documento.Código
                    sender.RegistroSeleccionado = documento
                    ctrNombreDelRegistro.Text = documento.NombreFiscal
                    Documentos_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(13)))
                End If
            Case sender Is ctrDelFolio, sender Is ctrAlFolio
                Dim documento As ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro()
                ' Document lookup limited to the working branch code joined with NumeroCeroText
                ' and to the movement selected in ctrTipo, so ctrTipo must already have a selected
                ' item.
                documento = BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.VENDOC, ModificadoresSqlEnum.Like,
                                           EstructuraGlobal.SucursalDeTrabajo.Código & NumeroCeroText,
                                           CInt(ctrTipo.SelectedItem.Código),
                                           "", False)
                If documento Is Nothing Then
                    Exit Sub
                End If

                If documento.Folio <> "" Then
                    sender.Text = documento.Folio
                    sender.RegistroSeleccionado = documento

                    ' The date range only ever widens here: a from-folio dated before the start
                    ' pulls the start back, and a to-folio dated after the end pushes the end
                    ' forward. With January 1 to today, picking a from-folio dated December 20 of
                    ' last year moves the start to December 20.
                    If sender Is ctrDelFolio Then
                        If documento.Fecha < ctrDelFecha.Value Then
                            ctrDelFecha.Value = documento.Fecha
                        End If
                    Else
                        If documento.Fecha > ctrAlFecha.Value Then
                            ctrAlFecha.Value = documento.Fecha
                        End If
                    End If

                    ' Choosing a from-folio while the to-folio is empty gives a one-document
                    ' range; the to-folio keeps that record in Tag rather than
                    ' RegistroSeleccionado, and the end date widens to cover it.
                    If (sender Is ctrDelFolio AndAlso ctrAlFolio.Text = "") Then
                        ctrAlFolio.Text = documento.Folio

                        ctrAlFolio.Tag = documento
                        ctrAlFolio.Text = documento.Folio
                        If documento.Fecha > ctrAlFecha.Value Then
                            ctrAlFecha.Value = documento.Fecha
                        End If
                    End If
                    Documentos_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(13)))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds ctrEstatus.Tag from the checked items in menu order. With one item checked, Tag is
    ''' its status value and the caption uses the second part of its Tag. With both checked, Tag and
    ''' caption each become the first value, the separator and the second value. With none checked,
    ''' Tag is empty and the caption shows EtiquetaValorTodos.
    ''' </summary>
    Private Sub ctrEstatus_Click(sender As Object, e As EventArgs)
        'Verificar Múltiples Estatus
        Dim estatusMúltiples As String = ""
        Dim etiquetaEstatusMúltiples As String = ""

        For Each objEstatus As DevComponents.DotNetBar.ButtonItem In ctrEstatus.SubItems
            If objEstatus.Checked Then
                If etiquetaEstatusMúltiples = "" Then
                    estatusMúltiples = objEstatus.Tag.ToString().Split("|"c)(0)
                    etiquetaEstatusMúltiples = objEstatus.Tag.ToString().Split("|"c)(1)
                Else
                    ' From the second checked item on, the caption drops the label and is rebuilt
                    ' as the list of values, so it matches Tag.
                    etiquetaEstatusMúltiples = estatusMúltiples
                    estatusMúltiples &= EtiquetaSeparadorElementosHTML & objEstatus.Tag.ToString().Split("|"c)(0)
                    etiquetaEstatusMúltiples &= EtiquetaSeparadorElementosHTML & objEstatus.Tag.ToString().Split("|"c)(0)
                End If
            End If
        Next
        ' ctrAceptar_Click later splits this Tag on commas and trims each piece, and TextChanged
        ' enables Aceptar only while the Tag is non-empty.
        ctrEstatus.Tag = estatusMúltiples
        If etiquetaEstatusMúltiples = "" Then etiquetaEstatusMúltiples = EtiquetaValorTodos
        ctrEstatus.Text = ImágenStatusItemSmall & etiquetaEstatusMúltiples & ElipsisHTML

        'Lanza el evento de cambios para habilitar el botón de Aceptar
        ctrDelRegistro_TextChanged(ctrEstatus, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' For text boxes, shows the current length against MaxLength in the status bar; RecalcLayout
    ''' runs only when the panel first becomes visible, not on every focus change.
    ''' </summary>
    Private Sub ctrDelRegistro_GotFocus(sender As Object, e As EventArgs) Handles ctrTipo.GotFocus, ctrAlFolio.GotFocus, ctrDelFolio.GotFocus, ctrAlFecha.GotFocus, ctrDelFecha.GotFocus, ctrDelRegistro.GotFocus, ctrEstatus.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & TerminoDisponibles & FormatNumber(sender.MaxLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter when any filter field loses focus, then normalizes the folio
    ''' boxes.
    ''' </summary>
    Private Sub ctrDelRegistro_LostFocus(sender As Object, e As EventArgs) Handles ctrTipo.LostFocus, ctrAlFolio.LostFocus, ctrDelFolio.LostFocus, ctrAlFecha.LostFocus, ctrDelFecha.LostFocus, ctrDelRegistro.LostFocus, ctrEstatus.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If

        If sender Is ctrDelFolio AndAlso ctrDelFolio.Text.Trim() <> "" Then
            ' Left-pads the trimmed folio with zeros to MaxLength. With MaxLength 6, "42" becomes
            ' "000042", and text longer than MaxLength keeps only its last MaxLength characters.
            ctrDelFolio.Text = Strings.Right(New String("0"c, ctrDelFolio.MaxLength) & ctrDelFolio.Text.Trim(), ctrDelFolio.MaxLength)

            ' An empty to-folio takes the padded from-folio, so a single folio is the default
            ' range.
            If ctrAlFolio.Text = "" Then
                ctrAlFolio.Text = ctrDelFolio.Text
            End If
        ElseIf sender Is ctrAlFolio AndAlso ctrAlFolio.Text.Trim() <> "" Then
            ctrAlFolio.Text = Strings.Right(New String("0"c, ctrAlFolio.MaxLength) & ctrAlFolio.Text.Trim(), ctrAlFolio.MaxLength)
        End If
    End Sub

    ''' <summary>
    ''' Only changes made while the sender has focus count. Edits made by code (lookups, folio
    ''' padding, date shortcuts, or ctrEstatus_Click passing ctrEstatus) exit here unless that
    ''' control happens to be focused.
    ''' </summary>
    Private Sub ctrDelRegistro_TextChanged(sender As Object, e As EventArgs) Handles ctrTipo.SelectedIndexChanged, ctrAlFolio.TextChanged, ctrDelFolio.TextChanged, ctrAlFecha.ValueChanged, ctrDelFecha.ValueChanged, ctrDelRegistro.TextChanged
        If Not sender.Focused Then
            Exit Sub
        End If

        ' Modificado marks unsaved filter edits; Aceptar resets it to False once objRetorno is
        ' filled.
        Modificado = True

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & TerminoDisponibles & FormatNumber(sender.MaxLength, 0)

        ChangeNotificación(MensajeListoParaIniciarOperacion)

        Select Case True
            Case sender Is ctrDelRegistro
                ' Typing over the customer code discards the looked-up name, so RegistroInicial
                ' and RegistroFinal fall back to the bare code.
                ctrDelRegistro.Tag = ""
                ctrNombreDelRegistro.Text = ""
            Case sender Is ctrTipo

            Case sender Is ctrDelFolio
                ' Editing a folio by hand clears its Tag, which for the to-folio may hold the
                ' record set by the from-folio lookup.
                ctrDelFolio.Tag = Nothing
            Case sender Is ctrAlFolio
                ctrAlFolio.Tag = Nothing
            Case sender Is ctrDelFecha
                ' Keeps the end date from going before the start date; this runs only for user
                ' edits, so the date shortcuts do not move MinDate.
                ctrAlFecha.MinDate = ctrDelFecha.Value
        End Select

        ' Aceptar is enabled only while at least one status is selected.
        ctrAceptar.Enabled = (ctrEstatus.Tag IsNot Nothing AndAlso ctrEstatus.Tag <> "")
    End Sub

    ''' <summary>
    ''' One handler serves accept, cancel and the four date shortcuts; a disabled sender does
    ''' nothing.
    ''' </summary>
    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click, ctrAño.Click, ctrMes.Click, ctrSemana.Click, ctrDía.Click
        If Not sender.Enabled Then
            Exit Sub
        End If

        Select Case True
            Case sender Is ctrAceptar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)
                Me.Refresh()
                Me.Cursor = Cursors.WaitCursor

                Dim condición As String = ""

                ' Both ends of the customer range hold the same value: either the code alone or
                ' the code joined with the name.
                If ctrNombreDelRegistro.Text = "" Then
                    objRetorno.RegistroInicial = ctrDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text
                Else
                    objRetorno.RegistroInicial = ctrDelRegistro.Text & "" & ctrNombreDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text & "" & ctrNombreDelRegistro.Text
                End If

                ' Each filter joins condición only when it has a value, and typed values pass
                ' through EscaparValorSql before being placed in the text.
                If ctrDelRegistro.Text.Trim() <> "" Then
                    condición = "" & EscaparValorSql(ctrDelRegistro.Text) & ""
                End If

                objRetorno.FechaInicial = ctrDelFecha.Value.ToString("")
                objRetorno.FechaFinal = ctrAlFecha.Value.ToString("")

                ' Both branches append the date range, so it is always part of condición.
                If condición = "" Then
                    condición = "" & Format(ctrDelFecha.Value, "") & "" & Format(ctrAlFecha.Value, "") & ""
                Else
                    condición = condición & "" & Format(ctrDelFecha.Value, "") & "" & Format(ctrAlFecha.Value, "") & ""
                End If

                ' The folio bounds are added independently, so either end may be used alone.
                If ctrDelFolio.Text.Trim() <> "" Then
                    If condición = "" Then
                        condición = "" & EscaparValorSql(ctrDelFolio.Text) & ""
                    Else
                        condición = condición & "" & EscaparValorSql(ctrDelFolio.Text) & ""
                    End If
                End If

                If ctrAlFolio.Text.Trim() <> "" Then
                    If condición = "" Then
                        condición = "" & EscaparValorSql(ctrAlFolio.Text) & ""
                    Else
                        condición = condición & "" & EscaparValorSql(ctrAlFolio.Text) & ""
                    End If
                End If

                Dim estatus As String = ""
                ' Each comma-separated status from ctrEstatus.Tag is trimmed and appended to a
                ' single status fragment, which joins condición when it is non-empty.
                For Each valor As String In ctrEstatus.Tag.ToString().Split(","c)
                    valor = valor.Trim()
                    If estatus = "" Then
                        estatus = "" & valor & ""
                    Else
                        estatus = estatus & "" & valor & ""
                    End If
                Next

                If estatus <> "" Then
                    estatus &= ""
                    If condición = "" Then
                        condición = estatus
                    Else
                        condición = condición & "" & estatus
                    End If
                End If

                ' The WHERE text always starts with the working branch code and the selected
                ' movement code, and the built condition is appended after them.
                objRetorno.Parámetros.Where = "" & EstructuraGlobal.SucursalDeTrabajo.Código & "" & ctrTipo.SelectedItem.Código & ""
                If condición <> "" Then
                    objRetorno.Parámetros.Where = objRetorno.Parámetros.Where & "" & condición & ""
                End If
                objRetorno.Parámetros.GroupBy = ""
                objRetorno.Parámetros.OrderBy = ""
                ' The SELECT comes from the document-lines record class, called with Nothing as
                ' its argument.
                objRetorno.ConsultaSql = ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Nothing)
                objRetorno.IncluirNúmerosDeSerie = ctrIncluirSeries.Value

                ' The form is unlocked and Modificado is cleared before DialogResult is set to
                ' Yes.
                Modificado = False
                DesbloquearControles(True)
                ChangeProgresoControl(False, True)
                ChangeNotificación(MensajeListoParaIniciarOperacion)
                Me.Cursor = Cursors.Default

                DialogResult = DialogResult.Yes
            Case sender Is ctrCancelar
                DialogResult = DialogResult.Cancel
            Case sender Is ctrDía
                ctrDelFecha.Value = Now
                ctrAlFecha.Value = Now
            Case sender Is ctrSemana
                ' Walks back one day at a time to Monday and keeps the current time of day; on a
                ' Thursday it steps back three days, and on a Monday the loop does not run.
                Dim startDate As Date = Now
                'Retroceder el Día
                While startDate.DayOfWeek <> DayOfWeek.Monday
                    startDate = startDate.AddDays(-1)
                End While
                ctrDelFecha.Value = startDate
                ctrAlFecha.Value = Now
            Case sender Is ctrMes
                'Filtrar por Mes
                ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                ctrAlFecha.Value = Now
            Case sender Is ctrAño
                'Filtrar por Año
                ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                ctrAlFecha.Value = Now
        End Select
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes, so O'Brien\ becomes O''Brien\\. Neither replacement
    ''' produces the other's character, so the order of the two does not change the result.
    ''' </summary>
    Private Function EscaparValorSql(valor As String) As String
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs on the worker thread and touches only colMovimientos; ctrTipo is bound to that
    ''' collection later, on the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            Select Case argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Loads only active movements, ordered by movement; the triple-brace names are
                    ' passed to FillRecords as written.
                    colMovimientos.FillRecords(New ZenriTor.Core.Database.Parámetros() With {.Where = "{{{Activo}}} = 1",
                                                                                            .OrderBy = "{{{Movimiento}}}"
                                                                                            })
            End Select

            ' Every outcome, success or exception, leaves the same argument object in e.Result, so
            ' RunWorkerCompleted can always cast it and read Operación.
            argumentos.OperaciónCorrecta = True
            e.Result = argumentos
        Catch ex As Exception
            'Aquí se debe controla los errores ocurridos a través de eventos y condiciones
            argumentos.Excepción = ex
            argumentos.HasExcepción = True
            argumentos.OperaciónCorrecta = False
            e.Result = argumentos
        End Try
    End Sub

    ''' <summary>
    ''' On success the loading path binds ctrTipo and returns early. Every failure restores the
    ''' screen, reports the error and falls through to the final block, which closes the form after
    ''' a failed load.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim resultados As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)

        If resultados.OperaciónCorrecta Then
            Modificado = False

            'Ocultar la Barra de Progreso
            ChangeProgresoControl(False, True)

            'Desbloquear los Controles
            DesbloquearControles(True)


            Select Case resultados.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Cargar la información de los Movimientos
                    ctrTipo.DisplayMember = "Text"
                    ctrTipo.ValueMember = "Código"
                    ctrTipo.DataSource = colMovimientos
                    If ctrTipo.Items.Count > 0 Then
                        ctrTipo.SelectedIndex = 0
                    End If

                    ' Focus goes to the customer box, the first field in the Enter sequence.
                    ctrDelRegistro.Focus()

                    'Notificación
                    ChangeNotificación(MensajeListoParaIniciarOperacion)

                    'Cursor Normal
                    Me.Cursor = Cursors.Default
                    ' Leaving here keeps a successful load from reaching the Close call at the
                    ' end.
                    Exit Sub
            End Select
        Else
            If resultados.HasExcepción Then
                ' MySQL errors are shown through the error dialog. Any other failure restores the
                ' screen and shows its message, and the dialog then closes below.
                If TypeOf resultados.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    'Notificación
                    ChangeNotificación(MensajeListoParaIniciarOperacion)

                    'Ocultar la Barra de Progreso
                    ChangeProgresoControl(False, True)

                    'Desbloquear los Controles
                    DesbloquearControles(True)

                    'Cursor Normal
                    Me.Cursor = Cursors.Default

                    ' The MySQL exception goes to the shared error dialog, with
                    ' MensajeErrorInesperado as its message.
                    ShowErrorMessage(DirectCast(resultados.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado)
                Else
                    'Notificación
                    ChangeNotificación(MensajeListoParaIniciarOperacion)

                    'Ocultar la Barra de Progreso
                    ChangeProgresoControl(False, True)

                    'Desbloquear los Controles
                    DesbloquearControles(True)

                    'Cursor Normal
                    Me.Cursor = Cursors.Default

                    MessageBox.Show(Me, resultados.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        ' The loading operation reaches this point only when it failed, since success exits
        ' earlier; DatabaseAcción is reset to Ninguna before the form closes.
        If resultados.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Ninguna

            Me.Close()
        End If
    End Sub
End Class
End Namespace
