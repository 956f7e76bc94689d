' Shows a dialog for choosing a CFDI use code from the SAT catalog and, for a global invoice, a
' periodicity and a month; it closes with DialogResult Yes from Guardar or Cancel from Cancelar.
' An empty code box opens the search window directly. Typed text is looked up by a
' BackgroundWorker, and its result either selects the single exact match or offers a list to pick
' from. SearchTextBox_RegistroChanged copies the chosen record into the code and name boxes, and
' ctrUsoDelCFDI_TextChanged then enables Guardar. Callers must set _UsoDelCFDIDefault and
' _EsFacturaGlobal before the form loads, because Formulario_Load reads them.
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Namespace Formularios.Especiales
Public Class InformaciónTimbradoPuntoDeVenta
    Inherits Core.Forms.Templates.CatalogForm

#Region "Constructores"
    Public Sub New()
        InitializeComponent()
        Me.InicializaControles()
        ' Width is 60% of the working area of the screen that shows the first open form, so at
        ' least one form must already be open; for example, 1920 * 0.6 gives 1152. Formulario_Load
        ' later replaces this with a fixed size.
        Dim pWidth As Integer = Screen.FromControl(Application.OpenForms().Item(0)).WorkingArea().Width * 0.6
        Dim pHeigth As Integer = Me.Height
        Me.Size = New Size(pWidth, pHeigth)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ctrUsoDelCFDI.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.options, 12, 12)
        ' The resized icon is recolored only when the control's style defines a button image
        ' color. Otherwise it keeps its original colors.
        Me.pColorEstilo = Me.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrUsoDelCFDI), My.Resources.PropiedadButtonImagenColor)
        If Not Me.pColorEstilo Is Nothing Then
            Me.ctrUsoDelCFDI.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrUsoDelCFDI.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.pColorEstilo, Drawing.Color), True)
        End If
    End Sub

    Private Sub Formulario_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        ' Four periodicity entries are added in this order, and index 0 is selected below, so the
        ' first entry is the default.
        Me.ctrPeriodicidad.Items.Add(My.Resources.Montly)
        Me.ctrPeriodicidad.Items.Add(My.Resources.Bimontly)
        Me.ctrPeriodicidad.Items.Add(My.Resources.Quarterly)
        Me.ctrPeriodicidad.Items.Add(My.Resources.Halfagain)
        Me.ctrMes.Value = Now()
        Me.ctrPeriodicidad.SelectedIndex = 0
        ' The periodicity and month controls and their labels only appear for a global invoice.
        ' The form is made 30 pixels taller in that case.
        Me.LabelX1.Visible = _EsFacturaGlobal
        Me.ctrPeriodicidad.Visible = _EsFacturaGlobal
        Me.LabelX10.Visible = _EsFacturaGlobal
        Me.ctrMes.Visible = _EsFacturaGlobal
        If _EsFacturaGlobal Then
            Me.Size = New Size(707, 355)
        Else
            Me.Size = New Size(707, 325)
        End If
        Me.CenterToParent()
        ' The work area and button bar go into the base form's ControlesABloquear list. The search
        ' path calls BloquearControles and DesbloquearControles around the background query.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        ' The preset default is only text and selects no record, so Guardar starts disabled. It is
        ' enabled only once ctrUsoDelCFDI_TextChanged finds a selected record whose code is not
        ' Ninguna.
        Me.ctrUsoDelCFDI.Text = _UsoDelCFDIDefault
        Me.ctrGuardar.Enabled = False
        ' The form is shown and painted here so it appears while the wait cursor is still set.
        ' Formulario_Shown then restores the normal cursor.
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Formulario_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Me.ChangeNotificación(My.Resources.MensajeEsperando)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Formulario_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter moves to the next control from the code, name and periodicity boxes. From the
        ' month box it jumps back to the code box. Form-level key events only arrive here when
        ' KeyPreview is enabled.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is Me.ctrUsoDelCFDI
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrUsoDelCFDINombre
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrPeriodicidad
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrMes
                    Me.ctrUsoDelCFDI.Focus()
            End Select
        End If
    End Sub

    Private Sub Formulario_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F6 in the code box runs the same search as its custom button.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ActiveControl Is Me.ctrUsoDelCFDI Then
                    Me.ctrUsoDelCFDI.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    Private Sub Formulario_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub

    Private Sub ToolBarItemAction_Change(pMode As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    Private Sub ToolBarAction_Change(Optional ByVal pSave As Boolean = True, Optional ByVal pClose As Boolean = True, Optional ByVal pNew As Boolean = True, Optional ByVal pEdit As Boolean = True, Optional ByVal pDelete As Boolean = True, Optional ByVal pSearch As Boolean = True, Optional ByVal pPrint As Boolean = True)
        ' Guardar and Cancelar mirror the Save and Close tool items. The other items stay disabled
        ' while hidden; for example, a hidden print item stays disabled even with pPrint True.
        Me.ctrToolItemSave.Enabled = pSave
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = pClose
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, pNew)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, pEdit)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, pDelete)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, pSearch)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, pPrint)
    End Sub
