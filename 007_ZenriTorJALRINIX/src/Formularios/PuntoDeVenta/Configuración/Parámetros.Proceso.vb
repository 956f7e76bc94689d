' Loads and saves the point-of-sale parameters on a background worker so the form stays
' responsive. DoWork either creates and fills a new record or updates the current one, then writes
' notification, credit, transfer and scale settings through Registro.Windows.Grabar. Each run's
' outcome travels in one Argumentos object, passed in as the argument and handed back as the
' result. RunWorkerCompleted reads that object: after a load it fills the controls, after a save
' it sets DialogResult, and after a failure it restores the controls and shows the error. A failed
' save also closes the form.
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker

Namespace Formularios.PuntoDeVenta.Configuración

    Partial Public Class Parámetros
        Inherits CatalogForm

#Region " BackGroundWorker "

        Private Sub wkBackGround_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
            ' The same Argumentos instance is returned in e.Result on both paths, so the
            ' completion handler always sees the operation that ran.
            Dim objArguments As Argumentos = e.Argument
            Try
                Select Case objArguments.Operación
                    Case OperacionesEnum.CargandoInformación

                        objRegistro = New Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro()
                        ' objRegistro is replaced on each load; a later save calls UpdateRecord on
                        ' this instance.
                        objRegistro.FillRecord(Nothing)

                    Case OperacionesEnum.GrabandoInformación


                        objRegistro.UpdateRecord()
                        ' Index 0 stores an empty string. Any other choice stores the selected
                        ' item's own text, so the combo's first entry acts as the "none" option.
                        Select Case cbxUsuarioNotificación.SelectedIndex
                            Case 0
                                Registro.Windows.Grabar(RegistroWindows.Path & Logger.ApplicationNamespace & DirectorioRegEdit, KeyNotificaciónApp, "")
                            Case Else
                                Registro.Windows.Grabar(RegistroWindows.Path & Logger.ApplicationNamespace & DirectorioRegEdit, KeyNotificaciónApp, cbxUsuarioNotificación.SelectedItem)
                        End Select
                        Select Case cbxBackGroundNotificación.SelectedIndex
                            Case 0
                                Registro.Windows.Grabar(RegistroWindows.Path & Logger.ApplicationNamespace & DirectorioRegEdit, keyBackGroundNotificación, "")
                            Case Else
                                Registro.Windows.Grabar(RegistroWindows.Path & Logger.ApplicationNamespace & DirectorioRegEdit, keyBackGroundNotificación, cbxBackGroundNotificación.SelectedItem)
                        End Select
                        Registro.Windows.Grabar(RegistroWindows.Path & Logger.ApplicationNamespace & DirectorioRegEdit, keyNotificaciónAppSize, CStr(txtNotificaciónAppSize.Text))
                        ' The direction is stored as the combo index, not its text, so reordering
                        ' those items changes what saved values mean.
                        Registro.Windows.Grabar(RegistroWindows.Path & Logger.ApplicationNamespace & DirectorioRegEdit, keyNotificaciónAppDirección, CInt(cbxNotificaciónAppDirección.SelectedIndex))
                        Registro.Windows.Grabar(RegistroWindows.Path & Logger.ApplicationNamespace & DirectorioRegEdit, keyCreditoCliente, CStr(txtCreditoVencido.Text))
                        Registro.Windows.Grabar(RegistroWindows.Path & Logger.ApplicationNamespace & DirectorioRegEdit, keyÚltimosTraspasos, CStr(txtÚltimosTraspaos.Text))

                        ''Báscula-Balanza
                        Dim objBáscula As Módulos.Báscula.BásculaStruc
                        objBáscula.Puerto = txtPuertoB.Text
                        objBáscula.Baudios = CInt(nupBaudiosB.Value)
                        ' The index is cast straight to System.IO.Ports.Parity, so the items must
                        ' follow that enum's order (None, Odd, Even, Mark, Space). For example,
                        ' index 2 becomes Parity.Even.
                        objBáscula.Paridad = CType(cmxParidadB.SelectedIndex, System.IO.Ports.Parity)
                        ' The same index cast applies to StopBits (None=0, One=1, Two=2,
                        ' OnePointFive=3), so index 1 saves one stop bit.
                        objBáscula.BitsDeParada = CType(cmxBitsParadaB.SelectedIndex, System.IO.Ports.StopBits)
                        objBáscula.BitsDeDatos = CInt(nupBitsDatosB.Value)
                        objBáscula.CaracteresInicialesSinUso = CInt(nupCaracteresInicialesB.Value)
                        objBáscula.CaracteresFinalesSinUso = CInt(nupCaracteresFinalB.Value)
                        objBáscula.Caracteres = txtCaracteresB.Text
                        SaveBáscula(objBáscula)
                End Select

                ' This is reached only if every step above succeeded; any throw skips it and lands
                ' in the Catch.
                objArguments.OperaciónCorrecta = True
                e.Result = objArguments

            Catch ex As Exception
                ' The exception is stored rather than rethrown, so e.Result stays readable in
                ' RunWorkerCompleted instead of failing because the worker ended with an error.
                objArguments.Excepción = ex
                objArguments.HasExcepción = True
                objArguments.OperaciónCorrecta = False

                e.Result = objArguments
            End Try
        End Sub


        Private Sub wkBackGround_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            Dim objArguments As Argumentos = e.Result

            If objArguments.OperaciónCorrecta Then
                ' Success clears the modified flag before the operation-specific handling runs.
                Modificado = False
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Select Case objArguments.Operación
                    Case OperacionesEnum.CargandoInformación
                        FormularioAcción = FormularioAcciónEnum.Mostrando
                        fdb_CargandoInformación()

                        ' In update mode the controls are filled a second time in Modificando
                        ' state. Modificado is then cleared again, so the form opens as editable
                        ' but unmodified.
                        If CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Update Then
                            FormularioAcción = FormularioAcciónEnum.Modificando
                            fdb_CargandoInformación()
                            Modificado = False
                            ctlInicial.Focus()
                        End If

                        ChangeNotificación(My.Resources.sñ.IDLE)
                        Me.Cursor = Cursors.Default
                        ' Leaving here keeps a successful load from reaching the close step at the
                        ' end.
                        Exit Sub

                    Case OperacionesEnum.GrabandoInformación
                        ' A successful save reports Yes to the caller and exits, so the later
                        ' Close call is skipped.
                        DialogResult = System.Windows.Forms.DialogResult.Yes
                        Exit Sub
                End Select

            Else
                If objArguments.HasExcepción Then
                    ' Database errors and other failures restore the controls and cursor and
                    ' show a message.
                    If TypeOf objArguments.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                        ChangeNotificación(My.Resources.sñ.IDLE)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        Me.Cursor = Cursors.Default

                        ShowErrorMessage(CType(objArguments.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False,
                                         My.Resources.sñ.Login, True, Nothing, 0)
                    Else
                        ChangeNotificación(My.Resources.sñ.IDLE)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        Me.Cursor = Cursors.Default
                        ShowErrorMessage(objArguments.Excepción, Me, MensajeErrorInesperado)
                    End If
                End If

            End If

            ' This is reached for a save only when it failed. The database action is reset and the
            ' form closes after the error message.
            If objArguments.Operación = OperacionesEnum.GrabandoInformación Then
                DatabaseAcción = DatabaseAcciónEnum.Sin_Accíon
                Close()
            End If
        End Sub

#End Region

    End Class

End Namespace
