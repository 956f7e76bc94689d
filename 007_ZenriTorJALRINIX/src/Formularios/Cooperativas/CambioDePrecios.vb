' Runs a four-step wizard form in which the user reviews article costs and prices, types new
' values, and has them written back to the database. When the form is first shown, a
' BackgroundWorker loads two article collections, each filtered by one of the public
' classification fields. The completion handler then turns those collections into the rows of the
' cost list and the price list. The next button advances ProgresoActual, which selects the
' matching tab and recolours the step bar; on step four it starts the worker again to save only
' the rows whose new value differs from the original. Callers must set the public fields
' (classifications, edit flags and the tax collection) before the form loads.
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports MySql.Data.MySqlClient
Imports DevComponents.Editors
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Módulos
Imports System.IO
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Cooperativas
Public Class CambioDePrecios
    ''' <summary>
    ''' Default colour of the step currently in progress; the constructor replaces it when the
    ''' corporate style supplies a value.
    ''' </summary>
    Private backColorInProgress As Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
    Private foreColorProgressFinished As Color = Color.White
    Private foreColorProgressNotFinished As Color = Color.Black

    Public ClasificaciónEnvíos As String = Global.ZenriTor.Core.Database.Registros.Todos
    ''' <summary>
    ''' Classification filter for the collection shown in the price list; it works the same way as
    ''' the cost-list filter.
    ''' </summary>
    Public ClasificaciónRecepciones As String = Global.ZenriTor.Core.Database.Registros.Todos
    ''' <summary>
    ''' Both edit flags are read only in Form_Load, where they enable or disable the cost list and
    ''' the price list, so they must be set before the form loads.
    ''' </summary>
    Public EditarCostos As Boolean
    Public EditarPrecios As Boolean
    ''' <summary>
    ''' Tax collection supplied by the caller. It is indexed with the article's ImpuestoDeVenta
    ''' minus one, so sales tax codes are treated as 1-based positions in it; a code of 0 or a code
    ''' beyond the count would throw during load or save.
    ''' </summary>
    Public objImpuestos As Impuestos.Colección

    ''' <summary>
    ''' Read from the Windows registry in Form_Load. When True, prices are shown with tax added and
    ''' are stripped of tax again before saving.
    ''' </summary>
    Private cbIva As Boolean

    ''' <summary>
    ''' Filled by the load operation and used to build the cost list; each row keeps its record in
    ''' Tag, and saving costs updates that record.
    ''' </summary>
    Private objFacturablesEmpaque As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Colección
    ''' <summary>
    ''' Filled by the load operation and used to build the price list; saving reads each record's
    ''' code and tax code.
    ''' </summary>
    Private objNoFacturablesEmpaque As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Colección

    ''' <summary>
    ''' Current wizard step, starting at 1; steps 1 to 4 map to tabs 0 to 3.
    ''' </summary>
    Private _ProgresoActual As Integer = 1

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.InicializaControles()

        'Leemos los colores del progreso desde la imagen corporativa.
        Dim valor As Object = Nothing
        ' Each of the three colours keeps its field default when the style lookup returns Nothing.
        valor = ZenriTor.Core.Forms.ImagenCorporativa.GetEstiloValue(My.Resources.EstiloPasosProgreso, My.Resources.EstiloColorEnProgreso)
        If valor IsNot Nothing Then
            Me.backColorInProgress = CType(valor, Color)
        End If

        valor = Nothing
        valor = ZenriTor.Core.Forms.ImagenCorporativa.GetEstiloValue(My.Resources.EstiloPasosProgreso, My.Resources.EstiloColorProgresoTerminado)
        If valor IsNot Nothing Then
            Me.foreColorProgressFinished = CType(valor, Color)
        End If

        valor = Nothing
        valor = ZenriTor.Core.Forms.ImagenCorporativa.GetEstiloValue(My.Resources.EstiloPasosProgreso, My.Resources.EstiloColorProgresoNoTerminado)
        If valor IsNot Nothing Then
            Me.foreColorProgressNotFinished = CType(valor, Color)
        End If
    End Sub

    ''' <summary>
    ''' Wizard step number. The setter ignores a value equal to the current one and any value of
    ''' zero or less, so the step bar and tab are refreshed only on a real change to a positive
    ''' step.
    ''' </summary>
    Public Property ProgresoActual As Integer
        Get
            Return _ProgresoActual
        End Get
        Set(value As Integer)
            If (_ProgresoActual <> value) Then
                If (value > 0) Then
                    _ProgresoActual = value
                    'Actualizar el control de progreso
                    ChangeProgreso()
                End If
            End If
        End Set
    End Property

#Region "Definición de eventos, propiedades y métodos heredados"
    ''' <summary>
    ''' Evento que ocurre cuando se carga el formulario.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Refrescamos el cursor.
        Me.Cursor = Cursors.WaitCursor

        'Revisamos qué permisos especiales tiene el usuario sobre el catálogo actual.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        'Revisamos las acciones que tiene permitidas el usuario.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' Each permission flag is True when the matching parameter is absent from the list
        ' returned for this form's authorised key.
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Agregamos los controles a bloquear.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' BloquearControles and DesbloquearControles act on these controls, locking the work area
        ' and button bar while the worker runs.
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        Dim item As DevComponents.DotNetBar.StepItem

        ' Applies the in-progress colour and the unfinished text colour to every step before
        ' ChangeProgreso marks the current one.
        For Each item In ctrProgreso.Items
            item.ProgressColors(0) = backColorInProgress
            item.TextColor = foreColorProgressNotFinished
        Next


        ' Both lists are enabled or disabled once, from flags the caller must set beforehand; a
        ' disabled list still shows its rows but cannot be edited.
        ctrListadoCostos.Enabled = EditarCostos
        ctrListadoPrecios.Enabled = EditarPrecios
        ' The registry value is read under the application path plus the current company plus the
        ' program's folder, with False as its default, then converted to Boolean.
        cbIva = CBool(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & EmpresaActual & EstructuraGlobal.DirectorioRegEdit, Constantes.IvaEnVentas, False))

        'Mostramos el formulario.
        Me.Show()

        'Refrescamos la ventana para que se muestre el formulario.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Evento que ocurre después de que termina la carga del formulario.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        'Comenzamos la configuración del progreso de registros
        Me.ProgresoActual = 1

        ' Called directly because the setter above does nothing when the step is already 1, as it
        ' is on first display.
        ChangeProgreso()

        ' Locks the controls and shows progress before the load starts; the completion handler
        ' undoes both.
        Me.BloquearControles()
        Me.ChangeProgresoControl(True)

        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)

        'Refrescamos la ventana para que se muestre el formulario.
        Me.Refresh()

        'Creamos un objeto de tipo de operación que enviaremos al background worker.
        Dim operacion As New JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        'Si nuestro procesador no está ocupado, ejecutamos la tarea encomendada al background worker.
        If Not Me.ctrBackgroundWorker.IsBusy Then
            ' Starts the load on a worker thread; the results are put into the lists only in
            ' RunWorkerCompleted, on the UI thread.
            Me.ctrBackgroundWorker.RunWorkerAsync(operacion)
        End If
    End Sub

    ''' <summary>
    ''' Evento que ocurre cuando el usuario presiona una tecla con el formulario enfocado.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter key character as handled at form level.
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Evento que ocurre cuando se cierra el formulario.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Preguntamos si hay alguna operación corriendo, si es así, cancelamos el intento de cerrar el formulario y no hacemos nada
        If (Me.ctrBackgroundWorker.IsBusy) Then
            ' Closing is refused while a load or save is running, so the completion handler never
            ' runs against a closed form.
            e.Cancel = True
            Exit Sub
        End If

        'Revisamos si hay datos en el formulario que no se han guardado.
        If (Me.Modificado) Then
            ' When there are unsaved edits, the user must confirm before closing.
            Dim msgResult As Core.Forms.Mensaje.MensajeResultStruct

            'Mostramos el mensaje de confirmación al usuario.
            msgResult = Mensajes.ShowNotSaveMessage(Me,
                                                    My.Resources.MensajeSalirSinGuardar,
                                                    True,
                                                    MessageBoxButtons.YesNo,
                                                    MessageBoxDefaultButton.Button2,
                                                    False,
                                                    My.Resources.TítuloCambioDePrecios,
                                                    True,
                                                    Nothing,
                                                    0)

            ' Any answer other than Yes, including closing the dialog, keeps the form open.
            If (msgResult.Resultado <> DialogResult.Yes) Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

    Private Sub DatabaseAcciónChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub Form_ToolBarItemActionChange(ByVal sender As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Estado de los controles que realizan una acción. [True: Accion] || [False: Cancelar]
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ActionsAndCancelButtonsChange(Optional ByVal sender As Boolean = True,
                                              Optional ByVal reciever As Boolean = True,
                                              Optional ByVal ToolItemNew As Boolean = True,
                                              Optional ByVal ToolItemEdit As Boolean = True,
                                              Optional ByVal ToolItemDelete As Boolean = True,
                                              Optional ByVal ToolItemSearch As Boolean = True,
                                              Optional ByVal ToolItemPrint As Boolean = True)
        ' The save tool item and the next button are always enabled together, and so are the close
        ' tool item and the cancel button.
        Me.ctrToolItemSave.Enabled = sender
        Me.ctrSiguiente.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = reciever
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        ' A hidden toolbar item is always disabled, whatever argument is passed.
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, ToolItemNew)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, ToolItemEdit)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, ToolItemDelete)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, ToolItemSearch)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, ToolItemPrint)
    End Sub

    ''' <summary>
    ''' Si el valor de la propiedad DataBound es y se preciona una tecla, esta se envía al BindingNavigator que controla los registros.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub UserControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctrListadoCostos.KeyDown, ctrListadoPrecios.KeyDown
        ' F3 and Enter are passed to the list's BindingNavigator through a late-bound call on
        ' sender.
        Select Case e.KeyCode
            Case Keys.F3, Keys.Enter
                sender.BindingNavigator.Navigate(3)

        End Select
    End Sub

    Private Sub ctrListadoNotas_PrepareCellEditorControl(ByVal sender As Object, ByVal e As DevComponents.AdvTree.PrepareCellEditorEventArgs) Handles ctrListadoCostos.PrepareCellEditorControl, ctrListadoPrecios.PrepareCellEditorControl
        ' Only the two new-value columns get the currency display format; any other edited column
        ' keeps its default editor.
        If (e.EditedCell.ColumnHeader Is ctrColumnaCostoNuevo OrElse e.EditedCell.ColumnHeader Is ctrColumnaPrecioNuevo) Then
            ' Assumes the editor for these columns is a DoubleInput; any other editor type would
            ' fail in this assignment.
            Dim Editor As DevComponents.Editors.DoubleInput = e.Editor
            If Not (Editor Is Nothing) Then
                Editor.DisplayFormat = My.Resources.ctrMonedaCaracteresFormato
            End If
        End If
    End Sub

    Private Sub ctrListadoNotas_CellEditEnding(ByVal sender As Object, ByVal e As DevComponents.AdvTree.CellEditEventArgs) Handles ctrListadoCostos.CellEditEnding, ctrListadoPrecios.CellEditEnding

        ' Every edit, in any column, is upper-cased and trimmed before it is checked or stored.
        e.NewText = e.NewText.ToUpper.Trim
        If (e.Cell.ColumnHeader Is ctrColumnaCostoNuevo OrElse e.Cell.ColumnHeader Is ctrColumnaPrecioNuevo) Then
            ' New values must be numeric and lie between 0 and 99999999.9999. For example, "-5" or
            ' "abc" cancels the edit and leaves the old text, while "12.5" is accepted.
            If (Not IsNumeric(e.NewText) OrElse CDbl(e.NewText) < 0 OrElse CDbl(e.NewText) > 99999999.9999) Then
                ' Cancel for this cell
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' The form is marked as modified only when the text really changes, so re-entering the
        ' same value does not trigger the unsaved-changes prompt.
        If (e.Cell.Text <> e.NewText) Then
            Modificado = True
        End If


        ' Writes the normalised text to the cell. The save operation later compares this column
        ' (3) with the original column (2).
        e.Cell.Text = e.NewText
    End Sub

    ''' <summary>
    ''' Highlights the step whose Tag equals ProgresoActual, clears all other steps, and selects the
    ''' tab at index step minus one. The step items' Tags must therefore hold the numbers 1 to 4, in
    ''' line with the tab order.
    ''' </summary>
    Private Sub ChangeProgreso()
        Dim item As DevComponents.DotNetBar.StepItem

        For Each item In ctrProgreso.Items
            If (CInt(item.Tag) = Me.ProgresoActual) Then
                item.Value = 1
                item.TextColor = foreColorProgressFinished
                Me.ctrTabControl.SelectedTab = Me.ctrTabControl.Tabs(Me.ProgresoActual - 1)
            Else
                item.Value = 0
                item.TextColor = foreColorProgressNotFinished
            End If
        Next

        ' The back button appears only from step 2 onward. Both buttons stay enabled while the
        ' step is within the number of step items.
        Me.ctrAtrás.Visible = ProgresoActual > 1
        Me.ctrAtrás.Enabled = ProgresoActual <= ctrProgreso.Items.Count
        Me.ctrSiguiente.Enabled = ProgresoActual <= ctrProgreso.Items.Count

        ' On the last step the next button shows the finish text taken from resources; on every
        ' earlier step it shows "Continuar".
        If (_ProgresoActual = ctrProgreso.Items.Count) Then
            Me.ctrSiguiente.Text = My.Resources.TextoFinalizar
        Else
            Me.ctrSiguiente.Text = "Continuar"
        End If

    End Sub

    ''' <summary>
    ''' Sets the help text for each tab. On the cost and price tabs it focuses the list when that
    ''' list is editable, which is why the button handler skips refocusing on steps 2 and 3.
    ''' </summary>
    Private Sub TabControl_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged
        Select Case True
            Case (Me.ctrTabControl.SelectedTab Is Me.ctrTabItemProgreso1)
                Me.ctrAyuda.Visible = False
            Case (Me.ctrTabControl.SelectedTab Is Me.ctrTabItemProgreso2)
                Me.ctrAyuda.Text = "Instrucciones"
                Me.ctrAyuda.Visible = True
                If (Me.ctrListadoCostos.Enabled) Then
                    Me.ctrListadoCostos.Focus()
                End If
            Case (Me.ctrTabControl.SelectedTab Is Me.ctrTabItemProgreso3)
                Me.ctrAyuda.Text = My.Resources.InstruccionesPrecios
                Me.ctrAyuda.Visible = True
                If (Me.ctrListadoPrecios.Enabled) Then
                    Me.ctrListadoPrecios.Focus()
                End If
            Case (Me.ctrTabControl.SelectedTab Is Me.ctrTabItemProgreso4)
                Me.ctrAyuda.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Evento que ocurre cuando se presiona el botón de canncelar en la barra de botones (abajo).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ctrCancelarBottom_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Evento que ocurre cuando se presiona el botón de guardar en la barra de botones (abajo).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ctrSaveBottom_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Evento que ocurre cuando se presiona otro botón.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ctrButtons_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrSiguiente.Click, ctrAtrás.Click
        ' Ignores the click unless the button reports that it has focus; HasFocus is reached
        ' through late binding on sender.
        If (Not sender.HasFocus) Then Exit Sub

        Select Case True
            Case (sender Is Me.ctrAtrás)
                ' Going back from step 1 is impossible through this path, because the back button
                ' is hidden there and the setter rejects step 0.
                Me.ProgresoActual -= 1
                ' Steps 2 and 3 are left alone because the tab change has already focused the
                ' list.
                If (Me._ProgresoActual <> 2 AndAlso Me._ProgresoActual <> 3) Then
                    If (Me.ctrAtrás.Enabled AndAlso Me.ctrAtrás.Visible) Then
                        Me.ctrAtrás.Focus()
                    Else
                        Me.ctrSiguiente.Focus()
                    End If
                End If

            Case (sender Is Me.ctrSiguiente)
                ' Step four is the last step, so here the next button saves instead of advancing;
                ' the save runs on the worker and ends in RunWorkerCompleted.
                If (Me.ProgresoActual = 4) Then

                    Me.BloquearControles()
                    Me.ChangeProgresoControl(True)

                    Me.ChangeNotificación(Constantes.MensajeActualizandoInformación)
                    Me.ctrImportarMensaje.Text = Constantes.MensajeActualizandoInformación

                    'Refrescamos la ventana para que se muestre el formulario.
                    Me.Refresh()

                    'Creamos un objeto de tipo de operación que enviaremos al background worker.
                    Dim operacion As New JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}

                    'Si nuestro procesador no está ocupado, ejecutamos la tarea encomendada al background worker.
                    If Not Me.ctrBackgroundWorker.IsBusy Then
                        Me.ctrBackgroundWorker.RunWorkerAsync(operacion)
                    End If
                Else
                    ' Moving forward triggers ChangeProgreso through the setter, which switches
                    ' the tab and relabels the next button.
                    Me.ProgresoActual += 1
                    If (Me._ProgresoActual <> 2 AndAlso Me._ProgresoActual <> 3) Then
                        If (Me.ctrSiguiente.Enabled AndAlso Me.ctrSiguiente.Visible) Then
                            Me.ctrSiguiente.Focus()
                        Else
                            Me.ctrCancelar.Focus()
                        End If
                    End If

                End If

            Case (sender Is Me.ctrCancelar)
                ' Setting DialogResult closes a modal form; FormClosing still asks for
                ' confirmation if there are unsaved edits.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select

    End Sub

