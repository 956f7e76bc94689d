' Collects a payment form code and a date in a dialog, and enables Save only once the code
' resolves to a lookup record whose Clave is not Cadena_Vacía. The constructor sizes the form and
' recolors the search button, and Load seeds the code from _FormaDePagoDefault and caps the date
' at the current moment. An empty code opens a modal search. A typed code instead starts the
' background worker, whose completion either accepts a single exact match through
' FormaDePago_RegistroChanged or shows a pick list. FormaDePago_ValueChanged recomputes CanSave
' after each change, and Guardar or Cancelar end the dialog through DialogResult.
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases

Imports DevComponents.DotNetBar.Controls

Namespace Formularios.Especiales
Public Class InformaciónTimbradoPago
    ''' <summary>
    ''' The caller sets this before the form loads; Load copies it into the code box, so an
    ''' assignment made after Load has no effect on the box.
    ''' </summary>
    Public _FormaDePagoDefault As String = Traducción.IdiomaActual.Cadena_Vacía
    ''' <summary>
    ''' Holds the style attribute read in the constructor; when it is Nothing the search button
    ''' keeps its resized image with its original colors.
    ''' </summary>
    Dim _ForeColorChanged As Object = Nothing

    Public Sub New()
        InitializeComponent()

        InicializaControles()

        ' Takes 60% of the working area of the screen that shows the main form, truncated to an
        ' integer; for example 1920 px gives 1152. The height stays at the designer value.
        Dim CenterWidth = CInt(Screen.FromControl(My.Forms.MainForm).WorkingArea.Width * 0.6)
        Dim CenterHeight = Me.Height

        MyBase.Size = New Drawing.Size(CenterWidth, CenterHeight)

        MyBase.StartPosition = FormStartPosition.CenterScreen

        ctrFormaDePago.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.BotónBuscar, 12, 12)

        _ForeColorChanged = MyBase.GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrFormaDePago), Traducción.IdiomaActual.Estilos_ButtonCustomForeColorChanged)

        If _ForeColorChanged IsNot Nothing Then
            ' The attribute is cast to Color, so the style value must hold a Color. ChangeColor
            ' receives transparent black, opaque white, that color and True.
            ctrFormaDePago.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ctrFormaDePago.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(_ForeColorChanged, Drawing.Color), True)
        End If
    End Sub

    ''' <summary>
    ''' Sets the wait cursor; the Shown handler restores it once the form is visible.
    ''' </summary>
    Private Sub InformaciónTimbradoPago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ctrFormaDePago.Text = _FormaDePagoDefault
        ctrFecha.Value = Now
        ' MaxDate takes the same Now value as the date, so no later date or time can be picked.
        ctrFecha.MaxDate = ctrFecha.Value

        ' Save stays disabled until FormaDePago_ValueChanged finds a selected record.
        ctrGuardar.Enabled = False

        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub InformaciónTimbradoPago_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ChangeNotificación()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub InformaciónTimbradoPago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter on the code or name box moves focus like Tab; on the date it sends focus back to
        ' the code box. The key is marked handled in every case.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            Select Case True
                Case Me.ActiveControl Is ctrFormaDePago
                    Me.ProcessTabKey(True)
                    Return
                Case Me.ActiveControl Is ctrFormaDePagoNombre
                    Me.ProcessTabKey(True)
                    Return
                Case Me.ActiveControl Is ctrFecha
                    ctrFormaDePago.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 is suppressed whatever has focus, but it opens the search only while the code box is
    ''' active.
    ''' </summary>
    Private Sub InformaciónTimbradoPago_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                If Me.ActiveControl Is ctrFormaDePago Then
                    ctrFormaDePago.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    Private Sub InformaciónTimbradoPago_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub InformaciónTimbradoPago_NotificaciónChanged(ByVal sMsg As String)

    End Sub

    ''' <summary>
    ''' Each flag enables the item one step along: New drives Save and Guardar, Edit drives Close
    ''' and Cancelar, and Delete through SortBy drive New through Print. A hidden item is always
    ''' disabled.
    ''' </summary>
    Private Sub InformaciónTimbradoPago_ToolBarItemActionChanged(Optional ByVal _ctrToolItemNew As Boolean = True, Optional ByVal _ctrToolItemEdit As Boolean = True, Optional ByVal _ctrToolItemDelete As Boolean = True, Optional ByVal _ctrToolItemSearch As Boolean = True, Optional ByVal _ctrToolItemPrint As Boolean = True, Optional ByVal _ctrTollItemFilter As Boolean = True, Optional ByVal _ctrToolItemSortBy As Boolean = True) Handles MyBase.ToolBarItemActionChange
        ctrToolItemSave.Enabled = _ctrToolItemNew
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = _ctrToolItemEdit
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, _ctrToolItemDelete)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, _ctrToolItemSearch)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, _ctrToolItemPrint)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, _ctrTollItemFilter)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, _ctrToolItemSortBy)
    End Sub

    Private Sub FormaDePago_EsperandoSelección(ByVal sender As Object) Handles ctrFormaDePago.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Called by the control's event and directly with the chosen record as e. A disabled sender
    ''' means the control is being updated by this same method, so the call returns at once.
    ''' </summary>
    Private Sub FormaDePago_RegistroChanged(sender As Object, e As Object) Handles ctrFormaDePago.RegistroChanged
        If sender Is ctrFormaDePago Then
            If Not sender.Enabled Then Exit Sub

            If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Clave <> Traducción.IdiomaActual.Cadena_Vacía Then
                If ctrFormaDePago.Text <> ctrFormaDePago.RegistroSeleccionado.Clave Then
                    ' Disabling the control first makes the TextChanged raised by the next line
                    ' stop early in FormaDePago_ValueChanged. The record is then assigned again
                    ' from e once the text matches its Clave.
                    ctrFormaDePago.Enabled = False
                    ctrFormaDePago.Text = CType(ctrFormaDePago.RegistroSeleccionado.Clave, String)
                    ctrFormaDePago.RegistroSeleccionado = e
                End If

                ctrFormaDePagoNombre.Text = CType(ctrFormaDePago.RegistroSeleccionado.Descripcion, String)
                ctrFormaDePago.Enabled = True

                ctrFecha.Focus()
            Else
                ctrFormaDePago.Text = Traducción.IdiomaActual.Cadena_Vacía
                ctrFormaDePagoNombre.Text = Traducción.IdiomaActual.Cadena_Vacía

                ctrFormaDePago.Focus()

                ChangeNotificación()
                Me.Cursor = Cursors.Default
            End If
        End If

        ' Calling FormaDePago_ValueChanged here recomputes CanSave, because the Text write above
        ' ran while the control was disabled and was skipped there.
        sender.Tag = True
        FormaDePago_ValueChanged(sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A search request from the control follows the same path as a click on its button.
    ''' </summary>
    Private Sub FormaDePago_IniciarBúsqueda(ByVal sender As Object) Handles ctrFormaDePago.IniciarBúsqueda
        If sender Is ctrFormaDePago Then
            ctrFormaDePago.PerformButtonCustomClick()
        End If
    End Sub

    Private Sub ctrRegistro_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrFormaDePago.ButtonCustomClick
        If sender Is ctrFormaDePago AndAlso Not sender.ButtonCustom.Enabled Then Return

        ' The code is trimmed before the check, so "  " counts as empty and opens the modal search
        ' instead of querying.
        If sender Is ctrFormaDePago AndAlso ctrFormaDePago.Text.Trim.Length = 0 Then
            Dim oRegistroSeleccionado As Object = Módulos.Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATFORPAG, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Igual, Traducción.IdiomaActual.CienPorCiento, 0, Traducción.IdiomaActual.Cadena_Vacía)

            If oRegistroSeleccionado IsNot Nothing Then
                ctrFormaDePago.RegistroSeleccionado = oRegistroSeleccionado

                ' FormaDePago_RegistroChanged already calls FormaDePago_ValueChanged, so CanSave
                ' is computed twice on this path with the same result.
                FormaDePago_RegistroChanged(ctrFormaDePago, oRegistroSeleccionado)
                FormaDePago_ValueChanged(sender, EventArgs.Empty)
            End If
        Else
            ' Locking the controls and showing progress come before the query; RunWorkerCompleted
            ' undoes both on success and on failure.
            BloquearControles()

            ChangeProgresoControl(True)

            ChangeNotificación(Constantes.MensajeBuscandoInformación)

            Me.Refresh()

            Dim args As BackgroundWorker.Argumentos = Nothing

            If sender Is ctrFormaDePago Then
                args = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GetFormaDePagoSAT}
            End If

            ' If the worker is busy, no new query starts and the form stays locked until the
            ' running one completes.
            If args IsNot Nothing AndAlso Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(args)
        End If
    End Sub

    ''' <summary>
    ''' Handles GotFocus. For text boxes it shows the length, Cadena_Separador and MaxLength, for
    ''' example 3 typed of 10 allowed, and recalculates the status bar layout only when the panel
    ''' becomes visible.
    ''' </summary>
    Private Sub FormaDePago_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFormaDePago.GotFocus,
                                                                                              ctrFecha.GotFocus
        If (TypeOf sender Is TextBoxX OrElse
            TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX) Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Traducción.IdiomaActual.Cadena_Separador & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the counter when either control loses focus and lays the status bar out again.
    ''' </summary>
    Private Sub FormaDePago_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFormaDePago.LostFocus,
                                                                                             ctrFecha.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Date changes, code text changes and direct calls all come here; a disabled sender returns
    ''' without marking the form modified.
    ''' </summary>
    Private Sub FormaDePago_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFecha.ValueChanged,
                                                                                               ctrFormaDePago.TextChanged
        If Not sender.Enabled Then Exit Sub

        Modificado = True

        If (TypeOf sender Is TextBoxX OrElse
            TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX) Then
            Me.ctrStatusBarCaracteresDisponibles.Text = String.Concat(FormatNumber(sender.Text.Length, 0), Traducción.IdiomaActual.Cadena_Separador, FormatNumber(sender.MaxLength, 0))
        End If

        ChangeNotificación()

        ' Only the code selection decides CanSave, since the date control always holds a value.
        CanSave = (ctrFormaDePago.RegistroSeleccionado IsNot Nothing) AndAlso (ctrFormaDePago.RegistroSeleccionado.Clave <> Traducción.IdiomaActual.Cadena_Vacía)

        ctrGuardar.Enabled = CanSave
    End Sub


    ''' <summary>
    ''' Setting DialogResult ends the modal dialog with Yes for Guardar and Cancel for Cancelar; a
    ''' hidden button does nothing.
    ''' </summary>
    Private Sub ctrToolBarItemSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrGuardar.Click,
                                                                                               ctrCancelar.Click
        If Not sender.Visible Then Exit Sub

        Select Case True
            Case sender Is ctrGuardar
                Me.DialogResult = DialogResult.Yes
                Return
            Case sender Is ctrCancelar
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub


#Region "Procedimientos asíncronos"
    ''' <summary>
    ''' Runs on the worker thread, so the code text is read on the UI thread through Me.Invoke.
    ''' MySqlHelper.EscapeString then escapes it before it is placed inside quotes in the Where
    ''' clause.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim args As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)

        Try
            Select Case args.Operación
                Case BackgroundWorker.OperacionesEnum.GetFormaDePagoSAT
                    args.Resultado = New Database.Módulos.Sat.FormaDePago.Colección()

                    Dim sFormaDePago As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(Me.Invoke(New Func(Of String)(Function() ctrFormaDePago.Text))))

                    ' The filter is built from Cadena_Inicio_Parentesis, the column, Igualdad, the
                    ' quoted code and Cadena_Fin_Paréntesis, and the rows are sorted by that same
                    ' column.
                    args.Resultado.GetData(New ZenriTor.Core.Database.Parámetros() With {.Where = Traducción.IdiomaActual.Cadena_Inicio_Parentesis & ConstantesDatabase.UnidadMedida.ColumnasDefault & Traducción.IdiomaActual.Igualdad & "'" & sFormaDePago & "'" & Traducción.IdiomaActual.Cadena_Fin_Paréntesis,
                                                                                       .OrderBy = ConstantesDatabase.UnidadMedida.ColumnasDefault})
            End Select

            ' A failure is stored in args instead of being rethrown, so RunWorkerCompleted always
            ' finds args in e.Result.
            args.OperaciónCorrecta = True

            e.Result = args
        Catch ex As Exception
            args.Excepción = ex
            args.HasExcepción = True
            args.OperaciónCorrecta = False
            e.Result = args
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim args As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

        ' On success it clears Modificado and unlocks the form before the result is handled, so
        ' any selection made there can mark the form modified again.
        If args.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False)
            DesbloquearControles()

            Select Case args.Operación
                Case BackgroundWorker.OperacionesEnum.GetFormaDePagoSAT
                    If ctrFormaDePago.Text.Length > 0 Then
                        ' Only one row whose Clave equals the typed text is accepted directly.
                        ' Zero rows, several rows or a single row that differs open the pick list
                        ' with Clave and Descripcion columns 100 and 300 wide.
                        If args.Resultado IsNot Nothing AndAlso args.Resultado.Count = 1 AndAlso args.Resultado(0).Clave = ctrFormaDePago.Text Then
                            ctrFormaDePago.RegistroSeleccionado = args.Resultado(0)
                            FormaDePago_RegistroChanged(ctrFormaDePago, ctrFormaDePago.RegistroSeleccionado)
                        Else
                            ctrFormaDePago.MostrarSeleccionarRegistro(args.Resultado, New String() {ConstantesDatabase.SATFORPAG.Clave, ConstantesDatabase.SATFORPAG.Descripcion}, New Integer() {100, 300})
                        End If
                    ElseIf args.Resultado IsNot Nothing Then
                        ctrFormaDePago.MostrarSeleccionarRegistro(args.Resultado, New String() {ConstantesDatabase.SATFORPAG.Clave, ConstantesDatabase.SATFORPAG.Descripcion}, New Integer() {100, 300})
                    End If
            End Select
        ElseIf args.HasExcepción Then
            ' MySQL errors show the database error; any other exception shows its own message.
            ' Both unlock the form and restore the cursor.
            If TypeOf args.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación()
                ChangeProgresoControl(False)
                DesbloquearControles()

                Me.Cursor = Cursors.Default

                Mensajes.ShowErrorMessage(CType(args.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)
            Else
                ChangeNotificación()
                ChangeProgresoControl(False)
                DesbloquearControles()

                Me.Cursor = Cursors.Default

                Mensajes.ShowErrorMessage(args.Excepción, Me, Constantes.MensajeErrorInesperado, True)
            End If
        End If

        ' Checked after both the success and failure branches: a DeletePago operation resets
        ' DatabaseAcción to Select and closes the form.
        If args.Operación = BackgroundWorker.OperacionesEnum.DeletePago Then
            DatabaseAcción = DatabaseAcciónEnum.Select
            Me.Close()
        End If
    End Sub
#End Region
#Region "Procedimientos Síncronos"
#End Region
#Region "Destroyers"
#End Region
End Class
End Namespace
