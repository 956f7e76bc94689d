' Edits the restaurant parameters: a record loaded from and saved to the database, a map of
' classification codes to preparation printers, a server port and a sale type. The last three of
' these are partly held in the Windows registry. Load fills the printer list and shows every input
' disabled. Shown then starts a background load. When the load completes, ChangeProperty mode
' copies the stored values into the still-disabled controls, so Me_TextChanged ignores them, and
' Edit mode then enables the controls when permitted. After that, Me_TextChanged tracks edits and
' decides which buttons work. Guardar copies the inputs into objRegistro and starts a background
' save, and the form closes once the save finishes.
#Region "Imports"

Imports System.Web.Script.Serialization
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar.Controls

#End Region

Namespace Formularios.Restaurantes.Configuración
Public Class Parámetros

#Region "Privadas"

    ''' <summary>
    ''' Created and filled on the worker thread during the load, read by ChangeProperty mode,
    ''' updated by the Guardar click and written back by the save job.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
    ''' <summary>
    ''' Filled on the worker thread, then copied item by item into ctrClasificación when the load
    ''' completes.
    ''' </summary>
    Private WithEvents objClasificaciones As Database.Módulos.Inventarios.Clasificaciones.Colección
    ''' <summary>
    ''' Holds only movement codes 1 and 5, per the load filter, and becomes the data source of
    ''' ctrTipo.
    ''' </summary>
    Private WithEvents objConfiguraciónMovimientos As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección
    ''' <summary>
    ''' Untyped so that Nothing can mean the sample button has no ForeColor style; it is only cast
    ''' to Color after that check.
    ''' </summary>
    Private objColorAnterior

#End Region

#Region "Métodos iniciales"

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        objColorAnterior = Nothing
        Me.InicializaControles()

        Me.ctrTabItemImpresiones.Image = Funciones.Imágenes.Resize(My.Resources.print, 12, 12)
        ' Reads the ForeColor assigned to the sample print button by the style provider, or
        ' Nothing when no such style exists.
        objColorAnterior = Me.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrImprimirMuestra), Estilo.EstilosEnum.ForeColor)

        ' Only when a colour was found is the 12x12 print icon recoloured with it through
        ' ChangeColor, so the tab image follows the button's style.
        If Not IsNothing(objColorAnterior) Then
            Me.ctrTabItemImpresiones.Image = Funciones.Imágenes.ChangeColor(Me.ctrTabItemImpresiones.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), DirectCast(objColorAnterior, Color), True)
        End If

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor
        ' The three flags below are granted only when their parameter is absent from the user's
        ' action parameters for ClaveAutorizada, so a listed parameter withholds that permission.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' These two containers are what BloquearControles and DesbloquearControles lock and unlock
        ' around background work.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' The placeholder goes in first so that index 0 means "no printer"; every later
        ' SelectedIndex > 0 test relies on that position.
        Me.ctrImpresoraPreparación.Items.Add(My.Resources.MensajeSinIdentificación)
        For Each impresora In PrinterSettings.InstalledPrinters
            Me.ctrImpresoraPreparación.Items.Add(impresora)
        Next

        ' Limits the port to the TCP range, so a value read from the registry or typed by the user
        ' stays between 0 and 65535.
        Me.ctrPuertoServidor.MinValue = 0
        Me.ctrPuertoServidor.MaxValue = 65535
        ' Show mode disables every input and resets it to defaults; because the controls are
        ' disabled, these resets do not mark the form as modified.
        Me.FormularioAcción = FormularioAcciónEnum.Show
        Me.InicializaControlesPersonalizados()
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Locks the form and shows progress before starting the load job; the IsBusy check avoids
    ''' RunWorkerAsync throwing when a job is already running.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Me.BloquearControles()
        Me.ChangeProgresoControl(True)
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()
        Dim omArgumentos As New BackgroundWorker.Argumentos() With {
            .Operación = BackgroundWorker.OperacionesEnum.CargandoInformación
            }
        If Not Me.ctrBackgroundWorker.IsBusy Then
            Me.ctrBackgroundWorker.RunWorkerAsync(omArgumentos)
        End If

    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Enter advances focus from the combos and the port field, jumps from ctrTipo back to the
    ''' port, and is passed through unhandled for the preparation text box and any other control.
    ''' </summary>
    Private Shadows Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Dim omCase = True
            ' Select Case True pattern: the first case whose comparison is True runs.
            Select Case omCase
                Case Me.ActiveControl Is Me.ctrClasificación
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrImpresoraPreparación
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrConfiguraciónPreparación
                    e.Handled = False
                Case Me.ActiveControl Is Me.ctrPuertoServidor
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrTipo
                    Me.ctrPuertoServidor.Focus()
                Case Else
                    e.Handled = False
            End Select
        Else
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' Closing is refused while a load or save is running; otherwise unsaved changes need a Yes in
    ''' the prompt, and any other answer keeps the form open.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        Else
            If Me.Modificado Then
                If Mensajes.ShowNotSaveMessage(Me).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' F2, F3 and F4 switch the main tab; returning True consumes the key so the focused control
    ''' never sees it.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        Select Case keyData
            Case Keys.F2
                Me.ctrTabControl.SelectedTab = Me.ctrTabItemGenerales
                Return True
            Case Keys.F3
                Me.ctrTabControl.SelectedTab = Me.ctrTabItemServidor
                Return True
            Case Keys.F4
                Me.ctrTabControl.SelectedTab = Me.ctrTabItemImpresiones
                Return True
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select

    End Function

