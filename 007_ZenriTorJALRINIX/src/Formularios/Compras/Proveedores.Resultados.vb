' Handles the end of background database work for the supplier catalog form. The worker hands back
' an Argumentos object with the operation kind, a success flag, a result and any exception. On
' success the form is unlocked, and the code branches on the operation: it resets the form, fills
' in the next key, or matches a typed key, name, account or currency against the returned rows.
' The shared fields DatabaseAcción and FormularioAcción decide how a result is read and how the
' form is cleared. A lookup that returns one row whose key equals the typed text is selected and
' sent back through TerminoOperación; any other result is listed in that text box's picker.
Imports System.ComponentModel
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.FElectronica
Imports ZenriTor.Core.FElectronica.CFDI33
Imports ZenriTor.Core.FElectronica.CartaPorte
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Office.Excel
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Módulos
Imports CFDI4_VB
Imports System.ServiceModel
Imports CFDV4 = CFDI4_VB.CFDv4

Namespace Formularios.Compras
Partial Public Class Proveedores
    Inherits CatalogForm

#Region "BackgroundWorker"

    Private Sub TerminoOperación(sender As Object, e As RunWorkerCompletedEventArgs)
        ' e.Result must hold an Argumentos; the conversion is implicit, so any other type throws
        ' here before a control is unlocked.
        Dim args As Argumentos = e.Result
        ' On success the form is marked unchanged and unlocked first, so every branch below starts
        ' with editable controls and no pending-changes flag.
        If args.OperaciónCorrecta Then
            Modificado = False

            ChangeProgresoControl(False)
            DesbloquearControles()

            Select Case args.Operación
                Case OperacionesEnum.CargandoInformación
                    ' When a database action is already chosen, the form is cleared once in
                    ' Consulta mode and once in Edición mode, which leaves it in Edición. With no
                    ' action, only the key box is disabled.
                    If DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then
                        FormularioAcción = FormularioAcciónEnum.Consulta
                        LimpiarControles()
                        HabilitarControles()
                        FormularioAcción = FormularioAcciónEnum.Edición
                        LimpiarControles()
                    Else
                        txtProveedorCve.Enabled = False
                    End If

                    ChangeNotificación(Textos.PreparadoListo)
                    Cursor = Cursors.Default

                    ' Focus goes to the key box only if it is still enabled after the branch
                    ' above. The Return skips the Ninguna check at the end of the method.
                    If txtProveedorCve.Enabled Then txtProveedorCve.Focus()
                    Return
                Case OperacionesEnum.GetSiguienteFolio
                    ' A non-empty result is taken as the next key. Otherwise a first key is built
                    ' from MaxLength-1 zeros plus Textos.PrimerRegistro; with a MaxLength of 6
                    ' that is five zeros followed by that text.
                    If args.Resultado.ToString.Length > 0 Then
                        txtProveedorCve.Text = args.Resultado.ToString

                        txtProveedorCve.Focus()

                        ' The mode changes to Nuevo only after the key has been written. The form
                        ' is then cleared for a new record, and focus moves on to the name box.
                        FormularioAcción = FormularioAcciónEnum.Nuevo
                        LimpiarControles()

                        ChangeNotificación(Textos.PreparadoListo)
                        Cursor = Cursors.Default

                        txtProveedorNombre.Focus()
                    Else
                        txtProveedorCve.Text = New String("0", txtProveedorCve.MaxLength - 1) & Textos.PrimerRegistro

                        txtProveedorCve.Focus()

                        FormularioAcción = FormularioAcciónEnum.Nuevo
                        LimpiarControles()

                        ChangeNotificación(Textos.PreparadoListo)
                        Cursor = Cursors.Default

                        txtProveedorNombre.Focus()
                    End If
                Case OperacionesEnum.GetRegistro
                    ' The same GetRegistro result is read differently for each action the user
                    ' started: Agregar needs no match, while Modificar, Eliminar and Consulta look
                    ' for one.
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            ' The property named by DataAccess.ColumnName is read late-bound from
                            ' the result. Nothing or 0 means no row matched, so the key is free
                            ' and the form enters Nuevo mode.
                            If args.Resultado Is Nothing OrElse CallByName(args.Resultado, DataAccess.ColumnName, CallType.Get) = 0 Then
                                FormularioAcción = FormularioAcciónEnum.Nuevo
                                LimpiarControles()

                                ChangeNotificación(Textos.PreparadoListo)
                                Cursor = Cursors.Default

                                txtProveedorNombre.Focus()
                            Else
                                ' A match means the key is already taken. The user is told, and
                                ' the form is reset to Edición mode.
                                ShowRegistroYaExiste(DataAccess.PrimaryKeyName, Me)

                                FormularioAcción = FormularioAcciónEnum.Consulta
                                LimpiarControles()
                                FormularioAcción = FormularioAcciónEnum.Edición
                                LimpiarControles()

                                ChangeNotificación(Textos.PreparadoListo)
                                Cursor = Cursors.Default

                                txtProveedorNombre.Focus()
                            End If
                        Case DatabaseAcciónEnum.Modificar, DatabaseAcciónEnum.Eliminar
                            ' With a typed key, no match reports a missing record and resets the
                            ' form. With an empty key, the result goes straight to the pick list.
                            If txtProveedorCve.Text.Length > 0 Then

                                If args.Resultado Is Nothing OrElse CallByName(args.Resultado, DataAccess.ColumnName, CallType.Get) = 0 Then
                                    ShowRegistroNoExiste(DataAccess.PrimaryKeyName, Me)
                                    FormularioAcción = FormularioAcciónEnum.Consulta
                                    LimpiarControles()
                                    FormularioAcción = FormularioAcciónEnum.Edición
                                    LimpiarControles()
                                    ChangeNotificación(Textos.PreparadoListo)

                                    Cursor = Cursors.Default

                                    txtProveedorCve.Focus()
                                Else
                                    ' An exact hit is one row whose primary key equals the typed
                                    ' text. It is stored as the selection and passed back through
                                    ' TerminoOperación with the key box as sender. Any other
                                    ' result, such as two rows, goes to the picker with key and
                                    ' description columns 100 and 300 wide.
                                    If Not (args.Resultado Is Nothing) AndAlso CallByName(args.Resultado, DataAccess.ColumnName, CallType.Get) = 1 AndAlso CallByName(args.Resultado(0), DataAccess.PrimaryKeyName, CallType.Get) = txtProveedorCve.Text Then
                                        'Objeto seleccionado
                                        txtProveedorCve.RegistroSeleccionado = args.Resultado(0)

                                        TerminoOperación(txtProveedorCve, txtProveedorCve.RegistroSeleccionado)
                                    Else
                                        txtProveedorCve.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.DescColumnName}, {100, 300})
                                    End If
                                End If
                            Else
                                txtProveedorCve.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.DescColumnName}, {100, 300})
                            End If
                        Case DatabaseAcciónEnum.Consulta
                            If txtProveedorCve.Text.Length > 0 Then

                                If args.Resultado Is Nothing OrElse CallByName(args.Resultado, DataAccess.ColumnName, CallType.Get) = 0 Then
                                    ShowRegistroNoExiste(DataAccess.PrimaryKeyName, Me)
                                    FormularioAcción = FormularioAcciónEnum.Consulta
                                    LimpiarControles()
                                    FormularioAcción = FormularioAcciónEnum.Edición
                                    LimpiarControles()
                                    ChangeNotificación(Textos.PreparadoListo)

                                    Cursor = Cursors.Default

                                    txtProveedorCve.Focus()
                                Else
                                    ' Same exact-hit rule as for Modificar and Eliminar, but the
                                    ' picker's second column is DataAccess.BusquedaColumnName
                                    ' instead of the description column.
                                    If Not (args.Resultado Is Nothing) AndAlso CallByName(args.Resultado, DataAccess.ColumnName, CallType.Get) = 1 AndAlso CallByName(args.Resultado(0), DataAccess.PrimaryKeyName, CallType.Get) = txtProveedorCve.Text Then
                                        'Objeto seleccionado
                                        txtProveedorCve.RegistroSeleccionado = args.Resultado(0)

                                        TerminoOperación(txtProveedorCve, txtProveedorCve.RegistroSeleccionado)
                                    Else
                                        txtProveedorCve.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.BusquedaColumnName}, {100, 300})
                                    End If
                                End If
                            Else
                                ' With an empty key, the picker opens only when a result exists.
                                If Not (args.Resultado Is Nothing) Then
                                    txtProveedorCve.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.BusquedaColumnName}, {100, 300})
                                End If
                            End If
                    End Select
                    ' As after CargandoInformación, this Return skips the Ninguna check at the end
                    ' of the method.
                    Return
                Case OperacionesEnum.GrabandoInformación

                    ' After a save, the form is cleared through Consulta and back to Edición, and
                    ' the key box gets focus for the next record.
                    FormularioAcción = FormularioAcciónEnum.Consulta
                    LimpiarControles()
                    FormularioAcción = FormularioAcciónEnum.Edición
                    LimpiarControles()

                    ChangeNotificación(Textos.PreparadoListo)
                    Cursor = Cursors.Default

                    txtProveedorCve.Focus()

                Case OperacionesEnum.EliminandoInformación

                    ' A deletion ends with the same reset as a save.
                    FormularioAcción = FormularioAcciónEnum.Consulta
                    LimpiarControles()
                    FormularioAcción = FormularioAcciónEnum.Edición
                    LimpiarControles()


                    ChangeNotificación(Textos.PreparadoListo)
                    Cursor = Cursors.Default

                    txtProveedorCve.Focus()

                Case OperacionesEnum.GetNombre
                    ' The name lookup uses the same exact-hit test, comparing the row's
                    ' primary-key property with the text in the name box. Otherwise the candidates
                    ' are listed under that box.
                    If txtProveedorNombre.Text.Length > 0 Then
                        If Not (args.Resultado Is Nothing) AndAlso CallByName(args.Resultado, DataAccess.ColumnName, CallType.Get) = 1 AndAlso CallByName(args.Resultado(0), DataAccess.PrimaryKeyName, CallType.Get) = txtProveedorNombre.Text Then
                            'Objeto seleccionado
                            txtProveedorNombre.RegistroSeleccionado = args.Resultado(0)

                            TerminoOperación(txtProveedorNombre, txtProveedorNombre.RegistroSeleccionado)
                        Else
                            txtProveedorNombre.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.DescColumnName}, {100, 300})
                        End If
                    Else
                        If Not (args.Resultado Is Nothing) Then
                            txtProveedorNombre.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.DescColumnName}, {100, 300})
                        End If
                    End If

                Case OperacionesEnum.GetCuentaContable
                    ' The account lookup repeats the name-lookup pattern with its own text box, so
                    ' a selection fills txtCuentaContable.
                    If txtCuentaContable.Text.Length > 0 Then
                        If Not (args.Resultado Is Nothing) AndAlso CallByName(args.Resultado, DataAccess.ColumnName, CallType.Get) = 1 AndAlso CallByName(args.Resultado(0), DataAccess.PrimaryKeyName, CallType.Get) = txtCuentaContable.Text Then
                            'Objeto seleccionado
                            txtCuentaContable.RegistroSeleccionado = args.Resultado(0)

                            TerminoOperación(txtCuentaContable, txtCuentaContable.RegistroSeleccionado)
                        Else
                            txtCuentaContable.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.DescColumnName}, {100, 300})
                        End If
                    Else
                        If Not (args.Resultado Is Nothing) Then
                            txtCuentaContable.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.DescColumnName}, {100, 300})
                        End If
                    End If

                Case OperacionesEnum.GetMoneda
                    ' The currency lookup follows the same pattern for txtMoneda, and its picker
                    ' shows key and description.
                    If txtMoneda.Text.Length > 0 Then
                        If Not (args.Resultado Is Nothing) AndAlso CallByName(args.Resultado, DataAccess.ColumnName, CallType.Get) = 1 AndAlso CallByName(args.Resultado(0), DataAccess.PrimaryKeyName, CallType.Get) = txtMoneda.Text Then
                            'Objeto seleccionado
                            txtMoneda.RegistroSeleccionado = args.Resultado(0)

                            TerminoOperación(txtMoneda, txtMoneda.RegistroSeleccionado)
                        Else
                            txtMoneda.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.DescColumnName}, {100, 300})
                        End If
                    Else
                        If Not (args.Resultado Is Nothing) Then
                            txtMoneda.MostrarResultados(args.Resultado, {DataAccess.PrimaryKeyName, DataAccess.DescColumnName}, {100, 300})
                        End If
                    End If

            End Select

        ElseIf args.HasExcepción Then

            ' Every exception is reported to the user after the form is unlocked and the cursor is
            ' restored.
            If TypeOf args.Excepción Is MySqlException Then
                ' MySQL errors reset the status text before the progress bar is hidden, while
                ' other exceptions do it after unlocking. In both cases the error dialog comes
                ' last.
                ChangeNotificación(Textos.PreparadoListo)
                ChangeProgresoControl(False)
                DesbloquearControles()
                Cursor = Cursors.Default

                ShowErrorMessage(args.Excepción, Me, MensajeErrorInesperado, True)
            Else
                ChangeProgresoControl(False)
                DesbloquearControles()

                ChangeNotificación(Textos.PreparadoListo)
                Cursor = Cursors.Default

                ShowErrorMessage(args.Excepción, Me, MensajeErrorInesperado, True)
            End If

        End If

        ' This check is reached by every path that does not return early, including failures and a
        ' false OperaciónCorrecta with no exception. An operation of Ninguna clears DatabaseAcción
        ' and closes the form.
        If args.Operación = OperacionesEnum.Ninguna Then
            DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Close()
            Return
        End If

    End Sub

#End Region

End Class
End Namespace
