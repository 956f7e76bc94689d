' Edits the special parameters of one inventory article: three switches plus a commission type and
' amount. These are stored as a single concatenated text in a ParámetrosEspeciales record, keyed
' by the INVART catalogue and the article's code. Showing the form locks the controls and starts
' ctrBackgroundWorker to read that record, and the completion handler decodes the text back into
' the controls. Editing marks the form modified, and Guardar rebuilds the text and hands the save
' to the same worker, whose completion ends the dialog with Yes. Both worker runs share
' objParámetrosEspeciales and report through a Clases.BackgroundWorker.Argumentos object.
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Funciones

Namespace Formularios.Inventarios.Artículo
Public Class ParámetrosEspeciales
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Controles"
    ''' <summary>
    ''' Article whose Código keys the parameter record; both loading and saving read it, so it needs
    ''' a value before the form is shown.
    ''' </summary>
    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
    ''' <summary>
    ''' Record shared between the UI thread and the worker; loading fills it, and Guardar replaces
    ''' it with a freshly built one before the save runs.
    ''' </summary>
    Public WithEvents objParámetrosEspeciales As ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Left at the NO_DEFINIDA sentinel, no reference name is shown in the status bar.
    ''' </summary>
    Public NombreReferencia As String = NO_DEFINIDA
#End Region

#Region "Métodos"

    Public Sub New()

        ' Llamada necesaria para diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.InicializaControles()

    End Sub

#End Region

#Region "Eventos"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        'Permisos para los botones de la barra de herramientas del mantenimiento
        ' Recupera los permisos de acciones especiales para el usuario
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' The user's action parameter list holds markers that deny actions, so each action is
        ' allowed only when its marker is absent from the list for ClaveAutorizada.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroEliminar)

        ' Agrega los controles que se van a bloquear
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' These containers are what the locking and unlocking helpers toggle while the worker
        ' runs.
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)


        'Establece una referencia cuando esta pantalla se ha abierto por medio de otra ventana.
        If Not Me.NombreReferencia = NO_DEFINIDA Then
            'Coloca el nombre de la referencia
            If Me.NombreReferencia.Length > 20 Then
                ' Names longer than 20 characters are cut; a 25-character name shows its first 20
                ' characters followed by MENSAJE_RESERVADO.
                Me.ctrStatusBarRegistro.Text = Me.NombreReferencia.Substring(0, 20) + MENSAJE_RESERVADO
            Else
                Me.ctrStatusBarRegistro.Text = Me.NombreReferencia
            End If
            Me.ctrStatusBarRegistro.Visible = True
            ' The status bar must recalculate its layout for the newly visible item to take space.
            Me.ctrStatusBar.RecalcLayout()
        End If

        ' The Guardar button borrows the symbol and caption of the toolbar Save item when editing,
        ' or of the New item when inserting; any other action leaves it as designed.
        If Me.DatabaseAcción = DatabaseAcciónEnum.Edición Then
            Me.ctrGuardar.Symbol = ChrW(ctrToolItemSave.SymbolSet)
            Me.ctrGuardar.Text = ctrToolItemSave.Text
        ElseIf Me.DatabaseAcción = DatabaseAcciónEnum.Inserción Then
            Me.ctrGuardar.Symbol = ChrW(ctrToolItemNew.SymbolSet)
            Me.ctrGuardar.Text = ctrToolItemNew.Text
        End If

        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Controls stay locked until the load completes; if the worker is already busy no load
        ' starts here and they stay locked.
        Me.BloquearControles()
        Me.ChangeProgresoControl(Visible:=True)
        Me.ChangeNotificación(MensajeCargandoInformación)
        Me.Refresh()

        ' The operation tag tells DoWork and the completion handler which branch to run.
        Dim Argumentos As New Clases.BackgroundWorker.Argumentos With
        {
            .Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
        }
        If Not Me.ctrBackgroundWorker.IsBusy Then
            Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
        End If
    End Sub

    Private Sub PresionarTeclas(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is swallowed and moves focus through the fields in a fixed cycle instead of
        ' triggering a default button.
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True

            Select Case True
                Case Me.ActiveControl Is Me.ctrPrecioCero
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrMostrarEnTienda
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrPagarComisión
                    ' The commission type is skipped when paying commission is off, because it is
                    ' disabled then.
                    If Me.ctrTipoComisión.Enabled Then
                        Me.ctrTipoComisión.Focus()
                    Else
                        Me.ctrPrecioCero.Focus()
                    End If
                Case Me.ActiveControl Is Me.ctrTipoComisión
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrImporteComisión
                    ' The commission amount is the last field, so focus wraps back to the first
                    ' switch.
                    Me.ctrPrecioCero.Focus()
            End Select
        End If
    End Sub

    Private Sub CerrarVentanas(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Pregunta si se guarda el registro:         

        If Me.ctrBackgroundWorker.IsBusy Then
            ' Closing is refused while a load or save runs, since the completion handler still has
            ' to touch this form.
            e.Cancel = True
            Return
        End If

        ' With unsaved changes the close goes ahead only when the user answers Yes.
        If Me.Modificado AndAlso ShowNotSaveMessage(Me, MensajeGuardarSalir).Resultado <> Windows.Forms.DialogResult.Yes Then
            e.Cancel = True
        End If

    End Sub

#Region "Eventos de la base de datos"
    Private Sub DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub
#End Region

#Region "Eventos de la barra de herramientas"
    Private Sub ToolBarItemActionChange(ByVal ToolItemName As String) Handles MyBase.ToolBarItemActionChange

    End Sub
#End Region

#Region "Controles"

#Region "Funciones"

    Private Overloads Sub BloquearControles(Optional ByVal ctrToolItemSave As Boolean = True, Optional ByVal ctrToolItemClose As Boolean = True, Optional ByVal ctrToolItemNew As Boolean = True,
                                            Optional ByVal ctrToolItemEdit As Boolean = True, Optional ByVal ctrToolItemDelete As Boolean = True, Optional ByVal ctrToolItemSearch As Boolean = True,
                                            Optional ByVal ctrToolItemPrint As Boolean = True)
        ' Each argument enables or disables its toolbar item; Guardar and Cancelar mirror the Save
        ' and Close items.
        Me.ctrToolItemSave.Enabled = ctrToolItemSave
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = ctrToolItemClose
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        ' Hidden items are always disabled, whatever the argument says.
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, ctrToolItemNew)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, ctrToolItemEdit)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, ctrToolItemDelete)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, ctrToolItemSearch)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, ctrToolItemPrint)
    End Sub

    Private Sub ctrTipoDeterminación_ValueChanged(sender As Object, e As System.EventArgs) Handles ctrTipoComisión.SelectedIndexChanged,
        ctrPrecioCero.ValueChanged, ctrMostrarEnTienda.ValueChanged, ctrPagarComisión.ValueChanged, ctrImporteComisión.ValueChanged

        ' IsInitializing is read late-bound on the sender, so every control wired here must expose
        ' it; changes made while a control initializes are ignored.
        If Not sender.IsInitializing Then
            ' The commission type and amount are editable only while paying commission is switched
            ' on.
            Me.ctrTipoComisión.Enabled = Me.ctrPagarComisión.Value
            Me.ctrImporteComisión.Enabled = Me.ctrPagarComisión.Value

            ' Any accepted change marks the form dirty, which makes the closing handler ask before
            ' discarding.
            Me.Modificado = True
            Me.ChangeNotificación(MensajeMarcadoCambios)
        End If
    End Sub
#End Region

#End Region
#End Region


    Private Sub _ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        If Not sender.IsInitializing Then
            Select Case True
                Case sender Is Me.ctrGuardar
                    Me.BloquearControles()
                    Me.ChangeProgresoControl(Visible:=True)
                    Me.ChangeNotificación(MensajeGrabandoInformación)
                    Me.Refresh()
                    ' A new record is built from the controls rather than editing the loaded one.
                    Me.objParámetrosEspeciales = New ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro
                    With Me.objParámetrosEspeciales
                        .Catálogo = Módulos.Aplicaciones.AplicacionesEnum.INVART.ToString
                        .Código = Me.objRegistro.Código
                        ' The text starts from NO_DEFINIDO, and a marker is appended for each
                        ' switch that is on, in a fixed order.
                        .Parámetros = NO_DEFINIDO
                        If Me.ctrPrecioCero.Value Then
                            .Parámetros &= ParámetrosEspeciales_INVART_VenderPrecioCero
                        End If
                        If Me.ctrMostrarEnTienda.Value Then
                            .Parámetros &= ParámetrosEspeciales_INVART_MostrarEnTienda
                        End If
                        If Me.ctrPagarComisión.Value Then
                            ' The commission segment is its marker, then the type text,
                            ' MENSAJE_PARAMETRO, the amount and String_Sello; loading splits it
                            ' back on that separator.
                            .Parámetros &= ParámetrosEspeciales_INVART_Comisión & Me.ctrTipoComisión.SelectedItem.ToString & MENSAJE_PARAMETRO & CStr(Me.ctrImporteComisión.Value) & String_Sello
                        End If
                    End With

                    'Establece un hilo exclusivo para la transformación de la base de datos
                    '------------------------------------------------------------------------------------------
                    Dim Argumentos As New Clases.BackgroundWorker.Argumentos With
                {
                    .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                }
                    ' If the worker is busy the save is not started, and the controls stay locked.
                    If Not Me.ctrBackgroundWorker.IsBusy Then
                        Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                    End If

                Case sender Is Me.ctrCancelar
                    ' Setting DialogResult ends the dialog, which still passes through the closing
                    ' handler and its unsaved-changes prompt.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Select
        End If
    End Sub

#Region "BackgroundWorker"
    ''' <summary>
    ''' Runs off the UI thread, so it only touches the record objects and reports success or failure
    ''' through Argumentos rather than through the controls.
    ''' </summary>
    Private Sub BackgroundWorkerDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        'Obtiene los argumentos del proceso
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = e.Argument
        Try
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Obtiene los parámetros especiales
                    Me.objParámetrosEspeciales = New ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro
                    With Me.objParámetrosEspeciales
                        Dim Parámetros As New Parámetros
                        ' The code is placed inside a quoted literal after doubling backslashes
                        ' and single quotes, so a code such as O'B becomes O''B in the filter.
                        Parámetros.Where = "Catalogo = '" & Módulos.Aplicaciones.AplicacionesEnum.INVART.ToString & "' AND Codigo = '" & Replace(Replace(Me.objRegistro.Código, "\", "\\"), "'", "''") & "'"
                        .FillRecord(Parámetros)
                    End With
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Saves the record that Guardar built from the controls.
                    Me.objParámetrosEspeciales.AddRecord(True)
            End Select
            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos

        Catch ex As Exception
            ' Every exception is captured in Argumentos instead of propagating, so the completion
            ' handler always receives a result object.
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos

        End Try
    End Sub

    Private Sub CompletedBackgroundWorker(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        'Obtiene los argumentos del proceso
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        ' Failures skip the normal path and go to the error block.
        If Not Argumentos.OperaciónCorrecta Then GoTo Error_
        'Ha concluido la transacción
        Me.Modificado = False

        Me.ChangeProgresoControl(Visible:=False)
        ' Controls are unlocked before the branch-specific work, for both load and save.
        Me.DesbloquearControles()

        'Compara que operación se ha hecho
        Select Case Argumentos.Operación
            Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                'Actualiza los controles
                '--------------------------------------------------------------
                If Me.objParámetrosEspeciales IsNot Nothing Then
                    Me.ctrPrecioCero.Value = objParámetrosEspeciales.Parámetros.Contains(ParámetrosEspeciales_INVART_VenderPrecioCero)
                    Me.ctrMostrarEnTienda.Value = objParámetrosEspeciales.Parámetros.Contains(ParámetrosEspeciales_INVART_MostrarEnTienda)
                    Me.ctrPagarComisión.Value = objParámetrosEspeciales.Parámetros.Contains(ParámetrosEspeciales_INVART_Comisión)
                    ' The type and amount are reset to defaults first, so a missing or unreadable
                    ' commission segment leaves index 0 and 0.0.
                    Me.ctrTipoComisión.SelectedIndex = 0
                    Me.ctrImporteComisión.Value = 0.0
                    If Me.ctrPagarComisión.Value Then
                        Try
                            ' Takes the commission text that GetSubCadena returns between the
                            ' commission marker and String_Sello, such as a type, separator and
                            ' amount.
                            Dim strComisión = Core.Funciones.Textos.GetSubCadena(objParámetrosEspeciales.Parámetros, ParámetrosEspeciales_INVART_Comisión, String_Sello)
                            ' Only the first character of MENSAJE_PARAMETRO is used as the split
                            ' separator.
                            Dim strTipo = strComisión.Split(CChar(MENSAJE_PARAMETRO))(0)
                            For Each item In Me.ctrTipoComisión.Items
                                ' The type is matched by its text; if no item matches, the default
                                ' index 0 remains.
                                If item.ToString = strTipo Then
                                    Me.ctrTipoComisión.SelectedItem = item
                                    Exit For
                                End If
                            Next
                            ' The second piece is the amount; for a segment reading A, separator,
                            ' 12.5, this gives 12.5.
                            Me.ctrImporteComisión.Value = CType(strComisión.Split(CChar(MENSAJE_PARAMETRO))(1), Double)
                        Catch ex As Exception
                            'No hace nada
                        End Try
                    End If
                End If

                'Cambia el estado de modificación
                Me.Modificado = False

                Me.ctrPrecioCero.Focus()
                Me.ChangeNotificación(MensajeMarcadoCambios)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                ' A successful save ends the dialog with Yes.
                Me.DialogResult = Windows.Forms.DialogResult.Yes
                Exit Sub
        End Select
        GoTo Cerrar
Error_:
        'Compara se ha presentado un error
        If Argumentos.HasExcepción Then
            ' MySQL errors and any other exception restore the controls and show a message.
            If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ' Both error branches restore the same UI state; they differ only in which
                ' ShowErrorMessage overload receives the exception.
                Me.ChangeNotificación(MensajeMarcadoCambios)
                Me.ChangeProgresoControl(Visible:=False)
                Me.DesbloquearControles()
                Me.Cursor = Cursors.Default
                ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado)
            Else
                Me.ChangeNotificación(MensajeMarcadoCambios)
                Me.ChangeProgresoControl(Visible:=False)
                Me.DesbloquearControles()
                Me.Cursor = Cursors.Default
                ShowErrorMessage(Argumentos.Excepción, Me, MensajeErrorInesperado)
            End If
        End If
' Only when the operation was Guardar is the database action cleared and the form closed.
Cerrar:
        'Cierra la ventana
        '------------------------------------------------
        If Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.Guardar Then
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub
#End Region

End Class
End Namespace
