' Handles the button clicks of a supplier catalog window and runs its database work on a
' BackgroundWorker. Aceptar locks the window and copies the form fields into objRegistro, creating
' that record with the typed code if none is loaded. It then starts the worker with the
' GrabandoInformación operation. Avisos and Notas open other applications through
' EjecutaAplicación and keep their results in CorreoAviso or ComentariosProveedor, which the save
' path reads later. BW dispatches on the operation named in its argument object: it loads
' defaults, gets the next code, runs prefix searches, or adds, updates and deletes records. It
' hands every outcome back through that same object in e.Result.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports BD = ZenriTor.JALRINIX.Database
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.Compras
Partial Public Class Proveedores
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Declaraciones"


#End Region

#Region "Procedimientos"

    ''' <summary>
    ''' One handler serves all the buttons and tells them apart by reference, so a new button needs
    ''' both its own Case and this handler attached to its Click event.
    ''' </summary>
    Private Sub Botones_Click(ByVal sender As Object, ByVal e As EventArgs)

        With Me
            ' The sender is Object, so Enabled is read late-bound, and a click that arrives from a
            ' disabled button does nothing.
            If CBool(Not sender.Enabled) Then Exit Sub

            ' Select Case True runs the first Case whose comparison is True, which is the button
            ' that raised the event, and a sender that matches none of them falls through with no
            ' effect.
            Select Case True

#Region " Aceptar "

                Case sender Is .btAceptar

                    'Bloquea la ventana
                    .BloquearControles(True)

                    ' The progress indicator and saving message are shown, and Refresh repaints
                    ' them at once, because the field copying below still runs on the UI thread
                    ' before the worker starts.
                    .ChangeProgresoControl(True, True)
                    .ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    .Refresh()

                    ' Only this branch assigns Código, so a record that is already loaded keeps
                    ' its code no matter what the code box now holds.
                    If .objRegistro Is Nothing Then
                        .objRegistro = New BD.Módulos.Compras.Proveedores.Registro()
                        .objRegistro.Código = .txtCódigo.Text.Trim

                    End If

                    With .objRegistro

                        ' The lookup buttons supply whole selected records rather than text, so
                        ' Rubro, Tipo and Giro store whatever record each button currently holds.
                        .Rubro = Me.btRubro.RegistroSeleccionado

                        .NombreFiscal = Me.txtNombreFiscal.Text
                        .NombreComercial = Me.txtNombreComercial.Text

                        .Domicilio.Calle = Me.txtCalle.Text
                        .Domicilio.NúmeroExterior = Me.txtNúmeroExterior.Text
                        .Domicilio.NúmeroInterior = Me.txtNúmeroInterior.Text
                        .Domicilio.Colonia = Me.txtColonia.Text
                        ' The stored postal code is the numeric control value turned into text
                        ' through the shared format constant, not the text shown in the control.
                        .Domicilio.CódigoPostal = Format(Me.intCódigoPostal.Value, Constantes.FormatoCódigoPostal)

                        .Domicilio.Ciudad = Me.txtCiudad.Text
                        .Domicilio.Municipio = Me.txtMunicipio.Text
                        .Domicilio.Estado = Me.txtEstado.Text
                        .Domicilio.País = Me.txtPaís.Text

                        .Teléfono1 = Me.mskTeléfono1.Text
                        .Teléfono2 = Me.mskTeléfono2.Text

                        .RFC = Me.txtRFC.Text
                        .DíasDeCrédito = Me.intDíasDeCrédito.Value

                        .Tipo = Me.btTipo.RegistroSeleccionado
                        .Giro = Me.btGiro.RegistroSeleccionado

                        ' ComentariosProveedor is the value the Notas branch replaces, so edited
                        ' notes are saved only when Aceptar is pressed afterwards.
                        .Comentarios = Me.ComentariosProveedor

                    End With

                    'Actualiza la base de datos
                    Dim oArgumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}
                    ' RunWorkerAsync throws if the worker is already running, so this check
                    ' prevents that, and no save is queued on such a click.
                    If Not .BackgroundWorker1.IsBusy Then
                        .BackgroundWorker1.RunWorkerAsync(oArgumentos)
                    End If


#End Region

#Region " Cancelar "

                Case sender Is .btCancelar

                    ' Setting DialogResult on a form shown modally closes it and returns Cancel to
                    ' the caller.
                    .DialogResult = DialogResult.Cancel

#End Region