#Region "Código del BackgroundWorker"
    ''' <summary>
    ''' Runs on the worker thread and handles both operations. All outcomes, including failures, go
    ''' back through e.Result as the same Argumentos object.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim argumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case argumentos.Operación
                Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Limpiamos los listados.
                    objFacturablesEmpaque = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Colección
                    objNoFacturablesEmpaque = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Colección

                    If (ClasificaciónRecepciones = Constantes.Todos) Then
                        objFacturablesEmpaque.FillRecords(New Parámetros With {.OrderBy = My.Resources.OrdenArtículos}, Inventarios.Artículos.TipoCatálogoEnum.Artículos, False)
                    Else
                        ' The classification is escaped for MySQL and placed between the start and
                        ' end of a filter taken from resources; a Nothing classification is
                        ' treated as an empty string.
                        objFacturablesEmpaque.FillRecords(New Parámetros With {.Where = My.Resources.FiltroClasificaciónInicio & MySqlHelper.EscapeString(If(ClasificaciónRecepciones, String.Empty)) & My.Resources.FiltroClasificaciónFin, .OrderBy = My.Resources.OrdenArtículos}, Inventarios.Artículos.TipoCatálogoEnum.Artículos, False)
                    End If

                    If (ClasificaciónEnvíos = Constantes.Todos) Then
                        objNoFacturablesEmpaque.FillRecords(New Parámetros With {.OrderBy = My.Resources.OrdenArtículos}, Inventarios.Artículos.TipoCatálogoEnum.Artículos, False)
                    Else
                        objNoFacturablesEmpaque.FillRecords(New Parámetros With {.Where = My.Resources.FiltroClasificaciónInicio & MySqlHelper.EscapeString(If(ClasificaciónEnvíos, String.Empty)) & My.Resources.FiltroClasificaciónFin, .OrderBy = My.Resources.OrdenArtículos}, Inventarios.Artículos.TipoCatálogoEnum.Artículos, False)
                    End If

                    'Establecemos el resultado en True.
                    argumentos.Resultado = True
                Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' Only rows whose new text (column 3) differs from the original (column 2) are
                    ' written. Rows are compared as text, so "10" and "10.00" count as different.
                    For Each item As DevComponents.AdvTree.Node In ctrListadoCostos.Nodes
                        If (item.Cells(2).Text <> item.Cells(3).Text) Then
                            Dim obj As Database.Módulos.Inventarios.Artículos.Registro = item.Tag
                            ' The typed cost is converted to Decimal and saved through the record
                            ' kept in the node's Tag.
                            obj.Costo = CDec(item.Cells(3).Text)
                            obj.UpdateRecord()

                        End If
                    Next


                    For Each item As DevComponents.AdvTree.Node In ctrListadoPrecios.Nodes
                        If (item.Cells(2).Text <> item.Cells(3).Text) Then
                            Dim obj As Database.Módulos.Inventarios.Artículos.Registro = item.Tag
                            Dim presio As Decimal = CDec(item.Cells(3).Text)

                            ' When prices are shown with tax, the tax is removed before saving.
                            ' For example, with a factor of 16, a typed 116 is stored as 116 /
                            ' 1.16 = 100. With a factor of zero, the value is saved as typed.
                            If (cbIva) Then
                                If objImpuestos(obj.ImpuestoDeVenta - 1).Factor > 0 Then
                                    presio = presio / (1 + (objImpuestos(obj.ImpuestoDeVenta - 1).Factor / 100))
                                End If
                            End If


                            ' Each changed price is saved as a price-list entry with code 1 for
                            ' the article, deleting the existing entry first and then adding the
                            ' new one.
                            Dim addition As New Database.Módulos.Inventarios.ListaDePrecios.Registro With {.Artículo = obj.Código, .Código = 1, .Precio = presio}
                            addition.DeleteRecord()
                            addition.AddRecord()
                        End If
                    Next


            End Select

            ' Reached only when every step above ran without an exception.
            argumentos.OperaciónCorrecta = True
            e.Result = argumentos
        Catch exp As Exception
            ' Any exception is caught here, so the worker never fails on its own; the completion
            ' handler reads the flags set here.
            argumentos.Excepción = exp
            argumentos.HasExcepción = True
            'Modificamos el estado de la transacción.
            argumentos.OperaciónCorrecta = False

            'Regresamos el resultado.
            e.Result = argumentos
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim argumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Result
        ' On success, the modified flag is cleared and the controls are unlocked before the
        ' operation-specific work.
        If (argumentos.OperaciónCorrecta) Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False)
            Me.DesbloquearControles()

            Select Case argumentos.Operación
                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    For Each registro In objFacturablesEmpaque
                        ' Each row keeps its record in Tag and has four columns: code (node text),
                        ' name, original value and new value. The last two start equal, so
                        ' untouched rows are skipped when saving.
                        Dim item As New DevComponents.AdvTree.Node With {.Text = registro.Código, .Tag = registro}
                        item.Cells.Add(New DevComponents.AdvTree.Cell With {.Text = registro.Nombre})
                        item.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = registro.Costo, .TextDisplayFormat = My.Resources.ctrMonedaCaracteresFormato})
                        item.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = registro.Costo, .TextDisplayFormat = My.Resources.ctrMonedaCaracteresFormato})

                        Me.ctrListadoCostos.Nodes.Add(item)
                    Next

                    ' Selects the first row only when the list is not empty.
                    If (ctrListadoCostos.Nodes.Count > 0) Then
                        Me.ctrListadoCostos.SelectedNode = Me.ctrListadoCostos.Nodes(0)
                    End If

                    For Each registro In objNoFacturablesEmpaque
                        Dim item As New DevComponents.AdvTree.Node With {.Text = registro.Código, .Tag = registro}
                        item.Cells.Add(New DevComponents.AdvTree.Cell With {.Text = registro.Nombre})
                        Dim precio As Double = 0
                        precio = registro.Precio
                        If (cbIva) Then
                            ' With tax display on, the stored price is shown with tax added. For
                            ' example, 100 with a factor of 16 becomes 116; a factor of zero
                            ' leaves it unchanged.
                            If objImpuestos(registro.ImpuestoDeVenta - 1).Factor > 0 Then
                                precio = precio * (1 + (objImpuestos(registro.ImpuestoDeVenta - 1).Factor / 100))
                            End If
                        End If
                        item.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = precio, .TextDisplayFormat = My.Resources.ctrMonedaCaracteresFormato})
                        item.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = precio, .TextDisplayFormat = My.Resources.ctrMonedaCaracteresFormato})

                        Me.ctrListadoPrecios.Nodes.Add(item)
                    Next

                    If (ctrListadoPrecios.Nodes.Count > 0) Then
                        Me.ctrListadoPrecios.SelectedNode = Me.ctrListadoPrecios.Nodes(0)
                    End If

                    ' Load completion returns here, after resetting the notification and the
                    ' cursor.
                    Me.ChangeNotificación(Constantes.Listo)
                    Me.Cursor = Cursors.Default
                    Exit Sub

                Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' After a successful save, setting DialogResult to Yes closes the form and
                    ' tells the caller the save finished.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                    Exit Sub

            End Select
        Else

            ' On failure the form stays open with its edits, the controls are unlocked, and the
            ' error is reported; database errors use the generic unexpected-error message.
            If argumentos.HasExcepción Then
                Me.ctrImportarMensaje.Text = My.Resources.MensajeErrorCambioDePrecios
                Me.ctrImportarMensaje.Refresh()
                If TypeOf argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    Me.ChangeNotificación(Constantes.Listo)
                    Me.ChangeProgresoControl(False)
                    Me.DesbloquearControles()

                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(DirectCast(argumentos.Excepción, MySqlException),
                                              Me,
                                              ZenriTor.JALRINIX.Módulos.Constantes.MensajeErrorInesperado,
                                              True,
                                              MessageBoxButtons.OK,
                                              MessageBoxDefaultButton.Button1, False, My.Resources.TítuloCambioDePrecios, True, Nothing, 0)

                Else

                    Me.ChangeNotificación(Constantes.Listo)
                    Me.ChangeProgresoControl(False)
                    Me.DesbloquearControles()

                    'Si la transacción contiene una excepción, le informamos al usuario de este error.
                    'Refrescamos el cursor.
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(argumentos.Excepción,
                                              Me,
                                              My.Resources.MensajeErrorGrabarPrecios,
                                              True,
                                              MessageBoxButtons.OK,
                                              MessageBoxDefaultButton.Button1, False, My.Resources.TítuloCambioDePrecios, True, Nothing, 0)
                End If
            End If

        End If

        ' Closes the form without a database action only when the operation code is zero.
        If (argumentos.Operación = 0) Then
            Me.DatabaseAcción = DatabaseAcciónEnum.NoAcción
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
