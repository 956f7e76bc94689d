' Edits a fixed list of movement records: once shown, it loads the records through a background
' worker, lists them in ctrListado and lets the user change name, abbreviation, type, folio and
' report for the selected row. Control moves from Load (permissions and an empty, disabled Nuevo
' state) to Shown (locks controls and starts the load), then to the worker's completion handler,
' which switches FormularioAcción to Listas and, with edit permission and DatabaseAcción Editar,
' on to Editar. Each ctrActualizar click copies the editor fields into the record held in the
' selected row's Tag, redraws that row and advances the selection. ctrGuardar applies the current
' row, runs UpdateRecords on the worker and sets DialogResult.Yes on success. Modificado tracks
' unsaved edits throughout and drives the close prompt.
Imports DevComponents
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Movimientos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports Resources = ZenriTor.JALRINIX.My.Resources.Resources

#Region " Imports: Directivas de Importación "

#End Region

Namespace Formularios.Ventas.Configuración
Public Class Movimientos

#Region " Atributos: Campos Privados "

    ''' <summary>
    ''' Records created and filled by the worker's load operation and written by its save operation;
    ''' Listas mode walks it to build the list rows, so it must be filled before FormularioAcción
    ''' becomes Listas.
    ''' </summary>
    Public WithEvents objColección As Colección

#End Region

#Region " Constantes "

    Private Const intAltoPanel As Integer = 6
    Private Const intColorFondoPanelNuevo As Integer = 0
    Private Const intColorFondoPanelEditar As Integer = 2
    Private Const intColorFondoPanelTerminado As Integer = 0
    Private Const intColorFondoPanelConsulta As Integer = 0

#End Region

#Region " Constructor de la clase "

    ''' <summary>
    ''' InicializaControles runs after InitializeComponent so the designer controls already exist
    ''' when it configures them.
    ''' </summary>
    Public Sub New()

        Me.InitializeComponent()

        Me.InicializaControles()

    End Sub

#End Region

#Region " Métodos del ciclo de vida del formulario "

    Private Sub FormLoad(sender As Object, e As EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        ' Each permission flag below is true when the action parameter list for ClaveAutorizada
        ' does not contain the matching constant, so a listed parameter withholds that permission.
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' Registers the work area and button bar in ControlesABloquear before the Shown handler
        ' first locks the form.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' The type combo gets exactly two items in this order, so index 0 is the sum option and
        ' index 1 the discount option; UpdateRecord and the selection handler depend on that
        ' order.
        Me.ctrTipo.Items.Add(ctrItemSumar)
        Me.ctrTipo.Items.Add(ctrItemDescontar)
        Me.ctrTipo.SelectedIndex = 0

        ' Starting in Nuevo makes InicializaVariables clear and disable the editor until the load
        ' finishes.
        Me.FormularioAcción = FormularioAcciónEnum.Nuevo

        Me.InicializaVariables()

        ' Shows and paints the empty form before the Shown handler starts the load.
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Locks the UI, shows progress and the loading message, then hands the load to the worker;
    ''' BackgroundWorkDone undoes the lock when the worker reports back.
    ''' </summary>
    Private Sub QueryCatalogForm(sender As Object, e As EventArgs) Handles Me.Shown

        Me.BloquearControles(True)

        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        Dim objArgumentos = New Argumentos With {
            .Operación = OperacionesEnum.CargandoInformación
        }

        ' If the worker is already running, no second run starts and the form stays locked until
        ' the current run completes.
        If Not Me.ctrBackgroundWorker.IsBusy() Then Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

    End Sub

    ''' <summary>
    ''' Treats Enter as a step through the editor: from the list it jumps to ctrNombre, from each
    ''' field it tabs forward while a later field is visible, and from the last visible field it
    ''' clicks ctrActualizar. Each Select Case on a True constant takes the first condition that is
    ''' true. booCambiarUnidades is False, so ProcessTabKey always receives True and moves forward.
    ''' For example, on ctrAbreviatura with a row whose code hides both ctrTipo and ctrFolio, Enter
    ''' applies the row at once.
    ''' </summary>
    Private Sub KeyPressForm(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Dim booGestionarControl As Boolean = True
        Const booProcesarEvento As Boolean = True
        Const booCambiarUnidades As Boolean = Not True

        Select Case e.KeyChar
            Case Convert.ToChar(Keys.Enter)
                ' Marks Enter as handled so the focused control does not also process it.
                e.Handled = True
                Select Case booProcesarEvento
                    Case Me.ActiveControl Is Me.ctrListado
                        Me.ctrNombre.Focus()
                    Case Me.ActiveControl Is Me.ctrNombre
                        Call Me.ProcessTabKey(Not booCambiarUnidades)
                    Case Me.ActiveControl Is Me.ctrAbreviatura
                        Select Case booProcesarEvento
                            Case Me.ctrTipo.Visible, Me.ctrFolio.Visible
                                Call Me.ProcessTabKey(Not booCambiarUnidades)
                            Case Else
                                Me.ctrActualizar.PerformClick()
                        End Select
                    Case Me.ActiveControl Is Me.ctrTipo
                        Select Case booProcesarEvento
                            Case Me.ctrFolio.Visible, Me.ctrReporte.Visible
                                Call Me.ProcessTabKey(Not booCambiarUnidades)
                            Case Else
                                Me.ctrActualizar.PerformClick()
                        End Select
                    Case Me.ActiveControl Is Me.ctrFolio
                        Select Case booGestionarControl
                            Case Me.ctrReporte.Visible
                                Call Me.ProcessTabKey(Not booCambiarUnidades)
                            Case Else
                                Me.ctrActualizar.PerformClick()
                        End Select
                    Case Me.ActiveControl Is Me.ctrReporte
                        Me.ctrActualizar.PerformClick()
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Blocks closing while the worker runs. With unsaved edits it asks for confirmation: Yes lets
    ''' the close continue, and any other answer cancels it.
    ''' </summary>
    Private Sub FormularioCerrando(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        If Me.Modificado Then
            If Mensajes.ShowNotSaveMessage(
                Me,
                Resources.Mensaje_ConfirmarCerrarSinGuardar,
                True,
                MessageBoxButtons.YesNo,
                MessageBoxDefaultButton.Button2,
                False,
                Resources.Encabezado_ConfirmarCerrarSinGuardar,
                True,
                Nothing,
                0
            ).Resultado = DialogResult.Yes Then Return
            e.Cancel = True
        End If

    End Sub

#End Region

#Region " Métodos de inicialización de controles "

    ''' <summary>
    ''' Applies the current FormularioAcción to the controls. Nuevo clears and disables everything.
    ''' Editar enables the editor and lets the save button follow CanEdit without touching the
    ''' values. Listas builds one row per record and selects the first. Every branch ends with
    ''' Return, so any other value leaves the form unchanged.
    ''' </summary>
    Private Sub InicializaVariables()

        Select Case Me.FormularioAcción

            Case FormularioAcciónEnum.Nuevo
                Me.ChangeButtonsAccessStatus(False, True, False, False, False, False, False)

                Me.ctrNombre.Enabled = False
                Me.ctrAbreviatura.Enabled = False
                Me.ctrTipo.Enabled = False

                Me.ctrFolio.Enabled = False
                Me.ctrReporte.Enabled = False

                Me.ctrActualizar.Enabled = False
                Me.ctrListado.Enabled = False

                Me.ctrNombre.Text = String.Empty
                Me.ctrAbreviatura.Text = String.Empty
                Me.ctrTipo.SelectedIndex = 0

                Me.ctrFolio.Text = String.Empty
                Me.ctrReporte.Value = 0

                Me.ctrListado.Items.Clear()
                Me.Modificado = False

                Return

            Case FormularioAcciónEnum.Editar
                Me.ChangeButtonsAccessStatus(Me.CanEdit, True, False, False, False, False, False)

                Me.ctrNombre.Enabled = True
                Me.ctrAbreviatura.Enabled = True
                Me.ctrTipo.Enabled = True

                Me.ctrFolio.Enabled = True
                Me.ctrReporte.Enabled = True

                Me.ctrActualizar.Enabled = True
                Me.ctrListado.Enabled = True

                Return

            Case FormularioAcciónEnum.Listas

                Me.ChangeButtonsAccessStatus(False, True, False, False, False, False, False)

                For Each Item As Bases.Templates.Movimientos In Me.objColección
                    Me.CreaItemListView(Item)
                Next

                ' Selects row 0 and loads it into the editor through the selection handler;
                ' Modificado is cleared afterwards because filling the fields can set it.
                Me.ctrListado.Items(0).Selected = True
                Me.ctrListado_SelectedIndexChanged(Me.ctrListado, EventArgs.Empty)

                Me.ctrListado.SelectedItems(0).EnsureVisible()
                Me.ctrListado.SelectedItems(0).Focused = True

                Me.Modificado = False

                Return

        End Select

    End Sub

#End Region

#Region " Métodos de gestión de la información "

    ''' <summary>
    ''' Builds and appends one list row with six columns: code, name, abbreviation, type label,
    ''' folio and report. Codes of 2 or less show the Ninguno label. Higher codes map Tipo 0 or
    ''' SumarAlSaldo to the sum label and DescontarDelSaldo to the discount label. Codes of 0 or
    ''' less show the Ignorar label in the folio and report columns. The record goes into Tag so the
    ''' selection, update and copy methods can read it back.
    ''' </summary>
    Private Function CreaItemListView(objItem As Bases.Templates.Movimientos) As ListViewItem

        Dim objListItem As ListViewItem = Nothing
        Dim objSubListItems As String() = Nothing

        Dim strTipo As String = String.Empty
        Dim strFolio As String = String.Empty
        Dim strReporte As String = String.Empty

        Select Case objItem.Código

            Case Is <= 6
                If objItem.Código <= 2 Then
                    strTipo = ctrItemNinguno
                Else
                    Select Case objItem.Tipo
                        Case 0, TipoMovimientosEnum.SumarAlSaldo
                            strTipo = ctrItemSumar
                        Case TipoMovimientosEnum.DescontarDelSaldo
                            strTipo = ctrItemDescontar
                    End Select
                End If
            Case Else
                Select Case objItem.Tipo
                    Case 0, TipoMovimientosEnum.SumarAlSaldo
                        strTipo = ctrItemSumar
                    Case TipoMovimientosEnum.DescontarDelSaldo
                        strTipo = ctrItemDescontar
                End Select
        End Select

        If objItem.Código <= 0 Then
            strFolio = ctrItemIgnorar
        Else
            strFolio = objItem.Folio
        End If

        If objItem.Código <= 0 Then
            strReporte = ctrItemIgnorar
        Else
            ' Formats the report with FormatoFolios, the same format the selection handler parses
            ' back into ctrReporte.
            strReporte = objItem.Reporte.ToString(Resources.FormatoFolios)
        End If

        objSubListItems = {CStr(objItem.Código), objItem.Nombre, objItem.Abreviatura, strTipo, strFolio, strReporte}

        objListItem = New ListViewItem(objSubListItems)
        objListItem.Tag = objItem

        Me.ctrListado.Items.Add(objListItem)

        Return objListItem

    End Function

    ''' <summary>
    ''' Rewrites the selected row in place from an edited record, using the same column rules as
    ''' CreaItemListView, and needs a selected row. Unlike that method, a code of 2 or less also
    ''' forces the record's Tipo to Ninguno, replacing the SelectedIndex + 1 value that UpdateRecord
    ''' just stored.
    ''' </summary>
    Private Sub CopiaObjetoAItemListView(objItem As Bases.Templates.Movimientos)

        Dim objListItem As ListViewItem = Me.ctrListado.SelectedItems(0)

        Dim strTipo As String = String.Empty

        Dim strFolio As String = String.Empty
        Dim strReporte As String = String.Empty

        Select Case objItem.Código

            Case Is <= 6
                If objItem.Código <= 2 Then
                    objItem.Tipo = TipoMovimientosEnum.Ninguno
                    strTipo = ctrItemNinguno
                Else
                    Select Case objItem.Tipo
                        Case 0, TipoMovimientosEnum.SumarAlSaldo
                            strTipo = ctrItemSumar
                        Case TipoMovimientosEnum.DescontarDelSaldo
                            strTipo = ctrItemDescontar
                    End Select
                End If
            Case Else
                Select Case objItem.Tipo
                    Case 0, TipoMovimientosEnum.SumarAlSaldo
                        strTipo = ctrItemSumar
                    Case TipoMovimientosEnum.DescontarDelSaldo
                        strTipo = ctrItemDescontar
                End Select
        End Select

        If objItem.Código <= 0 Then
            strFolio = ctrItemIgnorar
        Else
            strFolio = objItem.Folio
        End If

        If objItem.Código <= 0 Then
            strReporte = ctrItemIgnorar
        Else
            strReporte = objItem.Reporte.ToString(Resources.FormatoFolios)
        End If

        objListItem.Tag = objItem

        objListItem.Text = CStr(objItem.Código)
        objListItem.SubItems(1).Text = objItem.Nombre
        objListItem.SubItems(2).Text = objItem.Abreviatura
        objListItem.SubItems(3).Text = strTipo
        objListItem.SubItems(4).Text = strFolio
        objListItem.SubItems(5).Text = strReporte

    End Sub