#Region " Avisos "

                Case sender Is .btAviso

                    ' When adding, the notice window's result is kept in CorreoAviso and written after
                    ' AddRecord; when editing, the supplier already exists and the result is not
                    ' kept.
                    If .DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                        ' The value the notice application returns is kept in CorreoAviso, which
                        ' BW writes as a notice once AddRecord has given the supplier its row.
                        CorreoAviso = Módulos.Aplicaciones.EjecutaAplicación(Módulos.Aplicaciones.AplicacionesEnum.NPAVISOS, _
                                                         Constantes.dbTablasTabla, _
                                                         Me, _
                                                         DatabaseAcciónEnum.Agregar, _
                                                         False, _
                                                         New Módulos.Aplicaciones.Referencias With {.Objeto = Me.objRegistro, _
                                                                                            .ObjetoAdicional = 1000, _
                                                                                            .ObjetoAdicional2 = Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarPago, _
                                                                                            .Nombre = Me.txtNombreFiscal.Text})
                    ElseIf .DatabaseAcción = DatabaseAcciónEnum.Modificar Then

                        ' This call receives the same references as the Agregar branch and differs
                        ' only in the action passed, and its return value is discarded.
                        Módulos.Aplicaciones.EjecutaAplicación(Módulos.Aplicaciones.AplicacionesEnum.NPAVISOS, _
                                                       Constantes.dbTablasTabla, _
                                                       Me, _
                                                       DatabaseAcciónEnum.Modificar, _
                                                       False, _
                                                       New Módulos.Aplicaciones.Referencias With {.Objeto = Me.objRegistro, _
                                                                                          .ObjetoAdicional = 1000, _
                                                                                          .ObjetoAdicional2 = Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarPago, _
                                                                                          .Nombre = Me.txtNombreFiscal.Text})

                    End If

                    If .txtNombreFiscal.Enabled Then .txtNombreFiscal.Focus()

#End Region

#Region " ModificarNotas "

                ' Notas runs entirely on the UI thread, so this branch locks and unlocks the
                ' window itself instead of leaving that to the worker.
                Case sender Is .btNotas

                    'Bloquea la ventana
                    .BloquearControles(True)

                    .ChangeProgresoControl(True, True)
                    .ChangeNotificación(Constantes.MensajeEsperando)
                    .Refresh()


                    Dim Nota As String = Me.ComentariosProveedor

                    ' The current note goes in as Objeto, and the string that comes back replaces
                    ' it.
                    Nota = Módulos.Aplicaciones.EjecutaAplicación(Módulos.Aplicaciones.AplicacionesEnum.NPDESCRIPCION, _
                                                         Constantes.dbTablasTabla, _
                                                         Me, _
                                                         DatabaseAcciónEnum.Modificar, _
                                                         False, _
                                                         New Módulos.Aplicaciones.Referencias With {.Objeto = Me.ComentariosProveedor, _
                                                                                            .ObjetoAdicional = 1000, _
                                                                                            .Nombre = Me.txtNombreFiscal.Text})

                    ' Modificado is raised only when the text really changed, so reopening the
                    ' notes and returning the same text leaves the form unmarked.
                    If Nota <> Me.ComentariosProveedor Then
                        Me.ComentariosProveedor = Nota
                        Modificado = True
                    End If


                    ' Undoes the message, progress indicator and lock set at the start of this
                    ' branch.
                    .ChangeNotificación()
                    .ChangeProgresoControl(False, True)

                    .DesbloquearControles(True)
                    .Cursor = Cursors.Default

                    If .txtNombreFiscal.Enabled Then .txtNombreFiscal.Focus()

#End Region

            End Select

        End With

    End Sub

#End Region

