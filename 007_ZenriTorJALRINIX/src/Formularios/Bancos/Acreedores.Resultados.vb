' Handles the end of background database work for the creditor catalog form: it restores the
' screen and then branches on which operation ran. The worker hands back an Argumentos object
' carrying the operation kind, a success flag, a result array or text, and any exception.
' Successful lookups either select one exactly matching record or open a help list. Saves, deletes
' and failed lookups reset the form by setting FormularioAcción to Limpiar and then Agregar,
' calling DatabaseAcciónTerminó after each. Failures re-enable the screen and show the error, and
' a TerminarFormulario operation closes the form whether or not it succeeded.
Imports System.Runtime.CompilerServices
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database.UI.Database
Imports ZenriTor.Core.Database.Objects
Imports System.ComponentModel
Imports ZenriTor.JALRINIX.Módulos
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms

Namespace Formularios.Bancos
Partial Public Class Acreedores
    Inherits CatalogForm

#Region " BackgroundWorker "

#End Region

#Region " Eventos de BackgroundWorker "

    ''' <summary>
    ''' In a Windows Forms app BackgroundWorker raises this event on the thread that started it,
    ''' which is why controls, cursor and focus are changed here directly.
    ''' </summary>
    Private Sub BackgroundWork_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Everything below reads from this object, so the worker must return an Argumentos
        ' instance in e.Result for each operation it runs.
        Dim Argumento As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        If Argumento.OperaciónCorrecta Then
            ' Every successful operation first clears the modified flag, hides progress and
            ' unlocks controls before its own branch runs.
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case Argumento.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' After loading, any mode other than Consulta clears the form, reinitializes
                    ' controls and then enters add mode, each state followed by
                    ' DatabaseAcciónTerminó.
                    If DatabaseAcción <> DatabaseAcciónEnum.Consulta Then
                        FormularioAcción = FormularioAcciónEnum.Limpiar
                        DatabaseAcciónTerminó()
                        InicializarControles()
                        FormularioAcción = FormularioAcciónEnum.Agregar
                        DatabaseAcciónTerminó()
                    Else
                        ' In query mode the key box is disabled, so the focus call below is
                        ' skipped for it.
                        txtAcreedor.Enabled = False
                    End If
                    ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                    Cursor = Cursors.Default
                    If txtAcreedor.Enabled Then txtAcreedor.Focus()
                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' The same GetRegistro result means different things depending on the action
                    ' the user started.
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            ' When adding, no matching rows means the code is free, so the form
                            ' enters Edición and moves on to txtRubro. Any row means the code is
                            ' taken, so the form is reset to a clean add state.
                            If Argumento.Resultado Is Nothing OrElse Argumento.Resultado.Length = 0 Then
                                FormularioAcción = FormularioAcciónEnum.Edición
                                DatabaseAcciónTerminó()
                                ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                                Cursor = Cursors.Default
                                txtRubro.Focus()
                            Else
                                ShowRegistroYaExiste(My.Resources.Catálogos.KeyCampoAcreedor, Me, True, 0)
                                FormularioAcción = FormularioAcciónEnum.Limpiar
                                DatabaseAcciónTerminó()
                                FormularioAcción = FormularioAcciónEnum.Agregar
                                DatabaseAcciónTerminó()
                                ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                                Cursor = Cursors.Default
                                txtRubro.Focus()
                            End If
                        Case DatabaseAcciónEnum.Modificar
                            ' With a typed code, an empty result reports that the record does not
                            ' exist and resets the form. Exactly one row whose Código equals the
                            ' text is selected. Any other result, such as two rows for a partial
                            ' "12" or one row with a different code, opens the help list with code
                            ' and name columns 100 and 300 wide.
                            If txtAcreedor.Text.Length > 0 Then
                                If Argumento.Resultado Is Nothing OrElse Argumento.Resultado.Length = 0 Then
                                    ShowRegistroNoExiste(My.Resources.Catálogos.KeyCampoAcreedor, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Limpiar
                                    DatabaseAcciónTerminó()
                                    FormularioAcción = FormularioAcciónEnum.Agregar
                                    DatabaseAcciónTerminó()
                                    ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                                    Cursor = Cursors.Default
                                    txtAcreedor.Focus()
                                ElseIf Not Argumento.Resultado Is Nothing AndAlso Argumento.Resultado.Length = 1 AndAlso Argumento.Resultado(0).Código = txtAcreedor.Text Then
                                    txtAcreedor.RegistroSeleccionado = Argumento.Resultado(0)
                                    SeleccionarRegistro(txtAcreedor, txtAcreedor.RegistroSeleccionado)
                                Else
                                    txtAcreedor.ShowAyuda(Argumento.Resultado, {My.Resources.Catálogos.KeyCampoAcreedor, My.Resources.Catálogos.KeyCampoNombre}, {100, 300})
                                End If
                            Else
                                ' With no typed code the result is shown as a help list for
                                ' browsing.
                                txtAcreedor.ShowAyuda(Argumento.Resultado, {My.Resources.Catálogos.KeyCampoAcreedor, My.Resources.Catálogos.KeyCampoNombre}, {100, 300})
                            End If
                        ' Delete follows the same match rules as modify.
                        Case DatabaseAcciónEnum.Eliminar
                            If txtAcreedor.Text.Length > 0 Then
                                If Argumento.Resultado Is Nothing OrElse Argumento.Resultado.Length = 0 Then
                                    ShowRegistroNoExiste(My.Resources.Catálogos.KeyCampoAcreedor, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Limpiar
                                    DatabaseAcciónTerminó()
                                    FormularioAcción = FormularioAcciónEnum.Agregar
                                    DatabaseAcciónTerminó()
                                    ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                                    Cursor = Cursors.Default
                                    txtAcreedor.Focus()
                                ElseIf Not Argumento.Resultado Is Nothing AndAlso Argumento.Resultado.Length = 1 AndAlso Argumento.Resultado(0).Código = txtAcreedor.Text Then
                                    txtAcreedor.RegistroSeleccionado = Argumento.Resultado(0)
                                    SeleccionarRegistro(txtAcreedor, txtAcreedor.RegistroSeleccionado)
                                Else
                                    txtAcreedor.ShowAyuda(Argumento.Resultado, {My.Resources.Catálogos.KeyCampoAcreedor, My.Resources.Catálogos.KeyCampoNombre}, {100, 300})
                                End If
                            Else
                                ' Unlike the modify branch, the help list with an empty key box
                                ' opens only when a result came back.
                                If Not Argumento.Resultado Is Nothing Then
                                    txtAcreedor.ShowAyuda(Argumento.Resultado, {My.Resources.Catálogos.KeyCampoAcreedor, My.Resources.Catálogos.KeyCampoNombre}, {100, 300})
                                End If
                            End If
                    End Select
                ' After a save the form is reset to a clean add state, with focus back on the key
                ' box for the next entry.
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    FormularioAcción = FormularioAcciónEnum.Limpiar
                    DatabaseAcciónTerminó()
                    FormularioAcción = FormularioAcciónEnum.Agregar
                    DatabaseAcciónTerminó()
                    ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                    Cursor = Cursors.Default
                    txtAcreedor.Focus()
                ' A delete ends the same way as a save.
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    FormularioAcción = FormularioAcciónEnum.Limpiar
                    DatabaseAcciónTerminó()
                    FormularioAcción = FormularioAcciónEnum.Agregar
                    DatabaseAcciónTerminó()
                    ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                    Cursor = Cursors.Default
                    txtAcreedor.Focus()
                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' A non-empty result becomes the proposed key, and the form enters Edición.
                    ' Focus passes through txtAcreedor and ends on txtRubro.
                    If Argumento.Resultado.ToString().Length > 0 Then
                        txtAcreedor.Text = Argumento.Resultado.ToString()
                        txtAcreedor.Focus()
                        FormularioAcción = FormularioAcciónEnum.Edición
                        DatabaseAcciónTerminó()
                        ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                        Cursor = Cursors.Default
                        txtRubro.Focus()
                    Else
                        ' With no next number, the first key is MaxLength - 1 zeros followed by
                        ' KeyPrimerAcreedor. For example, a MaxLength of 5 gives "0000" plus that
                        ' resource text.
                        txtAcreedor.Text = New String("0"c, txtAcreedor.MaxLength - 1) + My.Resources.Catálogos.KeyPrimerAcreedor
                        txtAcreedor.Focus()
                        FormularioAcción = FormularioAcciónEnum.Edición
                        DatabaseAcciónTerminó()
                        ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                        Cursor = Cursors.Default
                        txtRubro.Focus()
                    End If
                Case Clases.BackgroundWorker.OperacionesEnum.GetRubro
                    ' Resolves the rubro field with the same rule as the key: select one exact
                    ' Código match, otherwise show the help list. An empty box shows the list only
                    ' when a result exists.
                    If txtRubro.Text.Length > 0 Then
                        If Not Argumento.Resultado Is Nothing AndAlso Argumento.Resultado.Length = 1 AndAlso Argumento.Resultado(0).Código = txtRubro.Text Then
                            txtRubro.RegistroSeleccionado = Argumento.Resultado(0)
                            SeleccionarRegistro(txtRubro, txtRubro.RegistroSeleccionado)
                        Else
                            txtRubro.ShowAyuda(Argumento.Resultado, {My.Resources.Catálogos.KeyCampoAcreedor, My.Resources.Catálogos.KeyCampoNombre}, {100, 300})
                        End If
                    Else
                        If Not Argumento.Resultado Is Nothing Then
                            txtRubro.ShowAyuda(Argumento.Resultado, {My.Resources.Catálogos.KeyCampoAcreedor, My.Resources.Catálogos.KeyCampoNombre}, {100, 300})
                        End If
                    End If
            End Select
        ElseIf Argumento.HasExcepción Then
            ' Database errors go through ShowErrorMessage with the generic unexpected-error text,
            ' while other exceptions show their own Message in a plain MessageBox. In both cases
            ' progress, controls and cursor are restored before the dialog opens.
            If TypeOf Argumento.Excepción Is MySqlException Then
                ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                ShowErrorMessage(DirectCast(Argumento.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Catálogos.TituloForm, True, Nothing, 0)
            Else
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                ChangeNotificación(My.Resources.Catálogos.MensajeAppNotificación)
                Cursor = Cursors.Default
                MessageBox.Show(Me, Argumento.Excepción.Message, My.Resources.Catálogos.TituloForm, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' This check sits outside the success test, so a TerminarFormulario operation closes the
        ' form even after a failure. DatabaseAcción is set back to Consulta before Close is
        ' called.
        If Argumento.Operación = Clases.BackgroundWorker.OperacionesEnum.TerminarFormulario Then
            DatabaseAcción = DatabaseAcciónEnum.Consulta
            Close()
        End If
    End Sub

#End Region

End Class
End Namespace