#End Region

#Region "Search Text Box control"
    Private Sub SearchTextBox_EsperandoSelección(pSender As Object) Handles ctrUsoDelCFDI.EsperandoSelección
        Me.ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' The only handler that copies a chosen record into the code and name boxes. It is called by
    ''' the control's event, by the search window path and by the background query result.
    ''' </summary>
    Private Sub SearchTextBox_RegistroChanged(pSender As Object, pRegistro As Object) Handles ctrUsoDelCFDI.RegistroChanged
        Select Case True
            Case pSender Is Me.ctrUsoDelCFDI
                ' A disabled sender is ignored. This is what stops the text change below from
                ' looping back through here.
                If Not pSender.Enabled Then Exit Sub
                If Not pSender.RegistroSeleccionado Is Nothing AndAlso pSender.RegistroSeleccionado.Código <> My.Resources.Ninguna Then
                    If Me.ctrUsoDelCFDI.Text <> Me.ctrUsoDelCFDI.RegistroSeleccionado.Código Then
                        ' The control is disabled before its Text is set, so the TextChanged fired
                        ' by that assignment exits at its first check. RegistroSeleccionado is
                        ' then reassigned from pRegistro after the text change.
                        Me.ctrUsoDelCFDI.Enabled = False
                        Me.ctrUsoDelCFDI.Text = Me.ctrUsoDelCFDI.RegistroSeleccionado.Código
                        Me.ctrUsoDelCFDI.RegistroSeleccionado = pRegistro
                    End If
                    Me.ctrUsoDelCFDINombre.Text = Me.ctrUsoDelCFDI.RegistroSeleccionado.Nombre
                    Me.ctrUsoDelCFDI.Enabled = True
                    ' Focus moves on to periodicity only when it is visible, which means a global
                    ' invoice.
                    If Me.ctrPeriodicidad.Visible Then
                        Me.ctrPeriodicidad.Focus()
                    Else
                        Me.ctrUsoDelCFDI.Focus()
                    End If
                Else
                    ' A missing record, or one whose code is Ninguna, resets both boxes to
                    ' Ninguna. That leaves Guardar disabled.
                    Me.ctrUsoDelCFDI.Text = My.Resources.Ninguna
                    Me.ctrUsoDelCFDINombre.Text = My.Resources.Ninguna
                    Me.ctrUsoDelCFDI.Focus()
                    Me.ChangeNotificación(My.Resources.MensajeEsperando)
                    Me.Cursor = Cursors.Default
                End If
        End Select
        ' TextChanged is run here by hand so that Modificado, CanSave and Guardar are recomputed
        ' even when Text was set while the control was disabled.
        pSender.ControlTextoCambiado = True
        Me.ctrUsoDelCFDI_TextChanged(pSender, EventArgs.Empty)
    End Sub

    Private Sub SearchTextBox_IniciarBúsqueda(pSender As Object) Handles ctrUsoDelCFDI.IniciarBúsqueda
        Select Case True
            Case pSender Is Me.ctrUsoDelCFDI
                Me.ctrUsoDelCFDI.PerformButtonCustomClick()
        End Select
    End Sub

    Private Sub SearchTextBox_ButtonCustomClick(pSender As Object, pEventArgs As System.EventArgs) Handles ctrUsoDelCFDI.ButtonCustomClick
        ' A disabled custom button makes the click do nothing.
        If pSender Is Me.ctrUsoDelCFDI AndAlso Not pSender.ButtonCustom.Enabled Then Return
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = Nothing
        If pSender Is Me.ctrUsoDelCFDI AndAlso Me.ctrUsoDelCFDI.Text.Trim.Length = 0 Then
            ' With no text typed, the modal search window opens filtered by FiltroUsoCFDI. A
            ' record chosen there is applied at once, and if nothing is chosen nothing changes.
            Dim RegistroSeleccionado As Object = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.SATUSO, Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, My.Resources.FiltroUsoCFDI, 0, My.Resources.Ninguna, False)
            If Not RegistroSeleccionado Is Nothing Then
                Me.ctrUsoDelCFDI.RegistroSeleccionado = RegistroSeleccionado
                Me.SearchTextBox_RegistroChanged(Me.ctrUsoDelCFDI, RegistroSeleccionado)
                Me.ctrUsoDelCFDI_TextChanged(pSender, EventArgs.Empty)
                Return
            End If
        Else
            ' With text typed, the form is locked and a progress indicator is shown until
            ' CtrBackgroundWorker_RunWorkerCompleted unlocks it.
            Me.BloquearControles(True)
            Me.ChangeProgresoControl(True, True)
            Me.ChangeNotificación(Módulos.Constantes.MensajeBuscandoInformación)
            Me.Refresh()
            Argumentos = Nothing
            Select Case True
                Case pSender Is Me.ctrUsoDelCFDI
                    Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetUsoSAT}
            End Select
            If Not Argumentos Is Nothing Then
                ' The search text is copied to a field so that DoWork, which runs on another
                ' thread, does not read the control.
                Me.pTextoBúsqueda = Me.ctrUsoDelCFDI.Text
                Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
            End If
        End If
    End Sub