#End Region

#Region "Métodos generales"

    ''' <summary>
    ''' Sets the form up for the current FormularioAcción; the load completion calls this first with
    ''' ChangeProperty and then, when permitted, with Edit.
    ''' </summary>
    Private Sub InicializaControlesPersonalizados()

        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.Show
                ' In read-only modes only Close stays active on the toolbar.
                Me.ChangeHabilitarBarraHerramientasEstándar(False, True, False, False, False, False, False)
                Me.ctrClasificación.Enabled = False
                Me.ctrImpresoraPreparación.Enabled = False
                Me.ctrAgregar.Enabled = False
                Me.ctrListado.Enabled = False
                Me.ctrConfiguraciónPreparación.Enabled = False
                Me.ctrPuertoServidor.Enabled = False
                Me.ctrTipo.Enabled = False
                ' The classification combo can still be empty before the load, hence the guard;
                ' the printer combo always has its placeholder, so index 0 is always valid there.
                If Me.ctrClasificación.Items.Count > 0 Then Me.ctrClasificación.SelectedIndex = 0
                Me.ctrImpresoraPreparación.SelectedIndex = 0
                Me.ctrListado.Items.Clear()
                Me.ctrConfiguraciónPreparación.Text = Constantes.MensajeSinIdentificación
                Me.ctrPuertoServidor.Value = 0
                If Me.ctrTipo.Items.Count > 0 Then Me.ctrTipo.SelectedIndex = 0
                ' ctrClasificación is disabled at this point, so this call returns at its first
                ' line and changes nothing.
                Me.Me_TextChanged(Me.ctrClasificación, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.Edit
                ' Save is offered only to users with edit permission; Me_TextChanged later
                ' recomputes it from the same rule.
                Me.ChangeHabilitarBarraHerramientasEstándar(Me.CanEdit, True, False, False, False, False, False)
                Me.ctrClasificación.Enabled = True
                Me.ctrImpresoraPreparación.Enabled = True
                Me.ctrListado.Enabled = True
                Me.ctrConfiguraciónPreparación.Enabled = True
                Me.ctrPuertoServidor.Enabled = True
                Me.ctrTipo.Enabled = True
                ' Now that ctrClasificación is enabled, this call sets Modificado and recomputes
                ' ctrAgregar, ctrImprimirMuestra and ctrGuardar; the next line then clears
                ' Modificado again because nothing was edited yet.
                Me.Me_TextChanged(Me.ctrClasificación, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.ChangeProperty
                Me.ChangeHabilitarBarraHerramientasEstándar(False, True, False, False, False, False, False)
                Me.ctrClasificación.Enabled = False
                Me.ctrImpresoraPreparación.Enabled = False
                Me.ctrAgregar.Enabled = False
                Me.ctrListado.Enabled = False
                Me.ctrConfiguraciónPreparación.Enabled = False
                Me.ctrPuertoServidor.Enabled = False
                Me.ctrTipo.Enabled = False
                If Me.ctrClasificación.Items.Count > 0 Then Me.ctrClasificación.SelectedIndex = 0
                Me.ctrImpresoraPreparación.SelectedIndex = 0
                With Me.objRegistro
                    Me.ctrConfiguraciónPreparación.Text = .ConfiguraciónPreparación
                    ' The port is stored in the Windows registry, not in objRegistro; a missing
                    ' value reads as 0.
                    Me.ctrPuertoServidor.Value = CInt(Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & My.Resources.KeyPreferences & EstructuraGlobal.DirectorioRegEdit, My.Resources.ObjectPortEstaciónCalidades, 0))
                    If Me.ctrTipo.Items.Count > 0 Then
                        ' Selects the movement whose Código matches the stored TipoVentaServidor;
                        ' when none matches, the current selection is kept.
                        For Each Movimiento As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro In Me.ctrTipo.Items
                            If Movimiento.Código = .TipoVentaServidor Then
                                Me.ctrTipo.SelectedItem = Movimiento
                                Exit For
                            End If
                        Next
                    End If
                End With
                ' The printer map is stored as a JSON object of classification code to printer
                ' name, with the placeholder meaning none. For example, {"02":"PrinterA"} becomes
                ' one row "02" with sub-item "PrinterA".
                Dim omValor As String = Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & My.Resources.KeyPreferences & EstructuraGlobal.DirectorioRegEdit, My.Resources.MpImpresionesPrincipales, Constantes.MensajeSinIdentificación)
                If Not omValor = Constantes.MensajeSinIdentificación Then
                    Dim omDictionary As New Dictionary(Of String, String)
                    omDictionary = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(omValor)
                    For Each omItem In omDictionary
                        Me.ctrListado.Items.Add(omItem.Key).SubItems.Add(omItem.Value)
                    Next
                End If
                ' The printer combo is still disabled here, so this call returns immediately and
                ' only the Modificado reset below matters.
                Me.Me_TextChanged(Me.ctrImpresoraPreparación, EventArgs.Empty)
                Me.Modificado = False
        End Select

    End Sub

    Private Sub CatalogForm_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub Me_ToolBarItemActionChange(Root As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Save and Close each drive both the toolbar item and the matching form button, while a hidden
    ''' toolbar item is always left disabled whatever the argument says.
    ''' </summary>
    Private Sub ChangeHabilitarBarraHerramientasEstándar(Optional Guardar As Boolean = True, Optional Cerrar As Boolean = True, Optional Nuevo As Boolean = True, Optional Editar As Boolean = True, Optional Eliminar As Boolean = True, Optional Buscar As Boolean = True, Optional Imprimir As Boolean = True)

        Me.ctrToolItemSave.Enabled = Guardar
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = Cerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, Nuevo)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, Editar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, Eliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, Buscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, Imprimir)

    End Sub