#End Region

#Region " Métodos de la lista del listview "

    ''' <summary>
    ''' Cancels every column resize and keeps the current width, so the column layout stays fixed.
    ''' </summary>
    Private Sub OnColumnWidthChangingListview(sender As Object, e As ColumnWidthChangingEventArgs) Handles ctrListado.ColumnWidthChanging

        e.Cancel = True
        e.NewWidth = Me.ctrListado.Columns(e.ColumnIndex).Width

    End Sub

    ''' <summary>
    ''' Loads the selected record into the editor, or clears and disables it when nothing is
    ''' selected. Field visibility follows the code: ctrTipo shows only above 6, and ctrFolio and
    ''' ctrReporte only above 0. For example, code 4 shows folio and report but hides the type
    ''' combo.
    ''' </summary>
    Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged

        ' Setting the field texts raises TextChanged, which can set Modificado, so its prior value
        ' is kept here and restored at the end.
        Dim booEstadoModificación = Me.Modificado

        If Me.ctrListado.SelectedItems.Count = 0 Then

            Me.ctrCódigo.Text = ctrTítuloSinSeleccionar
            Me.ctrNombre.Text = String.Empty
            Me.ctrAbreviatura.Text = String.Empty
            Me.ctrTipo.SelectedIndex = 0

            Me.ctrFolio.Text = String.Empty
            Me.ctrReporte.Value = 0

            Me.ctrNombre.Enabled = False
            Me.ctrAbreviatura.Enabled = False
            Me.ctrTipo.Enabled = False

            Me.ctrFolio.Enabled = False
            Me.ctrReporte.Enabled = False

            Me.ctrActualizar.Enabled = False

        Else

            Dim objMovimiento As Bases.Templates.Movimientos = DirectCast(Me.ctrListado.SelectedItems(0).Tag, Bases.Templates.Movimientos)

            Me.ctrCódigo.Text = CStr(objMovimiento.Código) + ctrTítuloSeleccionado
            Me.ctrNombre.Text = objMovimiento.Nombre
            Me.ctrAbreviatura.Text = objMovimiento.Abreviatura

            ' Tipo 0 selects the sum option, as the list rows treat it. Any value other than the
            ' three checked leaves the combo as it was.
            If objMovimiento.Tipo = TipoMovimientosEnum.SumarAlSaldo OrElse objMovimiento.Tipo = 0 Then
                Me.ctrTipo.SelectedIndex = 0
            ElseIf objMovimiento.Tipo = TipoMovimientosEnum.DescontarDelSaldo Then
                Me.ctrTipo.SelectedIndex = 1
            End If

            Me.ctrFolio.Text = objMovimiento.Folio
            ' Converts Reporte to text with FormatoFolios and back to an integer for the numeric
            ' control.
            Me.ctrReporte.Value = CInt(objMovimiento.Reporte.ToString(Resources.FormatoFolios))

            Me.ctrNombre.Enabled = True
            Me.ctrAbreviatura.Enabled = True
            Me.ctrTipo.Visible = objMovimiento.Código > 6
            Me.ctrTipo.Enabled = Me.ctrTipo.Visible

            Me.ctrFolio.Visible = objMovimiento.Código > 0
            Me.ctrFolio.Enabled = Me.ctrFolio.Visible

            Me.ctrReporte.Visible = objMovimiento.Código > 0
            Me.ctrReporte.Enabled = Me.ctrReporte.Visible

            Me.ctrActualizar.Enabled = True

        End If

        ' Si la acción desencadeno la variable de escuchador de control, la dejamos como si nada
        Me.Modificado = booEstadoModificación

    End Sub

#End Region

#Region " Métodos del control de botones "

    Private Sub ChangeDatabaseAction() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub ChangeFormActionEvent(strAcción As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' The save flag drives both the toolbar save item and ctrGuardar, and the close flag both the
    ''' toolbar close item and ctrCancelar. Each remaining toolbar item is enabled only if it is
    ''' visible and its flag is true.
    ''' </summary>
    Private Sub ChangeButtonsAccessStatus(Optional booCanSave As Boolean = True, Optional booCanClose As Boolean = True, Optional booCanNew As Boolean = True, Optional booCanEdit As Boolean = True, Optional booCanDelete As Boolean = True, Optional booCanSearch As Boolean = True, Optional booCanPrint As Boolean = True)

        Me.ctrToolItemSave.Enabled = booCanSave
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = booCanClose
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, booCanNew)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, booCanEdit)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, booCanDelete)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, booCanSearch)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, booCanPrint)

    End Sub

