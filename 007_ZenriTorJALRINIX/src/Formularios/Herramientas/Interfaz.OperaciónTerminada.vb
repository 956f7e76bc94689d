' Finishes the form's background database work once the worker reports back. It reads the
' operation's outcome from the worker result, then either restores the form after success or
' reports the carried exception. After a successful load, some routines open the spreadsheets they
' produced. The interface state is reset by shared helpers: modified flag, progress control,
' control locking, cursor, notification text and focus. The success branches return early, so only
' the closing check at the end runs after a failure.
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Herramientas
Partial Public Class Interfaz
    Inherits CatalogForm

    Private Sub BackgroundWorker_RunWorkerCompleted(sender As Object,
                                                    e As RunWorkerCompletedEventArgs)
        ' The worker must store its outcome, including any exception, in Argumentos as e.Result.
        ' If DoWork let an exception escape, reading e.Result throws instead of returning a value.
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        If Argumentos.OperaciónCorrecta Then

            ' Only a successful operation clears the modified flag. A failure leaves it as it was,
            ' so pending changes still count as unsaved.
            Me.Modificado = False

            ' The progress control goes back to its minimum and the controls are unlocked before
            ' any branch runs, so every successful operation leaves the form usable.
            Me.ChangeProgresoControl(CambiarModoProgresoNormal:=False, CambiarValorMinimoProgreso:=True)
            Me.DesbloquearControles(Desbloquear:=True)

            ' Actualizar el estado del proceso
            Select Case Argumentos.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    Select Case Me.RutinaEspecial

                        ' RutinaEspecial is a string, so it is matched against enum member names
                        ' through ToString. Each of these routines returns a single file path in
                        ' Resultado.
                        Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVCLF.ToString,
                             Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVART.ToString,
                             Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVKIT.ToString,
                             Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVPRE.ToString,
                             Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVNIV.ToString,
                             Módulos.Aplicaciones.AplicacionesEnum.TOOLINTCOMPRO.ToString,
                             Módulos.Aplicaciones.AplicacionesEnum.TOOLINTVENCLI.ToString

                            ' The result may be Nothing, or may name a file that is missing. Only
                            ' an existing file is opened with Process.Start; with no program for .xlsx (Win32Exception)
                            ' the workbook stays written and is not opened.
                            If Argumentos.Resultado IsNot Nothing AndAlso IO.File.Exists(CStr(Argumentos.Resultado)) Then

                                Try : Process.Start(Argumentos.Resultado) : Catch ex As System.ComponentModel.Win32Exception : End Try

                            End If

                        ' This routine returns a sequence of paths instead of one. Each existing
                        ' file is opened in turn, and a Win32Exception on one file does not stop
                        ' the rest.
                        Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVMOV.ToString

                            If Argumentos.Resultado IsNot Nothing Then

                                For Each HojaCálculo As String In CType(Argumentos.Resultado, IEnumerable)

                                    If IO.File.Exists(HojaCálculo) Then

                                        Try : Process.Start(HojaCálculo) : Catch ex As System.ComponentModel.Win32Exception : End Try

                                    End If

                                Next

                            End If

                    End Select

                    ' The operation is named through its enum member, so a load reports
                    ' "_CargandoInformación_".
                    Me.ChangeNotificación($"Se ejecutó con éxito el proceso _{Argumentos.Operación.ToString}_ " &
                                          "en la base de datos")

                    ' The cursor is restored here, after any spreadsheets have been launched.
                    Me.Cursor = Cursors.Default
                    ' Each completed operation advances the shared progress counter by one.
                    Me.ProgresoActual += 1

                    ' Focus goes to the central tab only when it can take it. Otherwise it falls
                    ' back to the notification tab. Both paths return before the closing check.
                    If tabCentralInterfaz.Enabled AndAlso tabCentralInterfaz.Visible Then

                        tabCentralInterfaz.Focus()
                        Return

                    End If

                    SuperTabItem_Notificación.Focus()
                    Return

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' A successful save shows the advanced progress and the notification tab, then
                    ' returns without reaching the closing check.
                    Me.ProgresoActual += 1
                    Me.MostrarProgresoActual()
                    SuperTabItem_Notificación.Focus()
                    Return

            End Select

        Else
            ' Hubo joda.

            If Argumentos.HasExcepción Then

                ' MySQL errors go to the typed overload with the general unexpected-error text.
                ' Any other exception is reported as an application error.
                If TypeOf (Argumentos.Excepción) Is MySql.Data.MySqlClient.MySqlException Then

                    Me.ChangeNotificación($"Finalizó el proceso _{Argumentos.Operación.ToString}_ con errores.")

                    ' Both error branches reset progress, controls and cursor before the message
                    ' box appears, so the form is usable once it is dismissed.
                    Me.ChangeProgresoControl(CambiarModoProgresoNormal:=False, CambiarValorMinimoProgreso:=True)
                    Me.DesbloquearControles(Desbloquear:=True)

                    Me.Cursor = Cursors.Default

                    ' Hubo alguna excepción al realizar la acción.
                    Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException),
                                              Me,
                                              MensajeErrorInesperado,
                                              True,
                                              System.Windows.Forms.MessageBoxButtons.OK,
                                              System.Windows.Forms.MessageBoxDefaultButton.Button1)

                Else

                    Me.ChangeNotificación($"Finalizó el proceso _{Argumentos.Operación.ToString}_ con errores.")

                    Me.ChangeProgresoControl(CambiarModoProgresoNormal:=False, CambiarValorMinimoProgreso:=True)
                    Me.DesbloquearControles(Desbloquear:=True)

                    Me.Cursor = Cursors.Default

                    ' Fallo algo en la aplicación.
                    Mensajes.ShowErrorMessage(Argumentos.Excepción,
                                              Me,
                                              "Hubo un error en la aplicación.",
                                              True,
                                              System.Windows.Forms.MessageBoxButtons.OK,
                                              System.Windows.Forms.MessageBoxDefaultButton.Button1)

                End If

                ' After an error, "***" replaces the current-process label and Refresh repaints it
                ' at once.
                SuperLabelItem_Notificación_ProcesoActual.Text = "***"
                SuperLabelItem_Notificación_ProcesoActual.Refresh()

            End If

        End If

        ' Successful loads and saves return earlier. A failed save does not close the window: it
        ' stays on the import step, so the workbook can be corrected and saved again.
        If Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación AndAlso Argumentos.OperaciónCorrecta Then
            ' Si se está grabando la información para cerrar la ventana entonces 
            ' cerrar la ventana.
            Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_accion
            Me.Close()

        End If

    End Sub

End Class
End Namespace