#End Region

#Region "Métodos especiales"

    ''' <summary>
    ''' Handles both the main and the printing tab controls, moving focus to the first input of the
    ''' newly shown tab when that input is enabled.
    ''' </summary>
    Private Sub ctrTabControl_SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged, ctrTabControlImpresiones.SelectedTabChanged

        Select Case True
            Case e.NewTab Is Me.ctrTabItemGenerales
                If Me.ctrClasificación.Enabled Then
                    Me.ctrClasificación.Focus()
                End If
            Case e.NewTab Is Me.ctrTabItemImpresiones
                If Me.ctrTabControlImpresiones.Enabled Then
                    Me.ctrTabControlImpresiones.Focus()
                End If
                ' Opening the printing tab while its preparation sub-tab is already selected sends
                ' focus on into the configuration text.
                If Me.ctrTabControlImpresiones.SelectedTab Is Me.ctrTabItemPreparación Then
                    If Me.ctrConfiguraciónPreparación.Enabled Then
                        Me.ctrConfiguraciónPreparación.Focus()
                    End If
                End If
            Case e.NewTab Is Me.ctrTabItemPreparación
                If Me.ctrConfiguraciónPreparación.Enabled Then
                    Me.ctrConfiguraciónPreparación.Focus()
                End If
            Case e.NewTab Is Me.ctrTabItemServidor
                If Me.ctrPuertoServidor.Enabled Then
                    Me.ctrPuertoServidor.Focus()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Shows a character counter for text boxes. For example, 12 characters typed with a MaxLength
    ''' of 250 display "12", the separator text, then "250".
    ''' </summary>
    Private Sub Me_GotFocus(sender As Object, e As EventArgs) Handles ctrConfiguraciónPreparación.GotFocus

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0, , , ) & My.Resources.MensajeSeparadorDispoinble & FormatNumber(sender.MaxLength, 0, , , )
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If

        ' TabStop = 0 converts to False through late binding; the caret is also moved to the start
        ' of the text.
        If sender Is Me.ctrConfiguraciónPreparación Then
            sender.TabStop = 0
            sender.SelectionStart = 0
        End If

    End Sub

    ''' <summary>
    ''' Hides the counter again and relayouts the status bar so the freed space is reclaimed.
    ''' </summary>
    Private Sub Me_LostFocus(sender As Object, e As EventArgs) Handles ctrConfiguraciónPreparación.LostFocus

        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If

    End Sub

    Private Sub Me_TextChanged(sender As Object, e As EventArgs) Handles ctrConfiguraciónPreparación.TextChanged, ctrPuertoServidor.ValueChanged, ctrImpresoraPreparación.SelectedIndexChanged, ctrClasificación.SelectedIndexChanged, ctrTipo.SelectedIndexChanged

        ' Values set while a control is disabled (loading, clearing) do not count as edits.
        If Not sender.Enabled Then Exit Sub
        ' Any enabled change marks the form modified. Adding then needs a selected classification
        ' and a real printer (index > 0); for example, with the placeholder printer chosen, both
        ' Agregar and the sample print stay disabled.
        Me.Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0, , , ) & My.Resources.MensajeSeparadorDispoinble & FormatNumber(sender.MaxLength, 0, , , )
        End If
        '
        Me.ctrAgregar.Enabled = (Me.ctrClasificación.Items.Count > 0 AndAlso Me.ctrClasificación.SelectedIndex >= 0 AndAlso Me.ctrImpresoraPreparación.SelectedIndex > 0)
        Me.ChangeNotificación(Constantes.MensajeModificado)
        Me.CanPrint = (Me.ctrImpresoraPreparación.SelectedIndex > 0)
        If Me.ctrTabControlImpresiones.SelectedTab Is Me.ctrTabItemPreparación Then
            ' On the preparation sub-tab, a sample print also needs configuration text other than
            ' the placeholder.
            Me.CanPrint = Me.CanPrint AndAlso Me.ctrConfiguraciónPreparación.Text.Trim <> Constantes.MensajeSinIdentificación
        End If
        Me.ctrImprimirMuestra.Enabled = Me.CanPrint
        ' Saving stays off outside Edit mode even when the user has edit rights.
        Me.CanSave = Me.CanEdit AndAlso Me.FormularioAcción = FormularioAcciónEnum.Edit
        Me.ctrGuardar.Enabled = Me.CanSave

    End Sub

    ''' <summary>
    ''' Delete removes the first selected row, then selects the first remaining row so repeated
    ''' presses keep removing.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrListado.KeyDown

        If e.KeyCode = Keys.Delete AndAlso CBool(Me.ctrListado.SelectedIndices.Count) Then
            e.Handled = True
            e.SuppressKeyPress = True
            Me.ctrListado.Items.Remove(Me.ctrListado.SelectedItems(0))
            If CBool(Me.ctrListado.Items.Count) Then Me.ctrListado.Items(0).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' One handler dispatches the Cancel, Save, Add and sample-print buttons by comparing the
    ''' sender.
    ''' </summary>
    Private Sub Me_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrAgregar.Click, ctrImprimirMuestra.Click
        ' Clicks from a disabled button are ignored.
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is Me.ctrGuardar
                Me.BloquearControles()
                Me.ChangeProgresoControl(True)
                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()
                ' The inputs are copied into objRegistro here on the UI thread, because the save
                ' job only calls UpdateRecord.
                With Me.objRegistro
                    .ConfiguraciónPreparación = Me.ctrConfiguraciónPreparación.Text
                    If Me.ctrTipo.Items.Count > 0 Then .TipoVentaServidor = Me.ctrTipo.SelectedItem.Código
                End With
                Dim omArgumentos As New BackgroundWorker.Argumentos() With {
                    .Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                    }
                If Not Me.ctrBackgroundWorker.IsBusy Then
                    Me.ctrBackgroundWorker.RunWorkerAsync(omArgumentos)
                End If
            Case sender Is Me.ctrCancelar
                Me.DialogResult = DialogResult.Cancel
            Case sender Is Me.ctrAgregar
                ' Upsert by classification code: an existing row gets its printer replaced instead
                ' of a second row being added. For example, "02" mapped to PrinterA and re-added
                ' with PrinterB updates the same row. This keeps codes unique for the
                ' Dictionary.Add calls in the save job.
                Dim omListViewItem As ListViewItem = Nothing
                For Each omElemento As ListViewItem In Me.ctrListado.Items
                    If omElemento.Text = Me.ctrClasificación.SelectedItem.Código Then
                        omListViewItem = omElemento
                        Exit For
                    End If
                Next
                If omListViewItem Is Nothing Then
                    Me.ctrListado.Items.Add(Me.ctrClasificación.SelectedItem.Código).SubItems.Add(Me.ctrImpresoraPreparación.SelectedItem)
                Else
                    omListViewItem.SubItems(1).Text = Me.ctrImpresoraPreparación.SelectedItem
                End If
            Case sender Is Me.ctrImprimirMuestra
                ' The sample ticket is printed synchronously on the UI thread, between locking and
                ' unlocking, using the configuration text as the path and the selected printer.
                Me.BloquearControles()
                Me.ChangeProgresoControl(True)
                Me.ChangeNotificación(Constantes.MensajeGenerandoReporte)
                Me.Refresh()
                If Me.ctrTabControlImpresiones.SelectedTab Is Me.ctrTabItemPreparación Then
                    Dim omPath As String = Constantes.MensajeSinIdentificación
                    If Me.ctrTabControlImpresiones.SelectedTab Is Me.ctrTabItemPreparación Then
                        omPath = Me.ctrConfiguraciónPreparación.Text
                        Dim omDetalle As New List(Of ImpresiónDirecta.DetallePreparaciónStruct)
                        ' Three fixed sample lines: one with a comment, one with a blank
                        ' description and one without a modifier.
                        omDetalle.Add(New ImpresiónDirecta.DetallePreparaciónStruct() With {.Cantidad = 1, .Descripción = "MUESTRA", .Comentario = "PRIMER COMENTARIO"})
                        omDetalle.Add(New ImpresiónDirecta.DetallePreparaciónStruct() With {.Cantidad = 1, .Descripción = "   ", .Comentario = Constantes.MensajeSinIdentificación})
                        omDetalle.Add(New ImpresiónDirecta.DetallePreparaciónStruct() With {.Cantidad = 1, .Descripción = "PRODUCTO SIN MODIFICADOR", .Comentario = Constantes.MensajeSinIdentificación})
                        ImpresiónDirecta.ImprimeTicketPreparación(Me, omPath, Me.ctrImpresoraPreparación.SelectedItem, omDetalle, "MATERIAL DE PREPARACIÓN")
                    End If
                End If
                Me.DesbloquearControles()
                Me.ChangeProgresoControl(False)
                Me.ChangeNotificación(Constantes.MensajeModificado)
                Me.Refresh()
        End Select
    End Sub

