' Part of the user catalog form: it turns button clicks into user records and runs their database
' work on a background worker. EventosGenerales reads the form's controls into the shared
' objRegistro, packs an Argumentos with the chosen operation and starts BackgroundWorker. OnDoWork
' then switches on that operation to load lists, fetch the next code, look up users, or add,
' update or delete objRegistro. Each outcome, success or exception, is returned in the same
' Argumentos through e.Result. The save path must finish filling objRegistro and DatabaseAcción
' before the worker starts, because OnDoWork reads both.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Office
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Módulos.Búsquedas
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Generales
Partial Public Class Usuarios
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Variables Globales de la Clase"

#End Region

#Region "Métodos Privados de la Clase"

#Region "Eventos del Formulario"

    ''' <summary>
    ''' Shared click handler: it selects the action by comparing sender with each button, and at
    ''' most one case runs per click.
    ''' </summary>
    Private Sub EventosGenerales(ByVal sender As Object, ByVal e As EventArgs) Handles ctrGuardar.Click, ctrRestablecerContraseña.Click, ctrCancelar.Click
        ' Enabled is read late-bound on Object, so a click from a disabled sender does nothing.
        If Not sender.Enabled Then
            Return
        End If
        Select Case True
            Case sender Is btnRestablecerContraseña
                BloquearControles(True)

                ' Locks the controls, shows progress and a saving message, and refreshes before
                ' the work, so the feedback is drawn before the worker starts.
                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)
                Me.Refresh()

                ' Resets the password by storing the default password encrypted with SHA256 and
                ' the global security string. The record must already be loaded, because
                ' objRegistro is used with no null check.
                objRegistro.Contraseña = Core.Funciones.Seguridad.Cifrar(EstructuraGlobal.ContraseñaPorDefault, EstructuraGlobal.CadenaDeSeguridad, Core.Funciones.Seguridad.CifrarTypeEnum.SHA256)
                ' The worker later runs UpdateRecord for this operation. When the worker is busy
                ' the request is dropped, and the controls stay locked.
                Dim Evento As New Argumentos With {.Operación = OperacionesEnum.RestaurandoContraseña}
                'Se ejecuta el proceso
                If Not BackgroundWorker.IsBusy Then BackgroundWorker.RunWorkerAsync(Evento)

            Case sender Is btnGuardar
                BloquearControles(True)

                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)
                Me.Refresh()

                ' Only a new record gets the trimmed code and the encrypted default password; an
                ' existing record keeps its code and password and only gets a new name and
                ' parameters.
                If objRegistro Is Nothing Then
                    objRegistro = New Database.Módulos.Generales.Usuarios.Registro With {
                        .Código = txtCódigo.Text.Trim,
                        .Contraseña = Core.Funciones.Seguridad.Cifrar(EstructuraGlobal.ContraseñaPorDefault, EstructuraGlobal.CadenaDeSeguridad, Core.Funciones.Seguridad.CifrarTypeEnum.SHA256)
                    }
                End If
                With objRegistro
                    .Nombre = txtNombre.Text

                    ' Permisos builds the whole parameter text, which replaces Parámetros on the
                    ' record at the end.
                    Dim Permisos As String = String.Empty
                    Dim Almacenes As String = String.Empty

                    'Agregar permisos de todas las sucursales
                    If chkTodasSucursales.Value Then
                        'Se agrega el permiso global de acceso a todas las sucursales
                        Almacenes = NP_ALL
                    Else
                        ' Joins the Código of each checked branch node with Coma in tree order;
                        ' for example, checked A and C with B unchecked give A & Coma & C.
                        For Each aNodo As Node In tvwSucursales.Nodes
                            If aNodo.Checked Then
                                If Almacenes = String.Empty Then
                                    'Se agrega el primer almacen
                                    Almacenes = aNodo.Tag.Código
                                Else
                                    'Se agrega el siguiente almacén
                                    Almacenes = Almacenes & Coma & aNodo.Tag.Código
                                End If
                            End If
                        Next
                    End If

                    ' No branch entry is written when "all branches" is off and no node is
                    ' checked.
                    If Almacenes <> String.Empty Then
                        'Se agrega permisos para e grupo de usuarios
                        Permisos = AcciónAplicación & AcciónSucursalesDeAcceso & SimboloDeIgualdad & Almacenes & PuntoComa
                    End If

                    'Agregar codigo sucursal inicial
                    If cbxSucursalPrincipal.SelectedIndex > 0 Then Permisos = Permisos & AcciónAplicación & AcciónSucursalInicial & SimboloDeIgualdad & cbxSucursalPrincipal.SelectedItem.Código & PuntoComa

                    'Agregar Codigo Grupo de Usuarios
                    If cbxGruposDeUsuarios.SelectedIndex > 0 Then Permisos = Permisos & AcciónAplicación & AcciónGrupoUsuarios & SimboloDeIgualdad & cbxGruposDeUsuarios.SelectedItem.Código & PuntoComa

                    ' One entry per top-level node of the permissions tree; child nodes are not
                    ' visited.
                    For Each aNodo As Node In tvwPermisos.Nodes
                        'Lista los permisos seleccionados
                        Dim PermisoNormales As String = String.Empty
                        'Lista los permisos especiales seleccionados
                        Dim PermisoEspeciales As String = String.Empty
                        'Agregar permisos normales
                        If Not aNodo.Checked Then
                            ' Normal permissions are recorded for the boxes left unchecked. An
                            ' unchecked row box adds ParámetroVer, and each hidden column box is
                            ' skipped.
                            PermisoNormales = ParámetroVer
                        End If
                        If aNodo.Cells(1).CheckBoxVisible AndAlso Not aNodo.Cells(1).Checked Then
                            ' When text is already present, its final character is dropped before
                            ' the next parameter is appended. For example, with view and delete
                            ' both unchecked the result is ParámetroVer without its last character
                            ' & ParámetroEliminar.
                            If PermisoNormales = String.Empty Then
                                'Se agrega el primer permiso
                                PermisoNormales = ParámetroAgregar
                            Else
                                'Se agrega el siguiente permiso
                                PermisoNormales = PermisoNormales.Substring(0, PermisoNormales.Length - 1) & ParámetroAgregar
                            End If
                        End If
                        ' Column 2 applies the same rule for ParámetroEditar.
                        If aNodo.Cells(2).CheckBoxVisible AndAlso Not aNodo.Cells(2).Checked Then
                            If PermisoNormales = String.Empty Then
                                'Se agrega el primer permiso
                                PermisoNormales = ParámetroEditar
                            Else
                                'Se agrega el siguiente permiso
                                PermisoNormales = PermisoNormales.Substring(0, PermisoNormales.Length - 1) & ParámetroEditar
                            End If
                        End If

                        ' Column 3 applies the same rule for ParámetroEliminar, so the order is
                        ' always view, add, edit, delete.
                        If aNodo.Cells(3).CheckBoxVisible AndAlso Not aNodo.Cells(3).Checked Then
                            If PermisoNormales = String.Empty Then
                                'Se agrega el primer permiso
                                PermisoNormales = ParámetroEliminar
                            Else
                                'Se agrega el siguiente permiso
                                PermisoNormales = PermisoNormales.Substring(0, PermisoNormales.Length - 1) & ParámetroEliminar
                            End If
                        End If

                        'Agregar permisos especiales
                        Dim Aplicación As Módulos.Aplicaciones.Aplicación = Nothing
                        ' The node Tag serves as the key into Aplicaciones; a tag with no entry
                        ' gets no special permissions.
                        If Aplicaciones.ContainsKey(aNodo.Tag) Then
                            Aplicación = Aplicaciones.Item(aNodo.Tag)
                        End If
                        If Aplicación IsNot Nothing Then
                            ' Special actions are the reverse of the normal ones. An action is
                            ' written only when it appears in AccionesDenegadas, so it records a grant and not a
                            ' denial.
                            For Each Acción As String In Aplicación.Acciones.Especiales
                                'Buscamos el permiso en la lista de permisos especiales seleccionado
                                If AccionesDenegadas.Contains(Acción) Then
                                    ' Each matching special action ends in PuntoYComa, in the
                                    ' order of Aplicación.Acciones.Especiales.
                                    If PermisoEspeciales = String.Empty Then
                                        'Se agrega el primer permiso
                                        PermisoEspeciales = Acción & PuntoYComa
                                    Else
                                        'Se agrega el siguiente permiso
                                        PermisoEspeciales = PermisoEspeciales & Acción & PuntoYComa
                                    End If
                                End If
                            Next
                        End If

                        ' An application gets an entry only when it has normal or special text.
                        ' The entry is AcciónAplicación, the tag, SimboloDeIgualdad, the normal
                        ' part, PuntoYComa, the special part, and then PuntoComa.
                        If PermisoNormales <> String.Empty OrElse PermisoEspeciales <> String.Empty Then
                            'Se agrega permisos para e grupo de usuarios
                            Permisos = Permisos & AcciónAplicación & aNodo.Tag & SimboloDeIgualdad & PermisoNormales & PuntoYComa & PermisoEspeciales & PuntoComa
                        End If
                    Next
                    ' Overwrites any earlier parameters, so the saved permissions are exactly what
                    ' the form shows.
                    .Parámetros = Permisos
                End With
                ' OnDoWork picks AddRecord or UpdateRecord from DatabaseAcción, which must already
                ' be set.
                Dim Evento As New Argumentos With {.Operación = OperacionesEnum.GrabandoInformación}

                'Se ejecuta el proceso
                If Not BackgroundWorker.IsBusy Then BackgroundWorker.RunWorkerAsync(Evento)
            Case sender Is btnExplorador
                ' Opens the user search. A selected record goes to ChangeActionEvents, and
                ' cancelling the search changes nothing.
                Dim bResp As Database.Módulos.Generales.Usuarios.Registro = BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.GENUSU, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.DistinctTodosMenosActivos, "", 0, "", False)
                If bResp IsNot Nothing Then
                    ChangeActionEvents(bResp)
                End If
            Case sender Is btnCancelar
                ' Setting DialogResult closes the form when it is shown modally.
                DialogResult = Windows.Forms.DialogResult.Cancel
        End Select

    End Sub

