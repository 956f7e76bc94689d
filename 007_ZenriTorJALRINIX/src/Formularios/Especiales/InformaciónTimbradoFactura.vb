' A dialog that collects the SAT billing data for stamping an invoice: payment method, payment
' form, CFDI use, an optional UUID to replace and, for a global invoice, a periodicity and month.
' Each of the three catalog fields either opens a search dialog when empty or, when it has text,
' runs a background catalog query whose results either select a record directly or appear as a
' pick list. Selecting a record goes through _RegistroChanged, which fills the description, moves
' focus to the next field and then reruns _TextBoxX_TextChanged to recompute whether saving is
' allowed. Callers set the public default fields before the form loads and read DialogResult Yes
' when the user accepts.
Imports System.ComponentModel
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Módulos
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports Enumeraciones = ZenriTor.Core.Database.Enumeraciones

Namespace Formularios.Especiales
''' <summary>
''' The caller sets these public defaults before the form is shown; Load copies them into the fields
''' only once, so later changes have no effect.
''' </summary>
Public Class InformaciónTimbradoFactura
    Inherits Core.Forms.Templates.CatalogForm

    Public _MétodoDePagoDefault As String = Core.Database.Valores.Inicialización.IdVacío
    Public _FormaDePagoDefault As String = Core.Database.Valores.Inicialización.IdVacío
    Public _UsoDelCFDIDefault As String = Core.Database.Valores.Inicialización.IdVacío
    Public _UUIDASustituirDefault As String = Core.Database.Valores.Inicialización.IdVacío
    ''' <summary>
    ''' When True, Load shows the periodicity and month controls and makes the form 30 pixels
    ''' taller.
    ''' </summary>
    Public _EsFacturaGlobal As Boolean = False

    ''' <summary>
    ''' Holds the style's ColorFuenteIcono attribute read in the constructor; it stays Nothing when
    ''' the style does not define it, and then the icons keep their original colours.
    ''' </summary>
    Dim cColorFuenteIcono = Nothing
    ''' <summary>
    ''' Text of the field being searched, written on the UI thread just before RunWorkerAsync and
    ''' read by _DoWork on the worker thread.
    ''' </summary>
    Dim cTextoBúsqueda As String = String.Empty

    Public Sub New()
        Me.InicializaComponentes()

        Call MyBase.InicializaControles()

        Dim Ancho = Me.Width()
        Dim Alto = Me.Height()

        Me.Size = New Size(Ancho, Alto)
        Me.StartPosition = FormStartPosition.CenterScreen

        ' All three search buttons share one search image, scaled to 12 by 12 pixels.
        Me.ctrMétodoDePago.ButtonCustom.Image = Imágenes.Resize(My.Resources.Recursos.Botones.botonBuscarNuevo, 12, 12)
        Me.ctrFormaDePago.ButtonCustom.Image = Imágenes.Resize(My.Resources.Recursos.Botones.botonBuscarNuevo, 12, 12)
        Me.ctrUsoDelCFDI.ButtonCustom.Image = Imágenes.Resize(My.Resources.Recursos.Botones.botonBuscarNuevo, 12, 12)

        ' The colour is read from the style of ctrMétodoDePago only, and that one value is applied
        ' to all three buttons.
        cColorFuenteIcono = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrMétodoDePago), "ColorFuenteIcono")
        If Not cColorFuenteIcono Is Nothing Then
            Me.ctrMétodoDePago.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrMétodoDePago.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), cColorFuenteIcono, True)
            Me.ctrFormaDePago.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrFormaDePago.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), cColorFuenteIcono, True)
            Me.ctrUsoDelCFDI.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrUsoDelCFDI.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), cColorFuenteIcono, True)
        End If
    End Sub

    Private Sub InformaciónTimbradoFactura_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        ' The items are added in this fixed order, so SelectedIndex 0 selects the monthly
        ' periodicity.
        Me.ctrPeriodicidad.Items.Add(My.Resources.Lenguaje.Lenguaje.Clave_Periodicidad_Mensual)
        Me.ctrPeriodicidad.Items.Add(My.Resources.Lenguaje.Lenguaje.Clave_Periodicidad_Bimestral)
        Me.ctrPeriodicidad.Items.Add(My.Resources.Lenguaje.Lenguaje.Clave_Periodicidad_Trimestral)
        Me.ctrPeriodicidad.Items.Add(My.Resources.Lenguaje.Lenguaje.Clave_Periodicidad_Anual)

        Me.ctrMes.Value = Now()
        Me.ctrPeriodicidad.SelectedIndex = 0

        ' These labels and inputs belong to the global-invoice section and stay hidden for a
        ' normal invoice.
        LabelX4.Visible = _EsFacturaGlobal
        ctrPeriodicidad.Visible = _EsFacturaGlobal
        LabelX10.Visible = _EsFacturaGlobal
        ctrMes.Visible = _EsFacturaGlobal

        If _EsFacturaGlobal Then
            Me.Size = New Size(752, 439)
        Else
            Me.Size = New Size(752, 409)
        End If

        Me.CenterToParent()

        ' These containers are what BloquearControles and DesbloquearControles act on while a
        ' background search runs.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Assigning Text raises _TextBoxX_TextChanged for each field, which sets Modificado and
        ' may enable ctrGuardar.
        Me.ctrMétodoDePago.Text = _MétodoDePagoDefault
        Me.ctrFormaDePago.Text = _FormaDePagoDefault
        Me.ctrUsoDelCFDI.Text = _UsoDelCFDIDefault
        Me.ctrUUIDASustituir.Text = _UUIDASustituirDefault
        ' This comes after the Text assignments so that Save always starts disabled, whatever
        ' those TextChanged calls computed. It stays disabled until a later edit or selection
        ' recomputes CanSave.
        Me.ctrGuardar.Enabled = False
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub _Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The wait cursor set at the start of Load stays on until the form is actually shown.
        Call Me.ChangeNotificación(My.Resources.Lenguaje.Lenguaje.Notificación_Usar_F6_Para_Buscar)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub _KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter works like Tab in the data-entry fields. e.Handled stops the control from also
        ' receiving the character.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True

            Select Case True
                Case Me.ActiveControl Is Me.ctrMétodoDePago : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrMétodoDePagoNombre : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrFormaDePago : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrFormaDePagoNombre : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrUsoDelCFDI : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrUsoDelCFDINombre : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrUUIDASustituir : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrPeriodicidad : Me.ProcessTabKey(True)
                ' From the month picker, the last field, Enter goes back to the first field.
                Case Me.ActiveControl Is Me.ctrMes : ctrMétodoDePago.Focus()
            End Select
        End If
    End Sub

    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' F6 opens the search only when one of the three catalog fields has focus.
            ' SuppressKeyPress keeps the key from reaching that control.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ActiveControl Is Me.ctrMétodoDePago Then
                    Me.ctrMétodoDePago.PerformButtonCustomClick()

                ElseIf Me.ActiveControl Is Me.ctrFormaDePago Then
                    Me.ctrFormaDePago.PerformButtonCustomClick()

                ElseIf Me.ActiveControl Is Me.ctrUsoDelCFDI Then
                    Me.ctrUsoDelCFDI.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    Private Sub _DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub _ToolBarItemActionChange(ByVal Operación As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Each Save and Close button at the bottom of the form follows its toolbar item. The other
    ''' toolbar items can be enabled only while visible, so a hidden item is always disabled
    ''' whatever argument is passed.
    ''' </summary>
    Private Sub _ToolBarItemControl(Optional ByVal Salvar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, _
                                    Optional ByVal Editar As Boolean = True, Optional ByVal Borrar As Boolean = True, Optional ByVal Buscar As Boolean = True, _
                                    Optional ByVal Imprimir As Boolean = True)
        Me.ctrToolItemSave.Enabled = Salvar
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = Cerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible, Nuevo, False)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible, Editar, False)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible, Borrar, False)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible, Buscar, False)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible, Imprimir, False)
    End Sub

    Private Sub _EsperandoSelección(ByVal sender As Object) Handles ctrMétodoDePago.EsperandoSelección, ctrFormaDePago.EsperandoSelección, ctrUsoDelCFDI.EsperandoSelección
        Call Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' One handler serves all three catalog fields. Each branch follows the same pattern, and the
    ''' fields chain focus from payment method to payment form, to CFDI use, to the UUID.
    ''' </summary>
    Private Sub _RegistroChanged(ByVal sender As Object, ByVal e As Object) Handles ctrMétodoDePago.RegistroChanged, ctrFormaDePago.RegistroChanged, ctrUsoDelCFDI.RegistroChanged
        Select Case True
            Case sender Is Me.ctrMétodoDePago
                ' The control is disabled below while its Text is rewritten, so any events raised
                ' by that write return here at once instead of running again. This early exit also
                ' skips the CanSave recomputation at the end.
                If Not sender.Enabled Then Exit Sub

                ' A record counts as selected only when it exists and its code differs from the
                ' empty-id value; otherwise the else branch clears the field.
                If Not sender.RegistroSeleccionado Is Nothing AndAlso sender.RegistroSeleccionado.Código <> Core.Database.Valores.Inicialización.IdVacío Then
                    ' Text is replaced only when it differs from the code. For example, typing
                    ' "pu" that resolves to code "PUE" rewrites the text, while an exact match
                    ' leaves it alone.
                    If Me.ctrMétodoDePago.Text <> Me.ctrMétodoDePago.RegistroSeleccionado.Código Then
                        Me.ctrMétodoDePago.Enabled = False
                        Me.ctrMétodoDePago.Text = Me.ctrMétodoDePago.RegistroSeleccionado.Código
                        Me.ctrMétodoDePago.RegistroSeleccionado = e
                    End If
                    ' The description is shown in the read-only name box beside the code.
                    Me.ctrMétodoDePagoNombre.Text = Me.ctrMétodoDePago.RegistroSeleccionado.Descripción
                    Me.ctrMétodoDePago.Enabled = True
                    Me.ctrFormaDePago.Focus()
                Else
                    ' An empty or missing record clears both code and name, returns focus to the
                    ' field and restores the F6 hint.
                    Me.ctrMétodoDePago.Text = Core.Database.Valores.Inicialización.IdVacío
                    Me.ctrMétodoDePagoNombre.Text = Core.Database.Valores.Inicialización.IdVacío
                    Me.ctrMétodoDePago.Focus()

                    Call Me.ChangeNotificación(My.Resources.Lenguaje.Lenguaje.Notificación_Usar_F6_Para_Buscar)

                    Me.Cursor = Cursors.Default
                End If

            Case sender Is Me.ctrFormaDePago
                If Not sender.Enabled Then Exit Sub

                If Not sender.RegistroSeleccionado Is Nothing AndAlso sender.RegistroSeleccionado.Código <> Core.Database.Valores.Inicialización.IdVacío Then
                    If Me.ctrFormaDePago.Text <> Me.ctrFormaDePago.RegistroSeleccionado.Código Then
                        Me.ctrFormaDePago.Enabled = False
                        Me.ctrFormaDePago.Text = Me.ctrFormaDePago.RegistroSeleccionado.Código
                        Me.ctrFormaDePago.RegistroSeleccionado = e
                    End If
                    Me.ctrFormaDePagoNombre.Text = Me.ctrFormaDePago.RegistroSeleccionado.Descripción
                    Me.ctrFormaDePago.Enabled = True
                    Me.ctrUsoDelCFDI.Focus()
                Else
                    Me.ctrFormaDePago.Text = Core.Database.Valores.Inicialización.IdVacío
                    Me.ctrFormaDePagoNombre.Text = Core.Database.Valores.Inicialización.IdVacío
                    Me.ctrFormaDePago.Focus()

                    Call Me.ChangeNotificación(My.Resources.Lenguaje.Lenguaje.Notificación_Usar_F6_Para_Buscar)

                    Me.Cursor = Cursors.Default
                End If

            Case sender Is Me.ctrUsoDelCFDI
                If Not sender.Enabled Then Exit Sub

                If Not sender.RegistroSeleccionado Is Nothing AndAlso sender.RegistroSeleccionado.Código <> Core.Database.Valores.Inicialización.IdVacío Then
                    If Me.ctrUsoDelCFDI.Text <> Me.ctrUsoDelCFDI.RegistroSeleccionado.Código Then
                        Me.ctrUsoDelCFDI.Enabled = False
                        Me.ctrUsoDelCFDI.Text = Me.ctrUsoDelCFDI.RegistroSeleccionado.Código
                        Me.ctrUsoDelCFDI.RegistroSeleccionado = e
                    End If
                    Me.ctrUsoDelCFDINombre.Text = Me.ctrUsoDelCFDI.RegistroSeleccionado.Descripción
                    Me.ctrUsoDelCFDI.Enabled = True
                    Me.ctrUUIDASustituir.Focus()
                Else
                    Me.ctrUsoDelCFDI.Text = Core.Database.Valores.Inicialización.IdVacío
                    Me.ctrUsoDelCFDINombre.Text = Core.Database.Valores.Inicialización.IdVacío
                    Me.ctrUsoDelCFDI.Focus()

                    Call Me.ChangeNotificación(My.Resources.Lenguaje.Lenguaje.Notificación_Usar_F6_Para_Buscar)

                    Me.Cursor = Cursors.Default
                End If
        End Select

        ' After any branch, the Save state is recomputed from all three selections and the UUID
        ' through _TextBoxX_TextChanged.
        sender.SelectionLenght = True
        _TextBoxX_TextChanged(sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Starting a search from the control follows the same path as clicking its search button.
    ''' </summary>
    Private Sub _IniciarBúsqueda(ByVal sender As Object) Handles ctrMétodoDePago.IniciarBúsqueda, ctrFormaDePago.IniciarBúsqueda, ctrUsoDelCFDI.IniciarBúsqueda
        Select Case True
            Case sender Is Me.ctrMétodoDePago : Me.ctrMétodoDePago.PerformButtonCustomClick()
            Case sender Is Me.ctrFormaDePago : Me.ctrFormaDePago.PerformButtonCustomClick()
            Case sender Is Me.ctrUsoDelCFDI : Me.ctrUsoDelCFDI.PerformButtonCustomClick()
        End Select
    End Sub

    Private Sub _ButtonCustomClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrMétodoDePago.ButtonCustomClick, ctrFormaDePago.ButtonCustomClick, ctrUsoDelCFDI.ButtonCustomClick
        ' Each guard exits only for its own control, so a disabled button on one field does not
        ' block the others.
        If sender Is Me.ctrMétodoDePago AndAlso Not sender.ButtonCustom.Enabled Then Exit Sub
        If sender Is Me.ctrFormaDePago AndAlso Not sender.ButtonCustom.Enabled Then Exit Sub
        If sender Is Me.ctrUsoDelCFDI AndAlso Not sender.ButtonCustom.Enabled Then Exit Sub

        ' With an empty field, a search dialog is opened instead of a query; a record chosen there
        ' is selected directly through _RegistroChanged.
        If sender Is Me.ctrMétodoDePago AndAlso Me.ctrMétodoDePago.Text.Trim().Length = 0 Then
            Dim Registro As Object = Módulos.Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATMETPAG, Enumeraciones.ModificadoresSqlEnum.Ninguno, "Método de Pago SAT", 0, Core.Database.Valores.Inicialización.IdVacío, False)
            If Not Registro Is Nothing Then
                Me.ctrMétodoDePago.RegistroSeleccionado = Registro
                Call Me._RegistroChanged(Me.ctrMétodoDePago, Registro)
                Call Me._TextBoxX_TextChanged(sender, EventArgs.Empty)
            End If

        ElseIf sender Is Me.ctrFormaDePago AndAlso Me.ctrFormaDePago.Text.Trim().Length = 0 Then
            Dim Registro As Object = Módulos.Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATFORPAG, Enumeraciones.ModificadoresSqlEnum.Ninguno, "Forma de Pago SAT", 0, Core.Database.Valores.Inicialización.IdVacío, False)
            If Not Registro Is Nothing Then
                Me.ctrFormaDePago.RegistroSeleccionado = Registro
                Call Me._RegistroChanged(Me.ctrFormaDePago, Registro)
                Call Me._TextBoxX_TextChanged(sender, EventArgs.Empty)
            End If

        ElseIf sender Is Me.ctrUsoDelCFDI AndAlso Me.ctrUsoDelCFDI.Text.Trim().Length = 0 Then
            Dim Registro As Object = Módulos.Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATUSO, Enumeraciones.ModificadoresSqlEnum.Ninguno, "Uso del CFDI SAT", 0, Core.Database.Valores.Inicialización.IdVacío, False)
            If Not Registro Is Nothing Then
                Me.ctrUsoDelCFDI.RegistroSeleccionado = Registro
                Call Me._RegistroChanged(Me.ctrUsoDelCFDI, Registro)
                Call Me._TextBoxX_TextChanged(sender, EventArgs.Empty)
            End If

        Else
            ' With text in the field, the form is locked and a progress indicator shown while the
            ' catalog is queried in the background. The worker accepts one run at a time, since
            ' RunWorkerAsync throws while it is busy.
            Me.BloquearControles(True)
            Me.ChangeProgresoControl(True, True)
            Call Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Me.Refresh()

            Dim Argumento As Argumentos = Nothing

            Select Case True
                Case sender Is Me.ctrMétodoDePago
                    Argumento = New Argumentos() With {.Operación = OperacionesEnum.GetMétodoDePagoSAT}
                Case sender Is Me.ctrFormaDePago
                    Argumento = New Argumentos() With {.Operación = OperacionesEnum.GetFormaDePagoSAT}
                Case sender Is Me.ctrUsoDelCFDI
                    Argumento = New Argumentos() With {.Operación = OperacionesEnum.GetUsoSAT}
            End Select

            If Not Argumento Is Nothing Then
                ' The search text is stored before the worker starts, because _DoWork reads it
                ' from this field rather than from the argument.
                Me.cTextoBúsqueda = sender.Text
                Me.ctrBackgroundWorker.RunWorkerAsync(Argumento)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the current length against MaxLength in the status bar. For example, 3 characters in a
    ''' field with MaxLength 36 shows "3", the maximum-characters text, then "36".
    ''' </summary>
    Private Sub _TextBoxX_GotFocus(sender As Object, e As EventArgs) Handles ctrMétodoDePago.GotFocus, ctrFormaDePago.GotFocus, ctrUsoDelCFDI.GotFocus, _
                                                                             ctrUUIDASustituir.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) _
                                     & My.Resources.Lenguaje.Lenguaje.TextoBarraEstado_CaracteresMáximos _
                                     & FormatNumber(sender.MaxLength, 0)
            ' The layout is recalculated only when visibility actually changes.
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub _LostFocus(sender As Object, e As EventArgs) Handles ctrMétodoDePago.LostFocus, ctrFormaDePago.LostFocus, ctrUsoDelCFDI.LostFocus, _
                                                                     ctrUUIDASustituir.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Besides the four fields' own TextChanged events, this is called by hand after every
    ''' selection, so it is the single place where CanSave and the Save button are derived.
    ''' </summary>
    Private Sub _TextBoxX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrMétodoDePago.TextChanged, ctrFormaDePago.TextChanged, ctrUsoDelCFDI.TextChanged, _
                                                                                               ctrUUIDASustituir.TextChanged
        ' A control that is disabled during a programmatic Text rewrite is ignored here, so that
        ' write neither sets Modificado nor recomputes CanSave.
        If Not sender.Enabled Then Exit Sub

        Me.Modificado = True

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) _
                                     & My.Resources.Lenguaje.Lenguaje.TextoBarraEstado_CaracteresMáximos _
                                     & FormatNumber(sender.MaxLength, 0)
        End If

        Call Me.ChangeNotificación(My.Resources.Lenguaje.Lenguaje.Notificación_Usar_F6_Para_Buscar)

        ' Saving requires all three catalog fields to hold a selected record whose code is not the
        ' empty-id value; checking the record rather than the text means typed text that was never
        ' resolved does not count.
        Me.CanSave = Not Me.ctrMétodoDePago.RegistroSeleccionado Is Nothing AndAlso Me.ctrMétodoDePago.RegistroSeleccionado.Código <> Core.Database.Valores.Inicialización.IdVacío
        Me.CanSave = Me.CanSave AndAlso Not Me.ctrFormaDePago.RegistroSeleccionado Is Nothing AndAlso Me.ctrFormaDePago.RegistroSeleccionado.Código <> Core.Database.Valores.Inicialización.IdVacío
        Me.CanSave = Me.CanSave AndAlso Not Me.ctrUsoDelCFDI.RegistroSeleccionado Is Nothing AndAlso Me.ctrUsoDelCFDI.RegistroSeleccionado.Código <> Core.Database.Valores.Inicialización.IdVacío
        ' The UUID is optional. It passes when it equals the empty-id value or is exactly 36
        ' characters after trimming, such as "12345678-1234-1234-1234-123456789012"; a
        ' 32-character form without hyphens fails.
        Me.CanSave = Me.CanSave AndAlso (Me.ctrUUIDASustituir.Text = Core.Database.Valores.Inicialización.IdVacío OrElse Me.ctrUUIDASustituir.Text.Trim().Length = 36)

        Me.ctrGuardar.Enabled = Me.CanSave
    End Sub


    Private Sub _Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        ' A hidden button does nothing even if its Click is raised.
        If Not sender.Visible Then Exit Sub

        Select Case True
            Case sender Is Me.ctrGuardar
                ' Setting DialogResult closes a form shown with ShowDialog; the caller sees Yes
                ' for accept and Cancel otherwise.
                Me.DialogResult = DialogResult.Yes
            Case sender Is Me.ctrCancelar
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls; its only input from the form is
    ''' cTextoBúsqueda.
    ''' </summary>
    Private Sub _DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumento As Argumentos = DirectCast(e.Argument, Argumentos)

        Try
            Select Case Argumento.Operación
                Case OperacionesEnum.GetMétodoDePagoSAT
                    Argumento.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago.Colección()
                    ' Matches rows whose code equals the text exactly or whose name contains it.
                    ' For example, "PU" becomes smpa_cod = 'PU' OR smpa_nom LIKE '%PU%'. The text
                    ' is escaped before it is placed inside the quotes.
                    Call Argumento.Resultado.Seleccionar(New ZenriTor.Core.Database.Parámetros() With {.Where = "smpa_cod = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.cTextoBúsqueda) & "' OR smpa_nom LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.cTextoBúsqueda) & "%'", .OrderBy = Configuraciones.orMétodoDePagoSAT})

                Case OperacionesEnum.GetFormaDePagoSAT
                    Argumento.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago.Colección()
                    ' The same code-or-name match as above, on the payment-form catalog columns.
                    Call Argumento.Resultado.Seleccionar(New ZenriTor.Core.Database.Parámetros() With {.Where = "sfpa_cod = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.cTextoBúsqueda) & "' OR sfpa_nom LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.cTextoBúsqueda) & "%'", .OrderBy = Configuraciones.orFormaDePagoSAT})

                Case OperacionesEnum.GetUsoSAT
                    Argumento.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Colección()
                    ' The same code-or-name match as above, on the CFDI-use catalog columns.
                    Call Argumento.Resultado.Seleccionar(New ZenriTor.Core.Database.Parámetros() With {.Where = "suso_cod = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.cTextoBúsqueda) & "' OR suso_nom LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.cTextoBúsqueda) & "%'", .OrderBy = Configuraciones.orUsoSAT})

            End Select

            ' Reached only when Seleccionar did not throw; the collection may still hold zero
            ' rows.
            Argumento.OperaciónCorrecta = True

            e.Result = Argumento

        Catch ex As Exception
            ' Exceptions are stored in the argument instead of being rethrown, so
            ' RunWorkerCompleted always receives a result to inspect in e.Result.
            Argumento.Excepción = ex
            Argumento.HasExcepción = True
            Argumento.OperaciónCorrecta = False

            e.Result = Argumento
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after _DoWork, using the argument it returned to decide between a
    ''' direct selection, a pick list or an error message.
    ''' </summary>
    Private Sub _RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumento As Argumentos = DirectCast(e.Result, Argumentos)

        ' A successful query clears Modificado, even though the form was modified while typing,
        ' and unlocks the form before applying the results.
        If Argumento.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)

            Me.DesbloquearControles(True)

            Select Case Argumento.Operación
                Case OperacionesEnum.GetMétodoDePagoSAT
                    ' A direct selection needs exactly one row whose code equals the typed text
                    ' exactly. For example, "G03" returning only G03 selects it, while "G0"
                    ' matching G01, G02 and G03 shows the list.
                    If Me.ctrMétodoDePago.Text.Length > 0 Then
                        If Not Argumento.Resultado Is Nothing _
                                AndAlso Argumento.Resultado.Cantidad = 1 _
                                AndAlso Argumento.Resultado(0).Código = Me.ctrMétodoDePago.Text Then
                            Me.ctrMétodoDePago.RegistroSeleccionado = Argumento.Resultado(0)
                            Call Me._RegistroChanged(Me.ctrMétodoDePago, Me.ctrMétodoDePago.RegistroSeleccionado)
                        Else
                            ' Zero rows or several matches are shown in a two-column list: code
                            ' 100 pixels wide, description 300 pixels wide.
                            Me.ctrMétodoDePago.MostrarResultados(Argumento.Resultado, New String() {"Código", "Descripción"}, New Integer() {100, 300})
                        End If
                    ElseIf Not Argumento.Resultado Is Nothing Then
                        Me.ctrMétodoDePago.MostrarResultados(Argumento.Resultado, New String() {"Código", "Descripción"}, New Integer() {100, 300})
                    End If
                Case OperacionesEnum.GetFormaDePagoSAT
                    ' The same one-exact-match rule as for the payment method.
                    If Me.ctrFormaDePago.Text.Length > 0 Then
                        If Not Argumento.Resultado Is Nothing _
                                AndAlso Argumento.Resultado.Cantidad = 1 _
                                AndAlso Argumento.Resultado(0).Código = Me.ctrFormaDePago.Text Then
                            Me.ctrFormaDePago.RegistroSeleccionado = Argumento.Resultado(0)
                            Call Me._RegistroChanged(Me.ctrFormaDePago, Me.ctrFormaDePago.RegistroSeleccionado)
                        Else
                            Me.ctrFormaDePago.MostrarResultados(Argumento.Resultado, New String() {"Código", "Descripción"}, New Integer() {100, 300})
                        End If
                    ElseIf Not Argumento.Resultado Is Nothing Then
                        Me.ctrFormaDePago.MostrarResultados(Argumento.Resultado, New String() {"Código", "Descripción"}, New Integer() {100, 300})
                    End If
                Case OperacionesEnum.GetUsoSAT
                    ' The same one-exact-match rule as for the payment method.
                    If Me.ctrUsoDelCFDI.Text.Length > 0 Then
                        If Not Argumento.Resultado Is Nothing _
                                AndAlso Argumento.Resultado.Cantidad = 1 _
                                AndAlso Argumento.Resultado(0).Código = Me.ctrUsoDelCFDI.Text Then
                            Me.ctrUsoDelCFDI.RegistroSeleccionado = Argumento.Resultado(0)
                            Call Me._RegistroChanged(Me.ctrUsoDelCFDI, Me.ctrUsoDelCFDI.RegistroSeleccionado)
                        Else
                            Me.ctrUsoDelCFDI.MostrarResultados(Argumento.Resultado, New String() {"Código", "Descripción"}, New Integer() {100, 300})
                        End If
                    ElseIf Not Argumento.Resultado Is Nothing Then
                        Me.ctrUsoDelCFDI.MostrarResultados(Argumento.Resultado, New String() {"Código", "Descripción"}, New Integer() {100, 300})
                    End If
            End Select

        ElseIf Argumento.HasExcepción Then

            ' MySqlException shows the database error; any other exception shows its own message.
            ' Both unlock the form and restore the notification.
            If TypeOf Argumento.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                Me.ChangeNotificación(My.Resources.Lenguaje.Lenguaje.Notificación_Usar_F6_Para_Buscar)
                Me.ChangeProgresoControl(False, True)

                Me.DesbloquearControles(True)
                Cursor = Cursors.Default

                ' The TypeOf test above ensures that this cast succeeds.
                Dim DetalleError As MySql.Data.MySqlClient.MySqlException = DirectCast(Argumento.Excepción, MySql.Data.MySqlClient.MySqlException)
                ' The MySQL error is passed as its specific type so that the message can show the
                ' database error details.
                Call Mensajes.ShowErrorMessage(DetalleError, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Formularios.Formulario_Mensaje_Botón_Aceptar_Texto, True, Nothing, 0)

            Else
                Me.ChangeNotificación(My.Resources.Lenguaje.Lenguaje.Notificación_Usar_F6_Para_Buscar)
                Me.ChangeProgresoControl(False, True)

                Me.DesbloquearControles(True)
                Cursor = Cursors.Default

                ' Non-database exceptions use the shorter ShowErrorMessage overload with the
                ' generic unexpected-error text.
                Call Mensajes.ShowErrorMessage(Argumento.Excepción, Me, Constantes.MensajeErrorInesperado)

            End If
        End If

        ' This runs whether or not the operation succeeded: after a Guardar operation, the
        ' database action is reset to none and the form closes.
        If Argumento.Operación = OperacionesEnum.Guardar Then
            Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub

End Class
End Namespace
