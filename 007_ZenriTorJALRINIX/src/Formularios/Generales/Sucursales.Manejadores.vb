' Handles the events of the branch catalog form: selecting or numbering a branch by folio, picking
' a default client, tracking edits and saving. Database work runs on ctrBackgroundWorker. Each
' request is an Argumentos object whose Operación chooses the branch taken in DoWork, and the
' object comes back in e.Result with Resultado or the caught exception. objRegistro is shared
' state. It is filled by the folio search or created on save, and DoWork later adds, updates or
' deletes it. The folio and save handlers lock the controls and show progress before starting the
' worker, so the user cannot edit while it runs.
#Region "Importaciones"

Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports DevComponents.DotNetBar
Imports System.ComponentModel
Imports ZenriTor.Core.Database
Imports System.Math
Imports MySql.Data.MySqlClient

#End Region

Namespace Formularios.Generales
Partial Public Class Sucursales
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "ctrFolio"

    ''' <summary>
    ''' Acts only while the folio button is enabled. It either opens the interactive search or
    ''' queues a background lookup, and the mode and folio text decide which one.
    ''' </summary>
    Private Sub ctrFolio_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrFolio.ButtonCustomClick

        If ctrFolio.ButtonCustom.Enabled Then

            ' When not adding and the folio is blank after trimming, the user picks a branch from
            ' the search dialog instead of querying the database by folio.
            If (MyBase.DatabaseAcción <> DatabaseAcciónEnum.Agregando) AndAlso (ctrFolio.Text.Trim.Length = 0) Then

                objRegistro = BuscarRegistro(Me, AplicacionesEnum.GENSUC, Core.Database.Enumeraciones.ModificadoresSqlEnum.Ninguno)

                If objRegistro IsNot Nothing Then

                    ctrFolio.RegistroSeleccionado = objRegistro

                    ' The after-selection handler is called directly, so a record chosen here is
                    ' processed the same way as one chosen through the control.
                    ctrFolio_AfterRegistroSeleccionado(ctrFolio, ctrFolio.RegistroSeleccionado)

                End If

            Else

                ' Controls are locked and progress is shown before the asynchronous call. Refresh
                ' repaints the form at once so these changes appear before the worker starts.
                MyBase.BloquearControles(True)
                MyBase.ChangeProgresoControl(True, True)
                MyBase.ChangeNotificación(ZenriTor.JALRINIX.Módulos.Constantes.MensajeBuscandoInformación)
                Me.Refresh()

                Dim objArgs As Argumentos

                ' Uses the untrimmed length. While adding, a folio of "  " has length 2, so it
                ' requests GetRegistro for that text rather than the next free folio.
                If (MyBase.DatabaseAcción = DatabaseAcciónEnum.Agregando) AndAlso (ctrFolio.Text.Length = 0) Then
                    objArgs = New Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                Else
                    objArgs = New Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                End If

                ' The request is skipped if the worker is already busy, because RunWorkerAsync
                ' would throw when called on a running worker.
                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(objArgs)
                End If

            End If

        End If

    End Sub

#End Region