#End Region

#Region "Eventos de la Interfaz de Usuario"

    ''' <summary>
    ''' Runs on the worker thread. Every case writes its output into the same Argumentos, and the
    ''' Try makes sure e.Result is always set, even when a call throws.
    ''' </summary>
    Private Sub OnDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim Evento As Argumentos = DirectCast(e.Argument, Argumentos)
        Try
            Select Case Evento.Operación
                Case OperacionesEnum.CargandoInformación
                    ' Loads the branch and user-group lists, then fills both lookup controls
                    ' sorted by name.
                    CargarSucursales(New Database.Módulos.Generales.Sucursales.Colección())
                    CargarGruposUsuarios(New Database.Módulos.Generales.GruposUsuarios.Colección())

                    ctlSucursales.FillRecords(New Parámetros With {.OrderBy = Database.Módulos.Generales.Sucursales.Fields.Nombre.ToText})
                    ctlGruposUsuarios.FillRecords(New Parámetros() With {.OrderBy = Database.Módulos.Generales.GruposUsuarios.Fields.Nombre.ToText})

                Case OperacionesEnum.GetSiguienteFolio
                    ' Returns the next free user code in Resultado.
                    Evento.Resultado = Database.Módulos.Generales.Usuarios.Registro.GetSiguienteCódigo()

                Case OperacionesEnum.GetRegistro
                    ' An empty code returns every user, filled with no filter.
                    If txtCódigo.Text.Length = 0 Then
                        'Se crea la colección para que se puedan agregar los conceptos
                        Evento.Resultado = New Database.Módulos.Generales.Usuarios.Colección()
                        Evento.Resultado.FillRecords()
                    Else
                        ' When adding, only a user with the entered code is looked up: none found
                        ' means the code is free (Usuarios.OperaciónTerminada then lets the new user be captured).
                        If DatabaseAcción = DatabaseAcciónEnum.Add Then
                            ' In add mode the lookup matches only the typed code. An empty
                            ' collection means the code is free, and a found row means it is
                            ' already taken.
                            Evento.Resultado = New Database.Módulos.Generales.Usuarios.Colección
                            Evento.Resultado.FillRecords(New Parámetros() With {.Where = Database.Módulos.Generales.Usuarios.Fields.Código.ToFullName & "=" & txtCódigo.Text.ToSqlValue})
                        Else
                            Evento.Resultado = New Database.Módulos.Generales.Usuarios.Colección
                            ' Outside add mode the code is matched inside a grouped condition, and
                            ' rows are sorted by the name alias "Almacen".
                            Evento.Resultado.FillRecords(New Parámetros() With {.Where = Database.Módulos.Generales.Usuarios.Fields.Código.ToFullName & "=" & txtCódigo.Text.ToSqlValue & YGrupos & Database.Módulos.Generales.Usuarios.Fields.Código.ToFullName & "=" & txtCódigo.Text.ToSqlValue & CerrarGrupos, .OrderBy = Database.Módulos.Generales.Usuarios.Fields.Nombre.ToAliasForSort("Almacen")})
                        End If

                    End If

                Case OperacionesEnum.RestaurandoContraseña
                    ' Saves the password already set on objRegistro by the reset button.
                    objRegistro.UpdateRecord()

                Case OperacionesEnum.GrabandoInformación
                    ' Any DatabaseAcción other than Add or Update saves nothing, yet the operation
                    ' is still reported as correct.
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Add
                            objRegistro.AddRecord()
                        Case DatabaseAcciónEnum.Update
                            objRegistro.UpdateRecord()
                    End Select

                Case OperacionesEnum.EliminandoInformación
                    ' Deletes the record currently held in objRegistro.
                    objRegistro.DeleteRecord()

                ' These three operations do no work, so they fall through to a successful result.
                Case OperacionesEnum.CargandoNotificaciones

                Case OperacionesEnum.CancelandoDocumento

                Case OperacionesEnum.ValidandoDocumento

            End Select
            ' Reached only when the chosen case did not throw.
            Evento.OperaciónCorrecta = True
            e.Result = Evento
        Catch ex As Exception
            ' The exception is kept rather than rethrown, so the completion handler has to check
            ' HasExcepción or OperaciónCorrecta.
            Evento.Excepción = ex
            Evento.HasExcepción = True
            Evento.OperaciónCorrecta = False
            e.Result = Evento
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