#End Region

#Region "Control Uso del CFDI"
    Private Sub CheckBoxLegible_GotFocus(sender As Object, e As EventArgs) Handles ctrUsoDelCFDI.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ' Shows the character count against the limit; for example, 3 characters with
            ' MaxLength 10 shows 3, then the De resource, then 10. This only applies when the
            ' sender is a TextBoxX or a PasswordTextBoxX.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.De & FormatNumber(sender.MaxLength, 0)
            If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrUsoDelCFDI_LostFocus(ByVal sender As Object, e As EventArgs) Handles ctrUsoDelCFDI.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible = True Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrUsoDelCFDI_TextChanged(pSender As Object, e As System.EventArgs) Handles ctrUsoDelCFDI.TextChanged
        ' Changes made while the control is disabled are skipped. SearchTextBox_RegistroChanged
        ' relies on this while it rewrites the text.
        If Not pSender.Enabled Then Exit Sub
        Me.Modificado = True
        If TypeOf pSender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf pSender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(pSender.Text.Length, 0) & My.Resources.De & FormatNumber(pSender.MaxLength, 0)
        End If
        Me.ChangeNotificación(My.Resources.MensajeEsperando)
        ' Saving is allowed only with a selected record whose code differs from Ninguna; text
        ' alone is not enough.
        Me.CanSave = Not Me.ctrUsoDelCFDI.RegistroSeleccionado Is Nothing AndAlso Me.ctrUsoDelCFDI.RegistroSeleccionado.Código <> My.Resources.Ninguna
        Me.ctrGuardar.Enabled = Me.CanSave
    End Sub

#End Region