#Region "ctrClientePorDefecto"

    ''' <summary>
    ''' Opens the client search. If a client is chosen, it copies that client's code into the field
    ''' and moves focus to the name. If the search is cancelled, the field is left unchanged.
    ''' </summary>
    Private Sub ctrClientePorDefecto_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrClientePorDefecto.ButtonCustomClick
        Me.Cursor = Cursors.WaitCursor
        MyBase.ChangeNotificación(ZenriTor.JALRINIX.Módulos.Constantes.MensajeEsperando)

        Dim objCliente As Database.Módulos.Ventas.Clientes.Registro
        objCliente = BuscarRegistro(Me, AplicacionesEnum.VENCLI, Core.Database.Enumeraciones.ModificadoresSqlEnum.Ninguno)

        If objCliente IsNot Nothing Then
            Me.ctrClientePorDefecto.Text = objCliente.Código
            Me.ctrNombre.Focus()
        End If

        MyBase.ChangeNotificación(ZenriTor.JALRINIX.Módulos.Constantes.MensajeListoParaLaAcción)
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Controles"

    ''' <summary>
    ''' For text boxes it shows "used separator maximum" in the status bar. For example, 12
    ''' characters in a box whose MaxLength is 50 gives 12, the separator, then 50. The layout is
    ''' recalculated only when the panel changes from hidden to shown.
    ''' </summary>
    Private Sub Control_GotFocus(sender As Object, e As EventArgs) Handles ctrFolio.GotFocus, ctrNombre.GotFocus, ctrRFC.GotFocus, ctrEstado.GotFocus, ctrCiudad.GotFocus, ctrPais.GotFocus, ctrCalle.GotFocus, ctrCodigoPostal.GotFocus, ctrNumeroExterior.GotFocus, ctrNumeroInterior.GotFocus, ctrColonia.GotFocus, ctrMunicipio.GotFocus, ctrTelefono1.GotFocus, ctrTelefono2.GotFocus, ctrClientePorDefecto.GotFocus
        If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX) OrElse (TypeOf sender Is PasswordTextBoxX) Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & ZenriTor.JALRINIX.Módulos.Constantes.SeparadorDeCaracteres & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True : ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles ctrFolio.LostFocus, ctrNombre.LostFocus, ctrRFC.LostFocus, ctrEstado.LostFocus, ctrCiudad.LostFocus, ctrPais.LostFocus, ctrCalle.LostFocus, ctrCodigoPostal.LostFocus, ctrNumeroExterior.LostFocus, ctrNumeroInterior.LostFocus, ctrColonia.LostFocus, ctrMunicipio.LostFocus, ctrTelefono1.LostFocus, ctrTelefono2.LostFocus, ctrClientePorDefecto.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False : ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub Control_TextChanged(sender As Object, e As EventArgs) Handles ctrFolio.TextChanged, ctrNombre.TextChanged, ctrRFC.TextChanged, ctrEstado.TextChanged, ctrCiudad.TextChanged, ctrPais.TextChanged, ctrCalle.TextChanged, ctrCodigoPostal.TextChanged, ctrNumeroExterior.TextChanged, ctrNumeroInterior.TextChanged, ctrColonia.TextChanged, ctrMunicipio.TextChanged, ctrTelefono1.TextChanged, ctrTelefono2.TextChanged, ctrClientePorDefecto.TextChanged
        ' Changes made while the sender is locked (Bloqueado) are ignored, so text written while
        ' controls are locked does not mark the form as modified or recompute CanSave.
        If Not sender.Bloqueado Then
            MyBase.Modificado = True
            If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX) OrElse (TypeOf sender Is PasswordTextBoxX) Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length.ToString, 0) & ZenriTor.JALRINIX.Módulos.Constantes.SeparadorDeCaracteres & FormatNumber(sender.MaxLength, 0)
            End If
            ' Automatic colony search is offered only for a positive postal code.
            Me.ctrBuscarColoniaAutomáticamente.ButtonCustom.Enabled = ctrCodigoPostal.Value > 0
            If (sender Is Me.ctrCodigoPostal) AndAlso (EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente) Then
                ' Writing ctrColonia.Text raises this handler again for ctrColonia. That nested
                ' pass refreshes the counter and CanSave before this pass continues.
                ctrColonia.Text = GetRegistroColonia()
            End If
            MyBase.ChangeNotificación(ZenriTor.JALRINIX.Módulos.Constantes.MensajeListoParaLaAcción)
            ' Saving needs edit permission and edit mode, a street that is non-blank after
            ' trimming, and both phone controls valid. A street of only spaces disables Grabar.
            MyBase.CanSave = MyBase.CanEdit AndAlso (MyBase.FormularioAcción = FormularioAcciónEnum.Editando)
            MyBase.CanSave = MyBase.CanSave AndAlso (ctrCalle.Text.Trim.Length > 0)
            MyBase.CanSave = MyBase.CanSave AndAlso ctrTelefono1.IsValid AndAlso ctrTelefono2.IsValid
            Me.ctrGrabar.Enabled = MyBase.CanSave
        End If
    End Sub

#End Region

#Region "ctrGrabar"

    Private Sub ctrGrabar_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrGrabar.Click

        If Not sender.Bloqueado Then

            Dim Grabar As Boolean = True

            ' Select Case on True runs the first Case whose expression evaluates to True, so each
            ' Case acts as a test on the sender.
            Select Case Grabar

                Case (sender Is Me.ctrGrabar)

                    MyBase.BloquearControles(True)
                    MyBase.ChangeProgresoControl(True, True)
                    MyBase.ChangeNotificación(ZenriTor.JALRINIX.Módulos.Constantes.MensajeGrabandoInformación)
                    Me.Refresh()

                    ' A new record is created only when nothing was loaded. It takes the trimmed
                    ' folio as its code, while a loaded record keeps its own code and has its
                    ' fields overwritten below.
                    If objRegistro Is Nothing Then objRegistro = New Database.Módulos.Generales.Sucursales.Registro With {.Código = ctrFolio.Text.Trim}

                    With objRegistro
                        .Nombre = Me.ctrNombre.Text
                        .Domicilio.Calle = Me.ctrCalle.Text
                        .Domicilio.NúmeroExterior = Me.ctrNumeroExterior.Text
                        .Domicilio.NúmeroInterior = Me.ctrNumeroInterior.Text
                        .Domicilio.Colonia = Me.ctrColonia.Text
                        ' The numeric postal code is turned into text with the project's
                        ' postal-code format before it is stored.
                        .Domicilio.CódigoPostal = Format(ctrCodigoPostal.Value, ZenriTor.JALRINIX.Módulos.Constantes.FormatoCódigoPostal)
                        .Domicilio.Ciudad = Me.ctrCiudad.Text
                        .Domicilio.Municipio = Me.ctrMunicipio.Text
                        .Domicilio.Estado = Me.ctrEstado.Text
                        .Domicilio.País = Me.ctrPais.Text
                        .Teléfono1 = Me.ctrTelefono1.Text
                        .Teléfono2 = Me.ctrTelefono2.Text
                        .ClienteParaAplicaciones = Me.ctrClientePorDefecto.Text
                    End With

                    Dim objArgs As Argumentos
                    ' DoWork chooses between adding and updating from DatabaseAcción, so the mode
                    ' must already be set when this request is queued.
                    objArgs = New Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}

                    If Not Me.ctrBackgroundWorker.IsBusy Then
                        Me.ctrBackgroundWorker.RunWorkerAsync(objArgs)
                    End If

                Case (sender Is Me.ctrCancelar)

                    Me.DialogResult = Windows.Forms.DialogResult.Cancel

            End Select

        End If

    End Sub

#End Region

#Region "Transacciones"

    ''' <summary>
    ''' Runs on the worker thread. Operación picks the work to do, any result goes into
    ''' objArgs.Resultado, and the same object is returned through e.Result to the completion event.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArgs As Argumentos = CType(e.Argument, Argumentos)
        Try
            Select Case objArgs.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    objArgs.Resultado = Database.Módulos.Generales.Sucursales.Registro.GetSiguienteCódigo

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro

                    ' An empty folio loads the collection without filter parameters.
                    If (Me.ctrFolio.Text.Length = 0) Then

                        objArgs.Resultado = New Database.Módulos.Generales.Sucursales.Colección
                        objArgs.Resultado.GetInstance()

                    Else

                        ' While adding, the folio must match exactly. MySqlHelper.EscapeString
                        ' escapes special characters in the folio before it is spliced into the
                        ' Where text.
                        If (MyBase.DatabaseAcción = DatabaseAcciónEnum.Agregando) Then

                            objArgs.Resultado = New Database.Módulos.Generales.Sucursales.Colección
                            objArgs.Resultado.GetInstance(New Parámetros With {.Where = Campos.Folio.Nombre & OperadoresComparación.Igual & Comillas(MySqlHelper.EscapeString(ctrFolio.Text))})

                        Else

                            objArgs.Resultado = New Database.Módulos.Generales.Sucursales.Colección
                            ' Otherwise it loads branches whose folio is greater than or equal to
                            ' the typed one, ordered by name.
                            objArgs.Resultado.GetInstance(New Parámetros With {.Where = Campos.Folio.Nombre & OperadoresComparación.Mayor & Comillas(MySqlHelper.EscapeString(ctrFolio.Text)) & OperadoresLogicos.O & Campos.Folio.Nombre & OperadoresComparación.Igual & Comillas(MySqlHelper.EscapeString(ctrFolio.Text)), .OrderBy = Campos.Nombre.Nombre})

                        End If

                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' Only the adding and editing modes write. Any other mode falls through and is
                    ' still reported as a success.
                    Select Case MyBase.DatabaseAcción

                        Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregando
                            objRegistro.AddRecord()

                        Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editando
                            objRegistro.UpdateRecord()

                    End Select

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()

                ' These operations do no work here but are still marked as successful.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

            End Select

            objArgs.OperaciónCorrecta = True
            e.Result = objArgs

        Catch ex As Exception
            objArgs.Excepción = ex
            objArgs.HasExcepción = True
            objArgs.OperaciónCorrecta = False
            e.Result = objArgs
        End Try
    End Sub

#End Region

End Class
End Namespace