#End Region

#Region " Métodos de la barra de estado y progreso "

    ''' <summary>
    ''' Shows a character counter for the focused text box: the current length, ctrTítuloCaracteres,
    ''' then MaxLength. For example, 12 characters in a box of 50 gives 12, the title, then 50.
    ''' RecalcLayout runs only when the panel's visibility actually changes.
    ''' </summary>
    Private Sub OnEnterControl(sender As Object, e As EventArgs) Handles ctrNombre.GotFocus, ctrFolio.GotFocus, ctrAbreviatura.GotFocus

        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + ctrTítuloCaracteres + FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides the counter when a field loses focus and lays out the status bar again only if it was
    ''' visible.
    ''' </summary>
    Private Sub OnLeaveControl(sender As Object, e As EventArgs) Handles ctrNombre.LostFocus, ctrFolio.LostFocus, ctrAbreviatura.LostFocus

        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If

    End Sub

    ''' <summary>
    ''' Records an unsaved edit only when the sender's late-bound InUse is true; otherwise the
    ''' change is ignored, so text filled in by code does not count. Saving is then allowed only
    ''' with edit permission and in Editar mode.
    ''' </summary>
    Private Sub ChangedMonitorizar_DatabaseInput(sender As Object, e As EventArgs) Handles ctrNombre.TextChanged, ctrFolio.TextChanged, ctrAbreviatura.TextChanged

        If Not sender.InUse Then Exit Sub

        Me.Modificado = True

        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + ctrTítuloCaracteres + FormatNumber(sender.MaxLength, 0)

        Me.ChangeNotificación(Resources.MensajeTerminadoCambios)
        Me.CanSave = Me.CanEdit AndAlso Me.FormularioAcción = FormularioAcciónEnum.Editar
        Me.ctrGuardar.Enabled = Me.CanSave

    End Sub

