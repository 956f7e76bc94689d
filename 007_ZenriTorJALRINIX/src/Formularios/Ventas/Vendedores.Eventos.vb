' Event handlers for the Vendedores catalog form: they react to edits, save the record shown on
' screen and run the database work on a background worker. Focus and value-change handlers show a
' character counter, mark the form as modified and recompute CanSave, which enables the save
' button. The save click copies every control into objRegistro on the UI thread, then queues a
' GrabandoInformación request on ctrSaveWorker. DoWork runs the request picked by
' Argumentos.Operación and DatabaseAcción, and RunWorkerCompleted resets the UI for that
' operation. objRegistro, DatabaseAcción, FormularioAcción and Modificado are shared by all three
' stages, so objRegistro must be filled before RunWorkerAsync.
Imports Ag = ZenriTor.ApplicationServices
Imports System.ComponentModel
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core

Namespace Formularios.Ventas
Partial Public Class Vendedores
    Inherits CatalogForm

#Region "Eventos"

    ''' <summary>
    ''' Only text and password boxes show the counter, written as current length, separator,
    ''' MaxLength; 12 characters in a box limited to 40 gives 12, the separator, then 40. Any other
    ''' control type leaves the pane as it was.
    ''' </summary>
    Private Sub ctrControles_Enter(ByVal sender As Object, ByVal e As EventArgs)

        If TypeOf sender Is TextBoxX OrElse
                TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = _
                FormatNumber(sender.Text.Length, 0) &
                StatusBarMensajes.Separador_General &
                FormatNumber(sender.MaxLength, 0)

            ' The pane is shown and the status bar re-laid out only when it was hidden, so moving
            ' between text boxes does not repeat the layout pass.
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the counterpart of the Enter handler: leaving any wired control hides the pane and
    ''' re-flows the status bar if the pane was visible.
    ''' </summary>
    Private Sub ctrControles_Leave(ByVal sender As Object, ByVal e As EventArgs)

        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrControles_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' Bloqueado is read late-bound, so every control wired to this handler must expose it.
        ' While it is true, nothing here runs: the form is not marked modified and the save button
        ' is left alone.
        If Not CBool(sender.Bloqueado) Then

            Modificado = True

            If TypeOf sender Is TextBoxX OrElse
                TypeOf sender Is PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text =
                    FormatNumber(sender.Text.Length, 0) &
                    StatusBarMensajes.Separador_General &
                    FormatNumber(sender.MaxLength, 0)
            End If

            ' The postal code's custom button is enabled only for a positive value; 0 or an empty
            ' value disables it.
            ctrDomicilioCódigoPostal.ButtonCustom.Enabled = CType(ctrDomicilioCódigoPostal.Value, Integer) > 0

            ' Only a change to the postal code itself, with the global automatic-colonia parameter
            ' on, overwrites the colonia text with ColoniaPred.
            If sender Is ctrDomicilioCódigoPostal AndAlso EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente Then
                ctrDomicilioColonia.Text = ColoniaPred
            End If

            ChangeNotificación(String.Format(ContieneDatosSinGuardarMsg, MsgSaveInstruction)) ')Notificar que el formulario contiene datos y puede ser guardado
            CanSave = CanEdit AndAlso
                FormularioAcción = FormularioAcciónEnum.EdicionDeRegistro 'Habilitar el permiso para guardar el formulario de acuerdo con el permiso de edición y la acción del formulario
            ' Each following step ANDs into CanSave, so saving needs all of these: edit
            ' permission, EdicionDeRegistro mode, a name that is not blank after Trim (spaces
            ' alone fail), and both phone boxes valid.
            CanSave = CanSave AndAlso ctrNombre.Text.Trim.Length > 0
            CanSave = CanSave AndAlso ctrTeléfono1.IsValid AndAlso
                ctrTeléfono2.IsValid 'Habilitar el permiso para grabar, si esta lleno el nombre
            ctrSaveBar.Enabled = CanSave 'Habilitar o deshabilitar el botón que invoca a guardar el formulario, de acuerdo con el valor de la propiedad CanSave}
        End If
    End Sub

    ''' <summary>
    ''' The save and cancel bar items share this handler and are told apart by reference. An item
    ''' whose Bloqueado is true is ignored.
    ''' </summary>
    Private Sub ctrSaveBar_ItemClick(ByVal sender As Object, ByVal e As EventArgs)
        If Not CBool(sender.Bloqueado) Then

            If sender Is ctrSaveBar Then
                ' Controls are locked and progress shown before the worker starts, so nothing can
                ' be edited mid-save. RunWorkerCompleted unlocks them in both the success and the
                ' exception branch.
                BloquearControles(True)

                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)
                Refresh()

                ' A new Registro is created only when none is loaded, taking its code from the
                ' trimmed code box. Otherwise the loaded record is overwritten in place and keeps
                ' its code.
                If objRegistro Is Nothing Then
                    objRegistro = New Registro With {.Código = ctrCódigo.Text.Trim}
                End If

                With objRegistro
                    .Nombre = ctrNombre.Text
                    .Domicilio.Calle = ctrDomicilioCalle.Text
                    .Domicilio.NúmeroExterior = ctrDomicilioNúmeroExterior.Text
                    .Domicilio.NúmeroInterior = ctrDomicilioNúmeroInterior.Text
                    .Domicilio.Colonia = ctrDomicilioColonia.Text
                    ' The numeric postal code is turned into text with the format pattern returned
                    ' by Ag.GetFormatoCodigoPostal.
                    .Domicilio.CódigoPostal =
                        Strings.Format(CType(ctrDomicilioCódigoPostal.Value, Integer), Ag.GetFormatoCodigoPostal())
                    .Domicilio.Ciudad = ctrDomicilioCiudad.Text
                    .Domicilio.Municipio = ctrDomicilioMunicipio.Text
                    .Domicilio.Estado = ctrDomicilioEstado.Text
                    .Domicilio.País = ctrDomicilioPaís.Text
                    .Teléfono1 = ctrTeléfono1.Text
                    .Teléfono2 = ctrTeléfono2.Text
                    .SucursalParaAplicaciones = ctrSucursalParaAplicaciones.Text
                    ' The password is stored only in encrypted form, produced by CifrarAscii with
                    ' the global security string as key.
                    .ContraseñaParaAplicaciones =
                        Core.Funciones.Seguridad.CifrarAscii(ctrContraseñaParaAplicaciones.Text,
                                                             EstructuraGlobal.CadenaDeSeguridad)
                End With

                Dim objArgumentos As New Argumentos With
                        {
                        .Operación = OperacionesEnum.GrabandoInformación
                        }

                ' BackgroundWorker throws if RunWorkerAsync is called while it is busy, so the
                ' call is skipped in that case.
                If Not ctrSaveWorker.IsBusy Then
                    ctrSaveWorker.RunWorkerAsync(objArgumentos)
                End If

            ElseIf sender Is ctrCancelBar Then
                ' Setting DialogResult closes the form when it is shown as a dialog.
                DialogResult = DialogResult.Cancel
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. Any exception is caught and stored in Argumentos, so the completion
    ''' handler always finds its result in e.Result and never reads e.Error.
    ''' </summary>
    Private Sub ctrSaveWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)


        ' The Argumentos object goes in as e.Argument and comes back as e.Result. Resultado
        ' carries the data each operation returns.
        Dim objArgumentos As Argumentos = CType(e.Argument, Argumentos)
        Try
            Select Case objArgumentos.Operación
                Case OperacionesEnum.GetSiguienteFolio
                    objArgumentos.Resultado = Registro.GetSiguienteCódigo()
                Case OperacionesEnum.GetRegistro
                    ' An empty code loads the whole collection without a filter. In Agregar mode
                    ' the filter matches the code exactly, to test whether it is already taken.
                    ' Other modes build a filter that uses the code twice, with ordering. The code
                    ' is passed through MySqlHelper.EscapeString so quotes in it cannot break the
                    ' string literal.
                    If ctrCódigo.Text.Length = 0 Then
                        objArgumentos.Resultado = New Colección
                        objArgumentos.Resultado.Get()
                    ElseIf DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                        objArgumentos.Resultado = New Colección
                        objArgumentos.Resultado.Get(New Parámetros With
                                    {
                                        .Where =
                                            My.Resources.CodigoPorIgual &
                                            MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) &
                                            My.Resources.AcentoSimple
                                    })
                    Else
                        objArgumentos.Resultado = New Colección
                        objArgumentos.Resultado.Get(
                            New Parámetros With
                                {
                                .Where =
                                    My.Resources.CodigoPorIgual &
                                    MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) &
                                    My.Resources.AcentoSimple _
                                    & My.Resources.CodigoPorDiferente &
                                    MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) &
                                    My.Resources.AcentoSimple,
                                .OrderBy = My.Resources.CodigoPorOrden
                                })
                    End If
                ' Saving adds or updates according to DatabaseAcción. Any other action writes
                ' nothing, yet still ends as a successful operation.
                Case OperacionesEnum.GrabandoInformación
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            objRegistro.AddRecord()

                        Case DatabaseAcciónEnum.Editar
                            objRegistro.UpdateRecord()
                    End Select
                Case OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()
                ' Loading and notification requests do no database work here; their UI steps
                ' happen in RunWorkerCompleted.
                Case OperacionesEnum.CargandoInformación
                Case OperacionesEnum.CargandoNotificaciones
            End Select
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos
        Catch ex As Exception
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

    Private Sub ctrSaveWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' DoWork catches every exception, so e.Result always holds the Argumentos and the success
        ' flag decides which branch runs.
        Dim objArgumentos As Argumentos = CType(e.Result, Argumentos)
        ' Every successful operation first clears Modificado, hides the progress control and
        ' unlocks the controls, before the operation-specific handling.
        If objArgumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case objArgumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    ' With a pending action, the form is reset by switching to AgregarRegistro,
                    ' configuring, clearing, and then configuring again for BusquedaDeRegistro.
                    ' Exit Sub skips the deletion check at the end of the handler.
                    If DatabaseAcción <> DatabaseAcciónEnum.None Then
                        FormularioAcción = FormularioAcciónEnum.AgregarRegistro
                        ConfigurarControles()
                        LimpiarControles()

                        FormularioAcción = FormularioAcciónEnum.BusquedaDeRegistro
                        ConfigurarControles()
                    Else
                        ctrCódigo.Enabled = False
                    End If

                    ChangeNotificación(MensajeEstadoListo)
                    Me.Cursor = Cursors.Default
                    If ctrCódigo.Enabled Then
                        ctrCódigo.Focus()
                    End If
                    Exit Sub

                Case OperacionesEnum.CargandoNotificaciones

                Case OperacionesEnum.GrabandoInformación
                    ' After a save, the same two-step configuration returns the form to search
                    ' mode with the code box focused.
                    FormularioAcción = FormularioAcciónEnum.AgregarRegistro
                    ConfigurarControles()

                    FormularioAcción = FormularioAcciónEnum.BusquedaDeRegistro
                    ConfigurarControles()

                    ChangeNotificación(MensajeEstadoListo)
                    Me.Cursor = Cursors.Default

                    ctrCódigo.Focus()

                Case OperacionesEnum.EliminandoInformación
                    FormularioAcción = FormularioAcciónEnum.AgregarRegistro
                    ConfigurarControles()

                    FormularioAcción = FormularioAcciónEnum.BusquedaDeRegistro
                    ConfigurarControles()

                    ChangeNotificación(MensajeEstadoListo)
                    Me.Cursor = Cursors.Default

                    ctrCódigo.Focus()

                Case OperacionesEnum.GetSiguienteFolio
                    ' An empty next-code result starts the sequence at the first code: MaxLength
                    ' minus 1 zeros followed by 1. With a MaxLength of 5 this gives 00001. Both
                    ' paths then enter edit mode and focus the name.
                    If objArgumentos.Resultado.ToString.Length > 0 Then
                        ctrCódigo.Text = objArgumentos.Resultado.ToString
                        ctrCódigo.Focus()

                        FormularioAcción = FormularioAcciónEnum.EdicionDeRegistro
                        ConfigurarControles()

                        ChangeNotificación(MensajeEstadoListo)
                        Me.Cursor = Cursors.Default

                        ctrNombre.Focus()
                    Else
                        ctrCódigo.Text = New String("0"c, ctrCódigo.MaxLength - 1) & 1
                        ctrCódigo.Focus()

                        FormularioAcción = FormularioAcciónEnum.EdicionDeRegistro
                        ConfigurarControles()

                        ChangeNotificación(MensajeEstadoListo)
                        Me.Cursor = Cursors.Default

                        ctrNombre.Focus()
                    End If

                Case OperacionesEnum.GetRegistro
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            ' In Agregar mode, no match means the code is free and editing starts.
                            ' A match shows the already-exists message and resets the form to
                            ' search.
                            If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Count = 0 Then
                                FormularioAcción = FormularioAcciónEnum.EdicionDeRegistro
                                ConfigurarControles()

                                ChangeNotificación(MensajeEstadoListo)
                                Me.Cursor = Cursors.Default

                                ctrNombre.Focus()
                            Else
                                ShowRegistroYaExiste(CatalogoCodigoCol, Me, True, 0)
                                FormularioAcción = FormularioAcciónEnum.AgregarRegistro
                                ConfigurarControles()

                                FormularioAcción = FormularioAcciónEnum.BusquedaDeRegistro
                                ConfigurarControles()

                                ChangeNotificación(MensajeEstadoListo)
                                Me.Cursor = Cursors.Default

                                ctrCódigo.Focus()
                            End If
                        Case DatabaseAcciónEnum.Irse
                            ' A single result whose Código equals the typed text is selected
                            ' directly and loaded through ctrControl_RegistroSeleccionado. Several
                            ' or partial matches open the finder with code and name columns 100
                            ' and 300 wide, and no match shows the not-exists message. An empty
                            ' code lists the whole collection in the finder.
                            If ctrCódigo.Text.Length > 0 Then
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Count = 0 Then
                                    ShowRegistroNoExiste(CatalogoCodigoCol, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.AgregarRegistro
                                    ConfigurarControles()

                                    FormularioAcción = FormularioAcciónEnum.BusquedaDeRegistro
                                    ConfigurarControles()

                                    ChangeNotificación(MensajeEstadoListo)
                                    Me.Cursor = Cursors.Default

                                    ctrCódigo.Focus()
                                ElseIf objArgumentos.Resultado IsNot Nothing AndAlso
                                        objArgumentos.Resultado.Count = 1 AndAlso
                                        objArgumentos.Resultado(0).Código = ctrCódigo.Text Then
                                    ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                    ctrControl_RegistroSeleccionado(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                Else
                                    ctrCódigo.ShowFinderDialog(
                                        objArgumentos.Resultado,
                                        New String() {CatalogoCodigoCol, CatalogoNombreCol},
                                        New Integer() {100, 300}
                                        )
                                End If
                            Else
                                ctrCódigo.ShowFinderDialog(
                                    objArgumentos.Resultado,
                                    New String() {CatalogoCodigoCol, CatalogoNombreCol},
                                    New Integer() {100, 300}
                                    )
                            End If
                        ' Editar follows the same rules as Irse, except that with an empty code
                        ' the finder opens only when a result collection exists.
                        Case DatabaseAcciónEnum.Editar
                            If ctrCódigo.Text.Length > 0 Then
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Count = 0 Then
                                    ShowRegistroNoExiste(CatalogoCodigoCol, Me, True, 0)

                                    FormularioAcción = FormularioAcciónEnum.AgregarRegistro
                                    ConfigurarControles()

                                    FormularioAcción = FormularioAcciónEnum.BusquedaDeRegistro
                                    ConfigurarControles()

                                    ChangeNotificación(MensajeEstadoListo)
                                    Me.Cursor = Cursors.Default

                                    ctrCódigo.Focus()
                                ElseIf objArgumentos.Resultado IsNot Nothing AndAlso
                                        objArgumentos.Resultado.Count = 1 AndAlso
                                        objArgumentos.Resultado(0).Código = ctrCódigo.Text Then
                                    ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                    ctrControl_RegistroSeleccionado(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                Else
                                    ctrCódigo.ShowFinderDialog(
                                        objArgumentos.Resultado,
                                        New String() {CatalogoCodigoCol, CatalogoNombreCol},
                                        New Integer() {100, 300}
                                        )
                                End If
                            ElseIf objArgumentos.Resultado IsNot Nothing Then
                                ctrCódigo.ShowFinderDialog(
                                    objArgumentos.Resultado,
                                    New String() {CatalogoCodigoCol, CatalogoNombreCol},
                                    New Integer() {100, 300}
                                    )
                            End If
                    End Select
            End Select
        ElseIf objArgumentos.HasExcepción Then 'Si hay un error
            ' MySQL errors and any other exception unlock the form, restore the ready status and
            ' show a message box.
            If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación(MensajeEstadoListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Me.Cursor = Cursors.Default

                ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException),
                                 Me, MensajeErrorInesperado, True, MessageBoxButtons.OK,
                                 MessageBoxDefaultButton.Button1, False, Ag.GetNombreApp, True, Nothing, 0)
            Else
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                ChangeNotificación(MensajeEstadoListo)
                Me.Cursor = Cursors.Default
                ShowErrorMessage(objArgumentos.Excepción, Me, MensajeErrorInesperado)
            End If
        End If
        ' After a delete, whether it succeeded or failed, DatabaseAcción returns to None and the
        ' form closes.
        If objArgumentos.Operación = OperacionesEnum.EliminandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.None
            Close()
        End If
    End Sub

#End Region

End Class
End Namespace