#Region "ToolBar e InformationBar events"
    Private Sub ToolBar_ButtonClick(pSender As Object, e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        ' Clicks on a hidden button are ignored. Setting DialogResult closes a form shown with
        ' ShowDialog, and the caller reads Yes as accept.
        If Not pSender.Visible Then Exit Sub
        Select Case True
            Case pSender Is Me.ctrGuardar
                Me.DialogResult = System.Windows.Forms.DialogResult.Yes
                Exit Sub
            Case pSender Is Me.ctrCancelar
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub
#End Region

#Region "BackgroundWorker Control 1"
    Private Sub CtrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.GetUsoSAT
                    Argumentos.Resultado = New Database.Módulos.Sat.Uso.Colección
                    ' Matches rows whose code equals the search text or whose name matches the
                    ' text with the AggLikePrimero suffix, sorted by name with the
                    ' AggAgregaDescendente suffix. The text is escaped with
                    ' MySqlHelper.EscapeString before it is put into the filter.
                    Argumentos.Resultado.Recuperar(New ZenriTor.Core.Database.Parámetros With {.Where = My.Resources.Código & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.pTextoBúsqueda) & "' OR " & My.Resources.Nombre & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.pTextoBúsqueda) & My.Resources.AggLikePrimero, .OrderBy = My.Resources.Nombre & My.Resources.AggAgregaDescendente})
            End Select
            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos
        Catch mException As Exception
            Argumentos.Excepción = mException
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos
        End Try
    End Sub

    Private Sub CtrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        ' On success the form is unlocked and Modificado is cleared before the result is applied.
        If Argumentos.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.GetUsoSAT
                    If Me.ctrUsoDelCFDI.Text.Length > 0 Then
                        ' One row whose code equals the typed text is selected at once. Any other
                        ' result is shown in a chooser with Código at width 100 and Nombre at
                        ' width 300.
                        If Not Argumentos.Resultado Is Nothing AndAlso Argumentos.Resultado.Count = 1 AndAlso Argumentos.Resultado(0).Código = Me.ctrUsoDelCFDI.Text Then
                            'Todo esta correcto ahora se debe seleccionar
                            Me.ctrUsoDelCFDI.RegistroSeleccionado = Argumentos.Resultado(0)
                            Me.SearchTextBox_RegistroChanged(Me.ctrUsoDelCFDI, Me.ctrUsoDelCFDI.RegistroSeleccionado)
                        Else
                            Me.ctrUsoDelCFDI.TraerRegistro(Argumentos.Resultado, New String() {My.Resources.Código, My.Resources.Nombre}, New Integer() {100, 300})
                        End If
                    ElseIf Not Argumentos.Resultado Is Nothing Then
                        'En este caso se obliga a que seleccione uno pero se le muestran los registros
                        'posible a través de la ventana de búsqueda
                        Me.ctrUsoDelCFDI.TraerRegistro(Argumentos.Resultado, New String() {My.Resources.Código, My.Resources.Nombre}, New Integer() {100, 300})
                    End If
            End Select
        Else
            If Argumentos.HasExcepción Then
                ' MySQL exceptions use the overload with the ExcepciónBaseDatos25 resource, and
                ' other exceptions get the general error message. Both branches unlock the form
                ' and reset the cursor first.
                If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(My.Resources.MensajeEsperando)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.ExcepciónBaseDatos25, True, Nothing, 0)
                Else
                    Me.ChangeNotificación(My.Resources.MensajeEsperando)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado)
                End If
            End If
        End If
        ' After a Recoverable operation the database action is reset to Nada and the form closes.
        ' The only operation started in this file is GetUsoSAT.
        If Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.Recoverable Then
            Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada
            Me.Close()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Prefilled into the code box by Formulario_Load. It is only text until a matching record is
    ''' selected.
    ''' </summary>
    Public _UsoDelCFDIDefault As String = My.Resources.Ninguna
    ''' <summary>
    ''' Read once in Formulario_Load to show or hide the periodicity and month controls and to
    ''' choose the form height.
    ''' </summary>
    Public _EsFacturaGlobal As Boolean = False
    Private pColorEstilo As Object = Nothing
    ''' <summary>
    ''' Written on the UI thread just before RunWorkerAsync and read by DoWork to build the filter.
    ''' </summary>
    Private pTextoBúsqueda As String = String.Empty
End Class
End Namespace