#Region " BackgroundWorker "

    ''' <summary>
    ''' Runs on the worker thread. Every outcome, including a failure, is returned through e.Result.
    ''' </summary>
    Private Sub BW(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        ' The argument is converted implicitly to Argumentos, and the same object is filled with
        ' the result and returned through e.Result.
        Dim oArgumentos As BackgroundWorker.Argumentos = e.Argument

        Try

            With Me
                Select Case oArgumentos.Operación

                    ' Each default record is filled with its code column compared by LIKE against
                    ' an empty pattern.
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación

                        .RubroPorOmisión = New BD.Módulos.Bancos.Configuración.Rubros.Registro
                        .TipoPorOmisión = New BD.Módulos.Compras.Configuración.Tipos.Registro
                        .GiroPorOmisión = New BD.Módulos.Compras.Configuración.Giros.Registro

                        .RubroPorOmisión.FillRecord(New Parámetros With {.Where = "bcr_cod LIKE ''"})
                        .TipoPorOmisión.FillRecord(New Parámetros With {.Where = "cct_cod LIKE ''"})
                        .GiroPorOmisión.FillRecord(New Parámetros With {.Where = "ccg_cod LIKE ''"})

                    Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio

                        ' The next free supplier code travels back in Resultado.
                        oArgumentos.Resultado = BD.Módulos.Compras.Proveedores.Registro.GetSiguienteCódigo()

                    Case BackgroundWorker.OperacionesEnum.GetRegistro

                        'Obtiene la información para la tabla
                        If .txtCódigo.Text.Length = 0 Then
                            ' When the code box is empty, the whole supplier collection is loaded
                            ' with no filter.
                            oArgumentos.Resultado = New BD.Módulos.Compras.Proveedores.Colección
                            oArgumentos.Resultado.UpdateCollection()

                        Else
                            ' Backslashes and single quotes are doubled so the typed text stays
                            ' inside the quoted SQL literal, so O'Brien becomes O''Brien.
                            Dim Texto As String = .txtCódigo.Text.Replace("\", "\\").Replace("'", "''")

                            ' When adding, only the code column is matched by prefix. In other
                            ' modes the text is also matched against the fiscal and commercial
                            ' names, and the results are ordered by fiscal name.
                            If .DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                                oArgumentos.Resultado = New BD.Módulos.Compras.Proveedores.Colección
                                oArgumentos.Resultado.UpdateCollection(New Parámetros With {.Where = "cpro_cod Like '" & Texto & "%' "})

                            Else
                                oArgumentos.Resultado = New BD.Módulos.Compras.Proveedores.Colección
                                oArgumentos.Resultado.UpdateCollection(New Parámetros With {.Where = "cpro_cod Like '" & Texto & "%' " & _
                                                                       "OR cpro_nom_fis Like '" & Texto & _
                                                                       "%' OR cpro_nom_com Like '" & Texto & "%' AND " & _
                                                                       "Estatus > 0", _
                                                                       .OrderBy = "cpro_nom_fis"})
                            End If


                        End If

                    Case BackgroundWorker.OperacionesEnum.GetRubro

                        ' Rubro search follows the same pattern, using the lookup button's text as
                        ' a prefix on code or name.
                        Dim Texto As String = .btRubro.Text.Replace("\", "\\").Replace("'", "''")

                        oArgumentos.Resultado = New BD.Módulos.Bancos.Configuración.Rubros.Colección
                        oArgumentos.Resultado.UpdateCollection(New Parámetros With {.Where = "bcr_cod Like '" & Texto & "%' " & _
                        "OR bcr_nom Like '" & Texto & "%' AND " & _
                        "Estatus > 0", _
                        .OrderBy = "bcr_nom"})

                    Case BackgroundWorker.OperacionesEnum.GetTipoProveedor

                        ' Supplier type search uses the same prefix pattern over the cct columns.
                        Dim Texto As String = .btTipo.Text.Replace("\", "\\").Replace("'", "''")

                        oArgumentos.Resultado = New BD.Módulos.Compras.Configuración.Tipos.Colección
                        oArgumentos.Resultado.UpdateCollection(New Parámetros With {.Where = "cct_cod Like '" & Texto & "%' " & _
                        "OR cct_nom Like '" & Texto & "%' AND " & _
                        "Estatus > 0", _
                        .OrderBy = "cct_nom"})

                    Case BackgroundWorker.OperacionesEnum.GetGiroProveedor

                        ' Business line search uses the same prefix pattern over the ccg columns.
                        Dim Texto As String = .btGiro.Text.Replace("\", "\\").Replace("'", "''")

                        oArgumentos.Resultado = New BD.Módulos.Compras.Configuración.Giros.Colección
                        oArgumentos.Resultado.UpdateCollection(New Parámetros With {.Where = "ccg_cod Like '" & Texto & "%' " & _
                        "OR ccg_nom Like '" & Texto & "%' AND " & _
                        "Estatus > 0", _
                        .OrderBy = "ccg_nom"})


                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                        Select Case .DatabaseAcción

                            Case Is = DatabaseAcciónEnum.Agregar

                                ' The notice is written after AddRecord because it is keyed by the
                                ' supplier's Código.
                                .objRegistro.AddRecord()

                                ' A notice row is written only when the Avisos button produced an
                                ' address different from dbNull.
                                If .CorreoAviso <> Constantes.dbNull Then

                                    Dim oAviso As New BD.Módulos.Comunes.Avisos.Registro
                                    With oAviso
                                        .Catálogo = Módulos.Aplicaciones.AplicacionesEnum.COMPRO.ToString
                                        .Condición = Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarPago
                                        .Código = Me.objRegistro.Código
                                        ' The address is set to dbNull before InicializaRegistro
                                        ' and to CorreoAviso only afterwards, so the stored
                                        ' address is CorreoAviso whatever that call leaves in the
                                        ' field.
                                        .CorreoElectrónico = Constantes.dbNull
                                        .InicializaRegistro()
                                        .CorreoElectrónico = Me.CorreoAviso
                                        .UpdateRecord()
                                    End With

                                End If

                            Case Is = DatabaseAcciónEnum.Modificar

                                ' Editing updates only the supplier row, and notices are not
                                ' written on this path.
                                .objRegistro.UpdateRecord()

                        End Select


                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                        ' Deletion acts on the record currently held in objRegistro.
                        .objRegistro.DeleteRecord()

                End Select

                ' This is reached only when the chosen operation raised no exception.
                oArgumentos.OperaciónCorrecta = True
                e.Result = oArgumentos
            End With

        Catch ex As Exception

            ' The exception is caught and stored, and e.Result is still set, so the caller sees
            ' the failure through OperaciónCorrecta and Excepción rather than through the worker's
            ' own error property.
            oArgumentos.Excepción = ex
            oArgumentos.HasExcepción = True
            oArgumentos.OperaciónCorrecta = False
            e.Result = oArgumentos

        End Try

    End Sub

#End Region

End Class
End Namespace
