Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Acreedor = ZenriTor.JALRINIX.Database.Módulos.Bancos.Acreedores

Namespace Formularios.Bancos

    Partial Public Class Acreedores
        Inherits CatalogForm

        Private CorreoAviso As String

#Region "Acciones disparados por botones"

        ''' <summary>
        ''' Opens a search in one of three ways. Outside inserts, a blank Código box opens the
        ''' interactive creditor search. A blank rubro button opens the rubro search. Any other case
        ''' looks up the typed text on the background worker. The sender and its Tag are late-bound,
        ''' so any control wired here must expose Tag.IsValid.
        ''' </summary>
        Private Sub Buscar_ButtonCustomClick(sender As Object, e As EventArgs)

            ' Nothing happens unless the sender's Tag reports itself valid.
            If Not sender.Tag.IsValid Then Exit Sub

            ' This check comes first and does not test the sender. So outside inserts, a blank
            ' Código box opens the creditor search even when the rubro button was clicked.
            If DatabaseAcción <> DatabaseAcciónEnum.Insert AndAlso txtCódigo.Text.Trim().Length = 0 Then

                ' A cancelled search returns Nothing, which leaves objRegistro cleared and skips
                ' the screen update below.
                Me.objRegistro = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.BANACR, 3, "e7cad5a2-475f-4e9c-bd4a-10dbfcdde6fa", 0, "", False), Acreedor.Registro)

                If Me.objRegistro IsNot Nothing Then

                    txtCódigo.RegistroSeleccionado = Me.objRegistro

                    ' The text-changed handler is called directly, with the chosen record, to
                    ' refresh the screen as if the user had typed the code.
                    txtCódigo_ControlTextoCambiado(txtCódigo, txtCódigo.RegistroSeleccionado)

                End If

            ElseIf sender Is btnBuscarRubro AndAlso btnBuscarRubro.Text.Trim().Length = 0 Then

                ' The rubro search result is kept untyped and handed to the same handlers used for
                ' a typed code.
                Dim r As Object = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.BANCFGRUB, 3, "7036532d-443e-4855-ae7b-1433f1594183", 0, "", False)

                If r IsNot Nothing Then

                    txtCódigo_ControlTextoCambiado(btnBuscarRubro, r)

                    ' RegistroSeleccionado must be set before Controles_ControlTextoCambiado runs.
                    ' CanSave there needs a selected rubro with a non-empty code.
                    btnBuscarRubro.RegistroSeleccionado = r

                    Controles_ControlTextoCambiado(sender, EventArgs.Empty)

                End If

            Else

                ' The lock, the progress bar and the message are applied before the worker starts.
                ' Refresh paints them immediately, because the UI thread is not idle until this
                ' handler returns.
                BloquearControles(True)

                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)

                Me.Refresh()

                ' argumentos stays Nothing for any sender other than txtCódigo or btnBuscarRubro,
                ' and then no background work is started.
                Dim argumentos As Clases.BackgroundWorker.Argumentos = Nothing

                Select Case True

                    Case sender Is txtCódigo

                        ' An insert with an empty code asks for the next free code. Every other
                        ' case looks up the record by the typed code.
                        If DatabaseAcción = DatabaseAcciónEnum.Insert AndAlso txtCódigo.Text.Length = 0 Then

                            argumentos = New Clases.BackgroundWorker.Argumentos() With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio} '<- Folio de alta.

                        Else

                            argumentos = New Clases.BackgroundWorker.Argumentos() With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro} '<- Búsqueda del registro por número de folio.

                        End If

                    Case sender Is btnBuscarRubro

                        argumentos = New Clases.BackgroundWorker.Argumentos() With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRubro} '<- Búsqueda del rubro.

                End Select

                If argumentos IsNot Nothing Then
                    ' RunWorkerAsync throws when the worker is already running, so the request is
                    ' only queued while it is idle.
                    If Not BackgroundWorker.IsBusy Then BackgroundWorker.RunWorkerAsync(argumentos)
                End If

            End If

        End Sub

        ''' <summary>
        ''' Only text boxes show the counter, as the current length, the message, then MaxLength.
        ''' For example, 12 typed characters with MaxLength 60 give "12", then the message, then
        ''' "60". FormatNumber with 0 decimals also applies digit grouping for lengths of 1000 or
        ''' more.
        ''' </summary>
        Private Sub Controles_MouseEnter(sender As Object, e As EventArgs)

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then

                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.MensajeCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)

                ' RecalcLayout runs only when the panel's visibility actually changes, not on
                ' every mouse entry.
                If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then

                    Me.ctrStatusBarCaracteresDisponibles.Visible = True
                    Me.ctrStatusBar.RecalcLayout()

                End If

            End If

        End Sub

        Private Sub Controles_MouseLeave(sender As Object, e As EventArgs)

            If Me.ctrStatusBarCaracteresDisponibles.Visible Then

                Me.ctrStatusBarCaracteresDisponibles.Visible = False
                Me.ctrStatusBar.RecalcLayout()

            End If

        End Sub

        ''' <summary>
        ''' Runs after any field edit. It marks the form modified, refreshes the character counter
        ''' and updates the postal-code search button. It then rebuilds CanSave as a chain of
        ''' conditions that can only narrow it.
        ''' </summary>
        Private Sub Controles_ControlTextoCambiado(sender As Object, e As EventArgs)

            ' An edit from a control that reports itself invalid changes nothing, not even
            ' Modificado.
            If Not sender.IsValid Then Exit Sub

            Me.Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then

                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.MensajeCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)

            End If

            ' Si el control ya tiene un valor que no es 0 (cero) habilitamos el botón de búsqueda de colonias, de lo contrario lo inhabilitamos.
            txtCódigoPostal.ButtonCustom.Enabled = txtCódigoPostal.Value > 0

            ' Si el control que originó el evento es el código postal y se ha activado el auto-llenado por parámetro
            ' limpiamos la colonia.
            If sender Is txtCódigoPostal AndAlso EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente Then txtColonia.Text = ""

            ChangeNotificación(Constantes.MensajeContinuarCaptura)

            ' CanSave starts True only in NuevoRegistro. Each later line can only turn it off.
            CanSave = FormularioAcción = FormularioAcciónEnum.NuevoRegistro '<- Solamente si se trata de un alta de registro.

            ' AndAlso short-circuits, so Código is read only when a rubro is selected. For
            ' example, a new record with rubro code "" is not savable.
            CanSave = CanSave AndAlso Not btnBuscarRubro.RegistroSeleccionado Is Nothing AndAlso btnBuscarRubro.RegistroSeleccionado.Código <> ""

            ' A name of only spaces trims to length 0 and blocks saving.
            CanSave = CanSave AndAlso txtNombre.Text.Trim.Length > 0 '<- Todos los demás campos que consideremos necesarios.

            CanSave = CanSave AndAlso txtTeléfono1.IsValid AndAlso txtTeléfono2.IsValid '<- Validaciones de máscara de los campos de teléfono.

            ' The save button simply mirrors the final CanSave.
            Me.btnGrabar.Enabled = CanSave

        End Sub

        ''' <summary>
        ''' Handles the save, cancel and notices buttons. A sender whose late-bound BlockEvent is
        ''' True is ignored.
        ''' </summary>
        Private Sub Botones_Click(sender As Object, e As EventArgs)

            If sender.BlockEvent Then Exit Sub

            Select Case True

                Case sender Is btnGrabar

                    BloquearControles(True)

                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)

                    Me.Refresh()

                    ' A Nothing objRegistro means a new record. Only then is the code copied from
                    ' the box, so an existing record keeps its stored Código.
                    If Me.objRegistro Is Nothing Then

                        Me.objRegistro = New Acreedor.Registro() '<- Instancia de objeto para alta de datos.

                        Me.objRegistro.Código = txtCódigo.Text.Trim() '<- Código.

                    End If

                    ' Every field is copied from the screen on the UI thread before the worker
                    ' reads objRegistro.
                    With Me.objRegistro

                        .Rubro = btnBuscarRubro.RegistroSeleccionado

                        .Nombre = txtNombre.Text '<- Nombre.

                        .Domicilio.Calle = txtCalle.Text
                        .Domicilio.NúmeroExterior = txtNumeroExterior.Text
                        .Domicilio.NúmeroInterior = txtNumeroInterior.Text
                        .Domicilio.Colonia = txtColonia.Text
                        ' The postal code is stored as text in the configured number format.
                        ' CambiarAcción later turns it back into a number with IsNumeric.
                        .Domicilio.CódigoPostal = Format(txtCódigoPostal.Value, ValoresDeTexto.FormatoDeNúmeroDeCódigoPostal)
                        .Domicilio.Ciudad = txtCiudad.Text
                        .Domicilio.Municipio = txtMunicipio.Text
                        .Domicilio.Estado = txtEstado.Text
                        .Domicilio.País = txtPais.Text

                        .Teléfono1 = txtTeléfono1.Text
                        .Teléfono2 = txtTeléfono2.Text

                    End With

                    Dim argumentos As New Clases.BackgroundWorker.Argumentos() With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}

                    If Not BackgroundWorker.IsBusy Then BackgroundWorker.RunWorkerAsync(argumentos)

                Case sender Is btnCancelar

                    ' Setting DialogResult on a form shown modally closes it.
                    DialogResult = Windows.Forms.DialogResult.Cancel

                Case sender Is btnAvisos

                    ' On insert, the notices result is kept in CorreoAviso, and the save step uses
                    ' it once the creditor exists. On update the result is not kept.
                    If DatabaseAcción = DatabaseAcciónEnum.Insert Then

                        CorreoAviso = CStr(EjecutaAplicación(AplicacionesEnum.NPAVISOS, "a7ecdedd-4f9e-4fa3-9f87-7f9def0529af", Me, DatabaseAcciónEnum.Insert, False, New Módulos.Aplicaciones.Referencias() With {.Objeto = objRegistro, .ObjetoAdicional = 1000, .ObjetoAdicional2 = TipoCondiciónAvisoEnum.AlGenerarPago, .Nombre = txtNombre.Text}))

                    ElseIf DatabaseAcción = DatabaseAcciónEnum.Update Then

                        EjecutaAplicación(AplicacionesEnum.NPAVISOS, "a7ecdedd-4f9e-4fa3-9f87-7f9def0529af", Me, DatabaseAcciónEnum.Update, False, New Módulos.Aplicaciones.Referencias() With {.Objeto = objRegistro, .ObjetoAdicional = 1000, .ObjetoAdicional2 = TipoCondiciónAvisoEnum.AlGenerarPago, .Nombre = txtNombre.Text})

                    End If

                    If txtNombre.Enabled Then txtNombre.Focus()

            End Select

        End Sub

#End Region

#Region "Bloque de instrucciones en BackgroundWorker"

        ''' <summary>
        ''' Runs on the worker thread. Every operation, including a failed one, ends by putting
        ''' argumentos into e.Result. Exceptions are recorded in Excepción and HasExcepción rather
        ''' than rethrown.
        ''' </summary>
        Private Sub BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

            Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

            Try

                Select Case argumentos.Operación

                    Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio

                        argumentos.Resultado = Acreedor.Registro.GetSiguienteCódigo()

                    Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro '<- Búsqueda de registro.

                        ' An empty code still produces a Colección result, so every GetRegistro
                        ' run returns the same result type.
                        If txtCódigo.Text.Length = 0 Then '<- Devuelve una colección vacía para pasar el proceso.

                            argumentos.Resultado = New Acreedor.Colección() : argumentos.Resultado.Obtener()

                        Else

                            '<- Búsqueda normal por folio.

                            If DatabaseAcción = DatabaseAcciónEnum.Insert Then

                                '<- Búsqueda del registro por número de folio.
                                argumentos.Resultado = New Acreedor.Colección() : argumentos.Resultado.Obtener(New Parámetros() With {.Where = " bacr_cod = '" & TextoSql(txtCódigo.Text) & "'"})

                            Else

                                '<- Búsqueda del registro por código (banacr no guarda versiones).
                                argumentos.Resultado = New Acreedor.Colección() : argumentos.Resultado.Obtener(New Parámetros() With {.Where = " (bacr_cod = '" & TextoSql(txtCódigo.Text) & "')"})

                            End If

                        End If

                    Case Clases.BackgroundWorker.OperacionesEnum.GetRubro '<- Búsqueda de rubro.

                        ' The rubro is looked up by the exact code shown on the button, escaped
                        ' through TextoSql.
                        argumentos.Resultado = New Rubros.Colección() : argumentos.Resultado.Obtener(New Parámetros() With {.Where = " (bcr_cod = '" & TextoSql(btnBuscarRubro.Text) & "')"})

                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación '<- Altas y cambios.

                        Select Case DatabaseAcción

                            Case DatabaseAcciónEnum.Insert

                                ' The notice can only be stored after AddRecord, because it is
                                ' keyed by the creditor's Código.
                                objRegistro.AddRecord()

                                If CorreoAviso <> "" Then

                                    ' The notice is keyed by catalog, condition and creditor code.
                                    ' InicializaRegistro runs with those keys set and the email
                                    ' blank. The email from CorreoAviso is assigned afterwards and
                                    ' then saved with UpdateRecord.
                                    Dim objAviso As New Comunes.Avisos.Registro()

                                    With objAviso

                                        .Catálogo = AplicacionesEnum.BANACR.ToString()
                                        .Condición = TipoCondiciónAvisoEnum.AlGenerarPago
                                        .Código = objRegistro.Código
                                        .CorreoElectrónico = ""

                                        .InicializaRegistro()

                                        .CorreoElectrónico = CorreoAviso

                                        .UpdateRecord()

                                    End With

                                End If

                            ' Updates save only the creditor. No notice record is written here.
                            Case DatabaseAcciónEnum.Update

                                objRegistro.UpdateRecord()

                        End Select

                    Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación '<- Eliminación de registros.

                        ' Deletes the record that was loaded into objRegistro before confirmation.
                        objRegistro.DeleteRecord()

                End Select

                ' OperaciónCorrecta becomes True only if the selected operation finished without
                ' throwing.
                argumentos.OperaciónCorrecta = True
                e.Result = argumentos

            Catch ex As Exception

                argumentos.Excepción = ex
                argumentos.HasExcepción = True

                argumentos.OperaciónCorrecta = False
                e.Result = argumentos

            End Try

        End Sub

        ''' <summary>
        ''' Doubles backslashes and single quotes for use inside a quoted SQL literal. For example,
        ''' O'Neil\A becomes O''Neil\\A. Nothing is returned as Nothing, and concatenation with
        ''' &amp; treats it as an empty string.
        ''' </summary>
        Private Shared Function TextoSql(valor As String) As String

            If valor Is Nothing Then Return valor

            Return valor.Replace("\", "\\").Replace("'", "''")

        End Function

#End Region

    End Class

End Namespace