#End Region

#Region "Métodos BackgroundWorker"

    ''' <summary>
    ''' Runs on the worker thread. Every exception is caught and stored in the arguments object, so
    ''' the completion handler always receives an Argumentos result to read.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim omArgumentos As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)
        Try
            Select Case omArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    Me.objClasificaciones = New Database.Módulos.Inventarios.Clasificaciones.Colección()
                    Me.objConfiguraciónMovimientos = New Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección()
                    Me.objClasificaciones.FillRecords(New Core.Database.Parámetros() With {.OrderBy = My.Resources.MensajeClasificacionClaveAscendente})
                    ' The movements are restricted to codes 1 and 5 and ordered by code.
                    Me.objConfiguraciónMovimientos.FillRecords(New Core.Database.Parámetros() With {.Where = "pvcm_cod = 1 OR pvcm_cod = 5", .OrderBy = "pvcm_cod"})
                    objRegistro = New Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
                    objRegistro.FillRecord()
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' The database update comes first; if it throws, none of the registry writes
                    ' below happen.
                    Me.objRegistro.UpdateRecord()
                    ' An empty list stores the placeholder, which ChangeProperty mode reads as "no
                    ' map".
                    If Not CBool(Me.ctrListado.Items.Count) Then
                        Funciones.Registro.Windows.Grabar(Aplicación.RegistroWindows.Path & My.Resources.KeyPreferences & EstructuraGlobal.DirectorioRegEdit, My.Resources.MpImpresionesPrincipales, Constantes.MensajeSinIdentificación)
                    Else
                        Dim omDictionary As New Dictionary(Of String, String)
                        For Each omElemento As ListViewItem In Me.ctrListado.Items
                            ' Add throws on a repeated code, which would end up in the catch
                            ' block; Agregar's upsert keeps codes unique.
                            omDictionary.Add(omElemento.Text, omElemento.SubItems(1).Text)
                        Next
                        Funciones.Registro.Windows.Grabar(Aplicación.RegistroWindows.Path & My.Resources.KeyPreferences & EstructuraGlobal.DirectorioRegEdit, My.Resources.MpImpresionesPrincipales, New JavaScriptSerializer().Serialize(omDictionary))
                    End If
                    Funciones.Registro.Windows.Grabar(Aplicación.RegistroWindows.Path & My.Resources.KeyPreferences & EstructuraGlobal.DirectorioRegEdit, My.Resources.ObjectPortEstaciónCalidades, Me.ctrPuertoServidor.Value)
            End Select
            omArgumentos.OperaciónCorrecta = True
            e.Result = omArgumentos
        Catch ex As Exception
            omArgumentos.Excepción = ex
            omArgumentos.HasExcepción = True
            omArgumentos.OperaciónCorrecta = False
            e.Result = omArgumentos
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the job. On success, the load fills the combos and then switches
    ''' modes; on failure, the form is unlocked and the error is shown.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim omArgumentos As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)
        If omArgumentos.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False)
            Me.DesbloquearControles()
            Select Case omArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    For Each omRegistro As Database.Módulos.Inventarios.Clasificaciones.Registro In Me.objClasificaciones
                        Me.ctrClasificación.Items.Add(omRegistro)
                    Next
                    Me.ctrTipo.DisplayMember = "Nombre"
                    Me.ctrTipo.ValueMember = "Código"
                    Me.ctrTipo.DataSource = Me.objConfiguraciónMovimientos
                    ' ChangeProperty comes first so stored values are assigned while the controls
                    ' are disabled and Me_TextChanged ignores them; only then does Edit enable the
                    ' controls, leaving Modificado false.
                    Me.FormularioAcción = FormularioAcciónEnum.ChangeProperty
                    Me.InicializaControlesPersonalizados()
                    If Me.CanEdit AndAlso Me.DatabaseAcción = DatabaseAcciónEnum.Edit Then
                        Me.FormularioAcción = FormularioAcciónEnum.Edit
                        Me.InicializaControlesPersonalizados()
                        Me.Modificado = False
                        Me.ctrClasificación.Focus()
                    End If
                    Me.ChangeNotificación(Constantes.MensajeModificado)
                    Me.Cursor = Cursors.Default
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' A successful save reports Yes to the caller.
                    Me.DialogResult = DialogResult.Yes
                Case Else
            End Select
        Else
            If omArgumentos.HasExcepción Then
                ' MySQL errors show the database error. Other exceptions unlock the form and show
                ' their own message.
                If TypeOf omArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(Constantes.MensajeModificado)
                    Me.ChangeProgresoControl(False)
                    Me.DesbloquearControles()
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(DirectCast(omArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
                Else
                    Me.ChangeNotificación(Constantes.MensajeModificado)
                    Me.ChangeProgresoControl(False)
                    Me.DesbloquearControles()
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(omArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If
        End If
        ' Runs after every save job, successful or not. After a success Modificado is already
        ' false, so FormClosing closes without prompting.
        If omArgumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación Then
            Me.DatabaseAcción = DatabaseAcciónEnum.NoAction
            Me.Close()
        End If

    End Sub

#End Region

End Class
End Namespace
