' Finishes the branch catalog form's background database work. It reads the argument object the
' worker returns. On success it clears the modified flag, hides progress, unlocks controls, and
' moves the form through its states by setting FormularioAcción and calling ControLFormulario,
' based on which operation finished. Saves and deletes pass through Aceptar and then Nuevo.
' Fetching the next folio fills the code and switches to Editar. A record fetch flags a duplicate
' or missing code, selects the one exact match, or opens a search list. Failures that carry an
' exception restore the interface and show the error, and a CargandoInformación operation always
' ends by closing the form.
#Region "Imports"

Imports System.ComponentModel
Imports DevComponents.DotNetBar

Imports ZenriTor.Core.Database

Imports ZenriTor.Core.Forms.Classes.Actions
Imports ZenriTor.Core.Forms.Templates

Imports ZenriTor.JALRINIX.Módulos
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

#End Region


Namespace Formularios.Generales

    Partial Public Class Sucursales
        Inherits CatalogForm


#Region "Events"

        ''' <summary>
        ''' Runs when the worker completes; e.Result is cast to Argumentos, and every branch below
        ''' reads its success flag, operation, result and exception from that one object.
        ''' </summary>
        Private Sub FormObjetos_ActualizaciónTerminada(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim obj As Clases.BackgroundWorker.Argumentos = e.Result

            If obj.OperaciónCorrecta Then
                ' After successful work the fields match what is stored, so the modified flag is
                ' cleared before any state change below.
                Modificado = False
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Select Case obj.Operación
                    ' Load and notification completions need nothing more here, though a
                    ' CargandoInformación completion still reaches the close at the end of the
                    ' method.
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación, Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' When the saved branch is the current working branch, its data is copied
                        ' into the global working branch and the application refreshes its working
                        ' company and user, so other screens see the edit.
                        If objRegistro IsNot Nothing AndAlso objRegistro.Código = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código Then
                            Call objRegistro.Clonar(VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo)
                            Call My.Application.ActualizaEmpresaYUsuarioDeTrabajo()
                        End If

                        ' ControLFormulario runs twice in order, so the form passes through the
                        ' accepted state and ends in the new-record state with the code box
                        ' focused.
                        FormularioAcción = FormularioAcciónEnum.Frm_Aceptar
                        ControLFormulario()

                        FormularioAcción = FormularioAcciónEnum.Frm_Nuevo
                        ControLFormulario()

                        ChangeNotificación(DataBase.SQL_Notificación)
                        Cursor = Cursors.Default
                        txtCódigo.Focus()

                    ' A delete ends the same way as a save, but does not touch the global working
                    ' branch.
                    Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                        FormularioAcción = FormularioAcciónEnum.Frm_Aceptar
                        ControLFormulario()

                        FormularioAcción = FormularioAcciónEnum.Frm_Nuevo
                        ControLFormulario()

                        ChangeNotificación(DataBase.SQL_Notificación)
                        Cursor = Cursors.Default

                        txtCódigo.Focus()

                    ' The worker's result is the next available code; when it is nonempty it goes
                    ' into the code box and the form switches to editing, with focus on the name.
                    Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio

                        If obj.Resultado.ToString.Length > 0 Then
                            txtCódigo.Text = obj.Resultado.ToString()
                            txtCódigo.Focus()

                            FormularioAcción = FormularioAcciónEnum.Frm_Editar

                            ControLFormulario()


                            ChangeNotificación(DataBase.SQL_Notificación)
                            Cursor = Cursors.Default
                            txtNombreSucursal.Focus()

                        Else
                            ' With no result, the code is padded with zeros to one less than
                            ' MaxLength and then gets "1" appended. For example, a
                            ' MaxLength of 4 gives "0001".
                            txtCódigo.Text = New String("0", txtCódigo.MaxLength - 1) & "1"
                            txtCódigo.Focus()


                            FormularioAcción = FormularioAcciónEnum.Frm_Editar

                            ControLFormulario()


                            ChangeNotificación(DataBase.SQL_Notificación)
                            Cursor = Cursors.Default
                            txtNombreSucursal.Focus()

                        End If

                    Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                        ' The database action the form requested decides how the returned record
                        ' set is read.
                        Select Case DatabaseAcción

                            Case CatalogForm.DatabaseAcciónEnum.New_Insert
                                ' On insert, a missing result or an output value of 0 means the
                                ' code is free and editing begins; any other value means the code
                                ' is taken, so the user is warned and the form returns to the
                                ' accepted state.
                                If obj.Resultado Is Nothing OrElse obj.Resultado(DataBase.Schema.OutParamResultado) = 0 Then '--NO devuelve ningún valor, No existe el Parametro de salida
                                    FormularioAcción = FormularioAcciónEnum.Frm_Editar

                                    ControLFormulario()

                                    ChangeNotificación(DataBase.SQL_Notificación)
                                    Cursor = Cursors.Default
                                    txtNombreSucursal.Focus()

                                Else
                                    Mensajes.ShowRegistroYaExiste(DataBase.Schema.Registro.Código, Me, True, 0)

                                    FormularioAcción = FormularioAcciónEnum.Frm_Aceptar

                                    ControLFormulario()


                                    ChangeNotificación(DataBase.SQL_Exito)
                                    Cursor = Cursors.Default

                                    txtCódigo.Focus()

                                End If


                            Case CatalogForm.DatabaseAcciónEnum.Select_Load, CatalogForm.DatabaseAcciónEnum.Select_Report, CatalogForm.DatabaseAcciónEnum.Select_Get
                                ' With a code typed there are three outcomes: nothing found, one
                                ' exact match, or a search list. Nothing found is a missing result
                                ' or output 0. An exact match needs output 1 and a first-row code
                                ' equal to the typed text, and that row is selected and passed to
                                ' ControlBusqueda_RegistroARegresar. Anything else opens a list
                                ' with code and name columns 100 and 300 wide. For example, typing
                                ' "0003" with output 1 and a row code of "0003" selects the row,
                                ' but a row code of "00031" shows the list.
                                If txtCódigo.Text.Length > 0 Then
                                    If obj.Resultado Is Nothing OrElse obj.Resultado(DataBase.Schema.OutParamResultado) = 0 Then '--NO devuelve ningún valor, No existe el Parametro de salida
                                        Mensajes.ShowRegistroNoExiste(DataBase.Schema.Registro.Código, Me, True, 0)

                                        FormularioAcción = FormularioAcciónEnum.Frm_Aceptar

                                        ControLFormulario()


                                        ChangeNotificación(DataBase.SQL_Exito)
                                        Cursor = Cursors.Default

                                        txtCódigo.Focus()

                                    ElseIf obj.Resultado IsNot Nothing AndAlso
                                           obj.Resultado(DataBase.Schema.OutParamResultado) = 1 AndAlso
                                           obj.Resultado(0)(DataBase.Schema.Registro.Código) = txtCódigo.Text Then '--Selecciona el registro Nuevo

                                        txtCódigo.RegistroSeleccionado = obj.Resultado(0)

                                        ControlBusqueda_RegistroARegresar(txtCódigo, txtCódigo.RegistroSeleccionado)

                                    Else '--Mostrar resultados de la búsqueda
                                        txtCódigo.MostrarResultadosBusquedas(obj.Resultado, {DataBase.Schema.Registro.Código, DataBase.Schema.Registro.Nombre}, {100, 300})

                                    End If

                                Else '--Mostrar resultados de la búsqueda
                                    ' With an empty code box the result goes straight to the
                                    ' search list, so the user can pick a record from it.
                                    txtCódigo.MostrarResultadosBusquedas(obj.Resultado, {DataBase.Schema.Registro.Código, DataBase.Schema.Registro.Nombre}, {100, 300})

                                End If

                            ' This follows the same three outcomes as the load case; the
                            ' difference is that with an empty code box the list opens only when a
                            ' result exists.
                            Case CatalogForm.DatabaseAcciónEnum.Single_Verify
                                If txtCódigo.Text.Length > 0 Then
                                    If obj.Resultado Is Nothing OrElse obj.Resultado(DataBase.Schema.OutParamResultado) = 0 Then '--NO devuelve ningún valor, No existe el Parametro de salida
                                        Mensajes.ShowRegistroNoExiste(DataBase.Schema.Registro.Código, Me, True, 0)

                                        FormularioAcción = FormularioAcciónEnum.Frm_Aceptar

                                        ControLFormulario()


                                        ChangeNotificación(DataBase.SQL_Exito)
                                        Cursor = Cursors.Default

                                        txtCódigo.Focus()

                                    ElseIf obj.Resultado IsNot Nothing AndAlso
                                       obj.Resultado(DataBase.Schema.OutParamResultado) = 1 AndAlso
                                       obj.Resultado(0)(DataBase.Schema.Registro.Código) = txtCódigo.Text Then '--Selecciona el registro Nuevo

                                        txtCódigo.RegistroSeleccionado = obj.Resultado(0)

                                        ControlBusqueda_RegistroARegresar(txtCódigo, txtCódigo.RegistroSeleccionado)

                                    Else '--Mostrar resultados de la búsqueda
                                        txtCódigo.MostrarResultadosBusquedas(obj.Resultado, {DataBase.Schema.Registro.Código, DataBase.Schema.Registro.Nombre}, {100, 300})

                                    End If

                                Else
                                    If obj.Resultado IsNot Nothing Then '--Mostrar resultados de la búsqueda
                                        txtCódigo.MostrarResultadosBusquedas(obj.Resultado, {DataBase.Schema.Registro.Código, DataBase.Schema.Registro.Nombre}, {100, 300})
                                    End If

                                End If
                        End Select

                End Select

            Else
                ' A failure with no exception skips this block, so progress, controls and cursor
                ' are left as they were.
                If obj.HasExcepción Then
                    ' Both branches restore the progress bar, controls and cursor, and show
                    ' the error message.
                    If TypeOf (obj.Excepción) Is MySql.Data.MySqlClient.MySqlException Then
                        Cursor = Cursors.Default
                        ChangeNotificación(DataBase.SQL_Notificación)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        ShowErrorMessage(obj.Excepción, Me, MensajeErrorInesperado)
                    Else
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)

                        ChangeNotificación(DataBase.SQL_Notificación)
                        Cursor = Cursors.Default
                        ShowErrorMessage(obj.Excepción, Me, MensajeErrorInesperado)
                    End If

                End If
            End If

            ' Runs after success and failure alike: once a CargandoInformación operation finishes,
            ' the pending database action is reset to Nothing and the form closes.
            If obj.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
                DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Nothing

                Me.Close()
            End If


        End Sub


#End Region


    End Class

End Namespace
