' Implements a modal filter dialog where the user picks a date range and one or more branches,
' then accepts or cancels. When the form is shown, a BackgroundWorker loads the branch collection
' off the UI thread. The completion handler then turns each branch the user may access into a
' checkable menu item. Checking or unchecking an item rebuilds the branch caption and key list,
' and Accept stays enabled only while at least one branch is checked. Accept writes the dates and
' branch keys into objRetorno and sets DialogResult to Yes.
Imports ZenriTor.Core.Database
Imports DevComponents.DotNetBar
Imports DevComponents.Editors

Namespace Filtros.Gerenciales
Partial Public Class Análisis
    ''' <summary>
    ''' Filled only in the Accept branch of Simulando_Click, so the caller should read it only after
    ''' the dialog returns Yes.
    ''' </summary>
    Public objRetorno As New Módulos.Aplicaciones.FiltrosReturn
    ''' <summary>
    ''' Written by FillRecords on the worker thread and read on the UI thread in RunWorkerCompleted,
    ''' which runs only after DoWork has finished.
    ''' </summary>
    Private ColecciónSucursales As New Database.Módulos.Generales.Sucursales.Colección

#Region "  Eventos del Formulario "
    Public Sub New()
        InitializeComponent()
        InicializaControles()
    End Sub
    Private Sub Análisis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' Permission flags are read for this form's authorized key; each Can flag is True when the
        ' action's parameter list does not contain the matching constant.
        Me.AccionesEspeciales = ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        Me.CanAddNew = Not(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar))
        Me.CanEdit = Not(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar))
        Me.CanDelete = Not(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar))

        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' The default range runs from January 1 of the current year up to the current moment, the
        ' same as the year shortcut button.
        Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        Me.ctrAlFecha.Value = Now

        Me.Show()
        Me.Refresh()
    End Sub
    Private Sub Análisis_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Bloqueando controles
        Me.BloquearControles()
        'Mostramos y ocultamos el control del progreso
        Me.ChangeProgresoControl(True)
        'Mensaje de status
        Me.ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
        Me.Refresh()
        'Creando paquete de argumentos
        Dim Argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        'Llamando proceso en segundo plano
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
    End Sub
    'Cuadro de Diálogo ( Procedimiento para pasar de un control a otro con [Enter] )
    Private Sub Análisis_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Character 13 is Enter; marking it handled stops further processing of the key.
        ' ProcessTabKey(True) moves to the next control in tab order, and Enter on the branch
        ' selector wraps focus back to the start date.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is Me.ctrDelFecha : Me.ProcessTabKey(True) 'ENTER
                Case Me.ActiveControl Is Me.ctrAlFecha : Me.ProcessTabKey(True) 'ENTER
                Case Me.ActiveControl Is Me.ctrSucursal 'ENTER
                    'Asignando el foco nuevamente
                    Me.ctrDelFecha.Focus()
            End Select
        End If
    End Sub
    Private Sub Análisis_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
         Select Case e.KeyCode
             Case Keys.Escape
         End Select
    End Sub
    Private Sub Análisis_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
    Private Sub Análisis_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub
    Private Sub Análisis_NotificaciónChanged(Mensaje As String)
    End Sub
    ''' <summary>
    ''' Each Accept and Cancel button mirrors the enabled state of its toolbar twin. Hidden toolbar
    ''' items are always forced disabled, whatever argument is passed.
    ''' </summary>
    Private Sub Análisis_ToolBarItemActionChange(Optional ByVal Save_ As Boolean = True, Optional ByVal Close_ As Boolean = True, Optional ByVal New_ As Boolean = True, Optional ByVal Edit_ As Boolean = True, Optional ByVal Delete_ As Boolean = True, Optional ByVal Search_ As Boolean = True, Optional ByVal Print_ As Boolean = True) Handles MyBase.ToolBarItemActionChange
        Me.ctrToolItemSave.Enabled = Save_
        Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = Close_
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, New_)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, Edit_)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, Delete_)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, Search_)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, Print_)
    End Sub
    Private Sub Control_GotFocus(sender As Object, e As System.EventArgs) Handles ctrAlFecha.GotFocus, ctrDelFecha.GotFocus, ctrSucursal.GotFocus
        ' The character counter appears only when the sender is a TextBoxX or PasswordTextBoxX.
        ' For example, 5 characters with a MaxLength of 50 shows "5 / 50". The status bar is
        ' re-laid out only when the counter's visibility actually changes.
        If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX) OrElse (TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX) Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " &
                                        FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub
    Private Sub Control_LostFocus(sender As Object, e As System.EventArgs) Handles ctrAlFecha.LostFocus, ctrDelFecha.LostFocus, ctrSucursal.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub
    Private Sub Control_Changed(sender As Object, e As System.EventArgs) Handles ctrAlFecha.ValueChanged, ctrDelFecha.ValueChanged
        ' Disabled senders are ignored, so value changes made while the controls are locked do not
        ' mark the form as modified.
        If Not sender.Enabled Then Exit Sub
        Me.Modificado = True
        If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX) OrElse (TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX) Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " &
                                        FormatNumber(sender.MaxLength, 0)
        End If
        Me.ChangeNotificación(Módulos.Constantes.NotificaciónCambiosEfectuados)
        ' Raising the minimum of the end date to the start date keeps the end picker from going
        ' earlier than the start.
        If sender Is Me.ctrDelFecha Then Me.ctrAlFecha.MinDate = Me.ctrDelFecha.Value
        ' Accept is enabled only when the branch selector's Tag holds a non-empty key list,
        ' meaning at least one branch is checked. The Tag is set by Simulando_CheckedChanged.
        Me.ctrAceptar.Enabled = ( (Not Me.ctrSucursal.Tag Is Nothing) AndAlso (Me.ctrSucursal.Tag <> "") )
    End Sub
    Private Sub Simulando_CheckedChanged(sender As Object, e As System.EventArgs)
        Dim ClavesDeSucursal As String = ""
        Dim ValuesDeSucursal As String = ""
        ' Every checked item contributes its Tag to the key list and a label to the caption, with
        ' each joined by ElementSeparator. The label is the text before the first "]" with the
        ' opening-bracket constant removed.
        For Each SubMenu As ButtonItem In Me.ctrSucursal.SubItems
            If SubMenu.Checked Then
                If ValuesDeSucursal = "" Then
                    ClavesDeSucursal = SubMenu.Tag
                    ValuesDeSucursal = SubMenu.Text.Split("]")(0).Replace(Módulos.Constantes.LlaveCorcheteAbierto, "")
                Else
                    ClavesDeSucursal &= Módulos.Constantes.ElementSeparator & SubMenu.Tag
                    ValuesDeSucursal &= Módulos.Constantes.ElementSeparator & SubMenu.Text.Split("]")(0).Replace(Módulos.Constantes.LlaveCorcheteAbierto, "")
                End If
            End If
        Next
        Me.ctrSucursal.Tag = ClavesDeSucursal
        ' With nothing checked, the Tag stays empty, which disables Accept, but the caption still
        ' shows the all-records message.
        If ValuesDeSucursal = "" Then ValuesDeSucursal = Módulos.Constantes.MensajeTodosLosRegistros
        Me.ctrSucursal.Text = Módulos.Constantes.PrefijoTextoSucursales & ValuesDeSucursal & Módulos.Constantes.SufijoTextoSucursales
        ' Calls the shared change handler by hand so that the modified flag, the notification and
        ' the Accept state also follow branch selection.
        Control_Changed(Me.ctrSucursal, System.EventArgs.Empty)
    End Sub
    Private Sub Simulando_Click(sender As Object, e As System.EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click, ctrMes.Click, ctrSemana.Click, ctrDía.Click, ctrAño.Click
        If Not sender.Enabled Then Exit Sub
        'Si lo que se solicita es aceptar los filtros
        If sender Is Me.ctrAceptar Then
            'Bloqueando controles
            Me.BloquearControles()
            'Mostramos y ocultamos el control del progreso
            Me.ChangeProgresoControl(True)
            'Mensaje de status
            Me.ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
            Me.Refresh()
            Me.Cursor = Cursors.WaitCursor

            ' Builds the branch key string. The first checked Tag is wrapped in
            ' PlaceHolderNumerosDuros on both sides. Each later Tag is preceded by
            ' PlaceHolderValoresDuros and followed by PlaceHolderNumerosDuros.
            Dim ClaveDeSucursal As String = ""
            For Each SubMenu As ButtonItem In Me.ctrSucursal.SubItems
                If SubMenu.Checked Then
                    If ClaveDeSucursal = "" Then
                        ClaveDeSucursal = Módulos.VariablesGlobales.PlaceHolderNumerosDuros & SubMenu.Tag & Módulos.VariablesGlobales.PlaceHolderNumerosDuros
                    Else
                        ClaveDeSucursal &= Módulos.VariablesGlobales.PlaceHolderValoresDuros & SubMenu.Tag & Módulos.VariablesGlobales.PlaceHolderNumerosDuros
                    End If
                End If
            Next

            ' Both dates are formatted with the SQL date format constant. ConsultaSql joins start
            ' and end with ElementSeparator and appends PlaceHolderNumerosDuros.
            Me.objRetorno.FechaInicial = Me.ctrDelFecha.Value.ToString(Módulos.Constantes.FormatoFechasSQL)
            Me.objRetorno.FechaFinal = Me.ctrAlFecha.Value.ToString(Módulos.Constantes.FormatoFechasSQL)
            Me.objRetorno.ConsultaInicial = ClaveDeSucursal
            Me.objRetorno.ConsultaSql = Format(Me.ctrDelFecha.Value, Módulos.Constantes.FormatoFechasSQL) & Módulos.Constantes.ElementSeparator & Format(Me.ctrAlFecha.Value, Módulos.Constantes.FormatoFechasSQL) & Módulos.VariablesGlobales.PlaceHolderNumerosDuros

            'Marcando la bandera para que se cierre
            Me.Modificado = False
            'Desbloqueando controles
            Me.DesbloquearControles()
            'Mostramos y ocultamos el control del progreso
            Me.ChangeProgresoControl(False)
            'Mensaje de status
            Me.ChangeNotificación(Módulos.Constantes.NotificaciónCambiosEfectuados)
            Me.Cursor = Cursors.Default
            ' Setting DialogResult on a modally shown form closes it and returns Yes to the
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        ElseIf sender Is Me.ctrCancelar Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ElseIf sender Is Me.ctrDía Then
            Me.ctrDelFecha.Value = Now
            Me.ctrAlFecha.Value = Now
        ElseIf sender Is Me.ctrSemana Then
            ' Steps back one day at a time until reaching Monday, keeping the current time of day.
            ' On a Thursday it steps back three days; on a Monday the loop does not run.
            Dim Dia As Date = Now
            While Not Dia.DayOfWeek = DayOfWeek.Monday
                Dia = Dia.AddDays(-1)
            End While
            Me.ctrDelFecha.Value = Dia
            Me.ctrAlFecha.Value = Now
        ElseIf sender Is Me.ctrMes Then
            ' The month shortcut starts on the first day of the current month; the year shortcut
            ' below starts on January 1.
            Me.ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
            Me.ctrAlFecha.Value = Now
        ElseIf sender Is Me.ctrAño Then
            Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
            Me.ctrAlFecha.Value = Now
        End If
    End Sub

    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        'Obteniendo parámetros
        Dim p_Param As Clases.BackgroundWorker.Argumentos = e.Argument
        ' Every exception is caught and stored in the arguments, so e.Result is always set.
        ' Reading Result in RunWorkerCompleted would throw if the worker had ended with an error.
        Try
            Select Case p_Param.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación


                    ' Only the data fetch happens here; all control changes wait for
                    ' RunWorkerCompleted, which runs on the UI thread.
                    Me.ColecciónSucursales.FillRecords(New Parámetros() With {.OrderBy = Módulos.Constantes.OrderBy})


            End Select

            'Seteamos la bandera a verdadero
            p_Param.OperaciónCorrecta = True
            'Regresando parámetros de salida
            e.Result = p_Param
        Catch ex As Exception
            'Seteamos la bandera a falso
            p_Param.Excepción = ex
            p_Param.HasExcepción = True
            p_Param.OperaciónCorrecta = False
            'Regresando parámetros de salida
            e.Result = p_Param
        End Try
    End Sub
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim p_Param As Clases.BackgroundWorker.Argumentos = e.Result
        ' On a successful load, the handler returns early at Exit Sub, so the form stays open.
        ' Only a failed load reaches the close below.
        If p_Param.OperaciónCorrecta Then
            'Indicando que no han cambios dentro del objeto
            Me.Modificado = False
            'Mostramos y ocultamos el control del progreso
            Me.ChangeProgresoControl(False)
            'Desbloqueando controles
            Me.DesbloquearControles()
            Select Case p_Param.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Verificando permisos a mostrar en la ventana
                    For Each Sucursal In ColecciónSucursales
                        ' A branch is shown if the user's access parameters contain NP_ALL.
                        ' Otherwise the parameters are split on commas and must match the branch
                        ' code exactly. For example, parameters "01,03" admit branch "03" but not
                        ' "02".
                        Dim RegistroValido As Boolean = ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Módulos.Constantes.AcciónSucursalesDeAcceso).Contains(Módulos.Constantes.NP_ALL)
                        If Not RegistroValido Then
                            For Each ParamEspecial As String In ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Módulos.Constantes.AcciónSucursalesDeAcceso).Split(","c)
                                If ParamEspecial = Sucursal.Código Then RegistroValido = True : Exit For
                            Next
                        End If
                        If RegistroValido Then
                            Dim NewMenu As New ButtonItem
                            NewMenu.AutoCheckOnClick = True
                            ' AutoCollapseOnClick is False so the menu stays open while several
                            ' branches are toggled.
                            NewMenu.AutoCollapseOnClick = False 'Para que no se cierre
                            NewMenu.Text = Módulos.Constantes.LlaveCorcheteAbierto & Sucursal.Código & Módulos.Constantes.LlaveCorcheteCerrado & " " & Sucursal.Nombre
                            NewMenu.Tag = Sucursal.Código
                            ' Items start checked before their handler is attached, so creating
                            ' them raises no CheckedChanged; by default every allowed branch is
                            ' selected.
                            NewMenu.Checked = True
                            AddHandler NewMenu.CheckedChanged, AddressOf Simulando_CheckedChanged
                            Me.ctrSucursal.SubItems.Add(NewMenu)
                        End If
                    Next
                    Me.ctrSucursal.Refresh()
                    ' One manual call builds the initial Tag and caption from all checked items.
                    ' If no branch is allowed, it is skipped, the Tag stays unset and Accept stays
                    ' disabled.
                    If Me.ctrSucursal.SubItems.Count > 0 Then Simulando_CheckedChanged(Me.ctrSucursal.SubItems(0), System.EventArgs.Empty)
                    Me.ctrSucursal.Enabled = True
                    Me.ctrDelFecha.Focus()
                    Me.ChangeNotificación(Módulos.Constantes.NotificaciónCambiosEfectuados)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        ElseIf p_Param.HasExcepción Then
            ' MySQL errors and any other failure unlock the controls and show a message, and
            ' the form then closes below.
            If TypeOf p_Param.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                Me.ChangeNotificación(Módulos.Constantes.NotificaciónCambiosEfectuados)
                'Mostramos y ocultamos el control del progreso
                Me.ChangeProgresoControl(False)
                'Desbloqueando controles
                Me.DesbloquearControles()
                Me.Cursor = Cursors.Default
                'Mostrando mensaje de error
                Módulos.Mensajes.ShowErrorMessage(p_Param.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado)
            Else
                Me.ChangeNotificación(Módulos.Constantes.NotificaciónCambiosEfectuados)
                'Mostramos y ocultamos el control del progreso
                Me.ChangeProgresoControl(False)
                'Desbloqueando controles
                Me.DesbloquearControles()
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(p_Param.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado)
            End If
        End If
        ' After a load error has been shown, the action is reset to none and the dialog closes,
        ' since there is no branch list to filter by.
        If p_Param.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub
#End Region

End Class
End Namespace