#End Region

#Region " Métodos del ciclo de trabajo del objeto "

    ''' <summary>
    ''' Applies the editor to the selected record, refreshes its row and advances the selection; it
    ''' needs a selected row. Modificado is set if any field differs. Tipo is compared with
    ''' SelectedIndex + 1, the same value that is stored, so the second combo item is saved as 2.
    ''' </summary>
    Private Sub UpdateRecord(sender As Object, e As EventArgs) Handles ctrActualizar.Click

        Dim objMovimiento As Bases.Templates.Movimientos = DirectCast(Me.ctrListado.SelectedItems(0).Tag, Bases.Templates.Movimientos)

        With objMovimiento
            If .Nombre <> Me.ctrNombre.Text OrElse .Abreviatura <> Me.ctrAbreviatura.Text OrElse
              .Tipo <> Me.ctrTipo.SelectedIndex + 1 OrElse .Folio <> Me.ctrFolio.Text OrElse
              .Reporte <> Me.ctrReporte.Value Then
                Me.Modificado = True
            End If
        End With

        ' Llena los datos del objeto
        With objMovimiento
            .Nombre = Me.ctrNombre.Text
            .Abreviatura = Me.ctrAbreviatura.Text
            .Tipo = Me.ctrTipo.SelectedIndex + 1

            ' A numeric folio is trimmed and left-padded with zeros to MaxLength; with MaxLength
            ' 6, 42 becomes 000042. Non-numeric text is stored as typed.
            If IsNumeric(Me.ctrFolio.Text) Then Me.ctrFolio.Text = Microsoft.VisualBasic.Right((New String("0"c, Me.ctrFolio.MaxLength)) + Me.ctrFolio.Text.Trim, Me.ctrFolio.MaxLength)
            .Folio = Me.ctrFolio.Text
            .Reporte = Me.ctrReporte.Value
        End With

        ' Copia el objeto sobre el listItem
        Me.CopiaObjetoAItemListView(objMovimiento)

        ' Moves to the next row unless the current row is the last one or the name is empty; in
        ' those cases it goes back to row 0. For example, with 5 rows, row 3 moves to row 4, while
        ' row 4 goes back to row 0.
        If Me.ctrListado.SelectedIndices(0) + 1 >= Me.ctrListado.Items.Count OrElse objMovimiento.Nombre = String.Empty Then
            Me.ctrListado.Items(0).Selected = True
        Else
            Me.ctrListado.Items(Me.ctrListado.SelectedIndices(0) + 1).Selected = True
        End If

        ' Scrolls the new selection into view and focuses it so that Enter continues the
        ' row-by-row flow.
        Me.ctrListado.SelectedItems(0).EnsureVisible()
        Me.ctrListado.SelectedItems(0).Focused = True

        Me.ctrListado.Focus()

    End Sub

    ''' <summary>
    ''' Ignores clicks on disabled buttons. Guardar first applies the editor through ctrActualizar,
    ''' then locks the UI and saves on the worker. Cancelar sets DialogResult.Cancel, and the
    ''' closing handler asks about any unsaved changes.
    ''' </summary>
    Private Sub CloseForm(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click

        If Not sender.Enabled Then Exit Sub

        Select Case True

            Case sender Is Me.ctrGuardar
                ' Runs before locking so the current row's edits reach the record before
                ' UpdateRecords.
                Me.ctrActualizar.PerformClick()
                Me.BloquearControles(True)

                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                Dim objArgumentos = New Argumentos With {
                    .Operación = OperacionesEnum.GrabandoInformación
                }

                If Not Me.ctrBackgroundWorker.IsBusy() Then Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

            Case sender Is Me.ctrCancelar
                Me.DialogResult = DialogResult.Cancel

        End Select

    End Sub

#End Region

#Region " Métodos de trabajo en segundo plano "

    ''' <summary>
    ''' Runs on the worker thread. The load creates a new collection and fills it, and the save
    ''' writes the existing one. Either way e.Result receives the same Argumentos with
    ''' OperaciónCorrecta set, and with the exception stored on failure, so the completion handler
    ''' can always cast it.
    ''' </summary>
    Private Sub BackgroundWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim objArgumentos As Argumentos = DirectCast(e.Argument, Argumentos)

        Try

            Select Case objArgumentos.Operación

                Case OperacionesEnum.CargandoInformación

                    Me.objColección = New Colección

                    ' Se llenan los datos del objeto
                    Me.objColección.FillRecords(Nothing)

                Case OperacionesEnum.GrabandoInformación

                    ' Recorremos el registro para actualizarlo en la base de datos
                    Me.objColección.UpdateRecords()

            End Select

            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos

        Catch ex As Exception

            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos

        End Try

    End Sub

    ''' <summary>
    ''' Runs back on the UI thread. On success it clears Modificado so that a later close does not
    ''' prompt, then unlocks the form. A load switches to Listas and, with edit permission and
    ''' DatabaseAcción Editar, on to Editar; a save sets DialogResult.Yes. When a failure carries an
    ''' exception, the UI is restored and the error is shown, with MySQL exceptions passed to the
    ''' overload that takes them.
    ''' </summary>
    Private Sub BackgroundWorkDone(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim objArgumentos = DirectCast(e.Result, Argumentos)

        If objArgumentos.OperaciónCorrecta Then

            Me.Modificado = False

            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)

            Select Case objArgumentos.Operación
                Case OperacionesEnum.CargandoInformación

                    Me.FormularioAcción = FormularioAcciónEnum.Listas
                    Me.InicializaVariables()

                    ' Without edit permission, or outside database edit mode, the form stays in
                    ' Listas with the save button disabled.
                    If Me.CanEdit AndAlso Me.DatabaseAcción = DatabaseAcciónEnum.Editar Then
                        Me.FormularioAcción = FormularioAcciónEnum.Editar
                        Me.InicializaVariables()
                        Me.Modificado = False
                        Me.ctrListado.Focus()
                    End If

                    Me.ChangeNotificación(Resources.MensajeTerminadoCambios)
                    Me.Cursor = Cursors.Default

                    Return

                Case OperacionesEnum.GrabandoInformación
                    Me.DialogResult = DialogResult.Yes

                    Return
            End Select

        Else

            If objArgumentos.HasExcepción Then

                ' MySQL errors are reported with their details; other exceptions restore the
                ' controls and are reported with their message.
                If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    Me.ChangeNotificación(Resources.MensajeTerminadoCambios)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(
                            DirectCast(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException),
                            Me,
                            Constantes.MensajeErrorInesperado,
                            True,
                            MessageBoxButtons.OK,
                            MessageBoxDefaultButton.Button1,
                            False,
                            Resources.Encabezado_ConfirmarCerrarSinGuardar,
                            True,
                            Nothing,
                            0
                        )

                Else

                    Me.ChangeNotificación(Resources.MensajeTerminadoCambios)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True)

                End If

            End If

        End If

        ' Reached by every path that did not return; the form resets DatabaseAcción to Nada and
        ' closes only when the operation value is 0.
        Select Case objArgumentos.Operación
            Case 0

                Me.DatabaseAcción = DatabaseAcciónEnum.Nada
                Me.Close()

        End Select

    End Sub

#End Region

End Class
End Namespace
