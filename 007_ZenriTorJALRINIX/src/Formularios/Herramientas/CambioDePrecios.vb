' Runs a three-step wizard that picks a set of articles by filter, computes new values for either
' the cost or one price list, lets the user edit and round them in a grid, and writes them to
' MySQL in one transaction. The ProgresoActual property drives ActualizarProgreso, which keeps the
' step items, the selected tab and the navigation buttons in step with each other. Database work
' runs on ctrBackgroundWorker. Shown starts loading the price lists, Siguiente on step 2 fetches
' and prices the articles, and Siguiente on step 3 saves them. Each job passes an Argumentos
' object from DoWork to RunWorkerCompleted, carrying the operation, its result and any exception,
' and RunWorkerCompleted fills the combos, binds the grid and advances the step, or ends the
' dialog.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Herramientas
Partial Class CambioDePrecios

    ''' <summary>
    ''' Default colours for the step bar. The constructor replaces each one only when the corporate
    ''' style defines a value for it, so any style entry that is missing falls back to these.
    ''' </summary>
    Private colorProgreso As Color = Color.FromArgb(0, 192, 0)
    Private colorTextoSeleccionado As Color = Color.White
    Private colorTexto As Color = Color.Black
    ''' <summary>
    ''' One-based index of the current wizard step. It must match the Tag of a StepItem, and the tab
    ''' at index ProgresoActual - 1, because ActualizarProgreso pairs them by these numbers.
    ''' </summary>
    Private _progresoActual As Integer = 1

    ''' <summary>
    ''' Builds the designer controls first, then overrides the three colours from the StepItem form
    ''' style. Each lookup that returns Nothing leaves its default in place. A value that is not a
    ''' Color makes the CType throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InicializaControles()

        Dim valor As Object = Nothing
        valor = ImagenCorporativa.GetEstiloValue(Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStepItem, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloColorProgreso)
        If valor IsNot Nothing Then
            Me.colorProgreso = CType(valor, Color)
        End If

        valor = Nothing
        valor = ImagenCorporativa.GetEstiloValue(Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStepItem, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloColorTextoSeleccionado)
        If valor IsNot Nothing Then
            Me.colorTextoSeleccionado = CType(valor, Color)
        End If

        valor = Nothing
        valor = ImagenCorporativa.GetEstiloValue(Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStepItem, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloColorTexto)
        If valor IsNot Nothing Then
            Me.colorTexto = CType(valor, Color)
        End If
    End Sub

    ''' <summary>
    ''' Setting the property repaints the wizard only on a real change.
    ''' </summary>
    Public Property ProgresoActual As Integer
        Get
            Return _progresoActual
        End Get
        Set(value As Integer)
            ' Values of zero or below and repeats of the current value are ignored. For example,
            ' stepping back from step 1 asks for 0 and nothing changes. There is no upper bound
            ' here; that limit comes from how far Siguiente can advance.
            If _progresoActual <> value AndAlso value > 0 Then
                _progresoActual = value
                ActualizarProgreso()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads the user's rights for ClaveAutorizada. Each Can flag is true only when the action
    ''' parameters do not contain the matching constant. It then registers the two panels that
    ''' BloquearControles disables during background jobs, and applies the configured colours to
    ''' every step item before the first paint.
    ''' </summary>
    Private Sub CambioDePrecios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        For Each paso As DevComponents.DotNetBar.StepItem In ctrProgreso.Items
            paso.ProgressColors(0) = colorProgreso
            paso.TextColor = colorTexto
        Next

        ' The form is shown and painted here, so it is already visible when Shown starts the first
        ' background job.
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Because _progresoActual already starts at 1, setting ProgresoActual to 1 does not fire the
    ''' setter's refresh. The explicit ActualizarProgreso call is what paints step 1 and selects the
    ''' first tab.
    ''' </summary>
    Private Sub CambioDePrecios_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ProgresoActual = 1
        ActualizarProgreso()

        ' Locks the work area and shows the progress notice before the worker starts, so nothing
        ' can be changed while the lists load.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
        Me.Refresh()

        ' RunWorkerAsync throws if the worker is already running, so the job starts only when the
        ' worker is idle.
        Dim argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(argumentos)
        End If
    End Sub

    ''' <summary>
    ''' Makes Enter behave like Tab through the filter and operation fields. From the last operand
    ''' field, ctrOperador2, it jumps straight to Siguiente. Marking the key as handled stops it
    ''' from being processed any further.
    ''' </summary>
    Private Sub CambioDePrecios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrCampoFiltro
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrOperadorFiltro
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrFiltro
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDatoCambiar
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrOperador1
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrOperador
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrOperador2
                    ctrSiguiente.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Closing is refused while a background job runs, because DoWork still reads controls and
    ''' invokes onto this form. With unsaved changes, closing goes ahead only if the user answers
    ''' Yes to the warning; Button2 is the default answer.
    ''' </summary>
    Private Sub CambioDePrecios_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        If Modificado AndAlso Módulos.Mensajes.ShowNotSaveMessage(Me, Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeCambiosSinGuardar, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, Global.ZenriTor.JALRINIX.My.Resources.Constantes.TítuloMensajes, True, Nothing, 0).Resultado <> DialogResult.Yes Then
            e.Cancel = True
        End If
    End Sub

    Private Sub CambioDePrecios_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub

    Private Sub CambioDePrecios_ToolBarItemActionChange(acción As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Siguiente follows the Save state and Cancelar follows the Close state. A tool item that is
    ''' hidden is always disabled, whatever argument is passed for it.
    ''' </summary>
    Private Sub HabilitarBotones(Optional grabar As Boolean = True, Optional cerrar As Boolean = True, Optional nuevo As Boolean = True, Optional editar As Boolean = True, Optional eliminar As Boolean = True, Optional buscar As Boolean = True, Optional imprimir As Boolean = True)
        ctrToolItemSave.Enabled = grabar
        ctrSiguiente.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, imprimir)
    End Sub

    ''' <summary>
    ''' Highlights the step whose Tag equals ProgresoActual, clears the others, and selects the
    ''' matching tab. CInt requires every step item's Tag to hold a number.
    ''' </summary>
    Private Sub ActualizarProgreso()
        For Each paso As DevComponents.DotNetBar.StepItem In ctrProgreso.Items
            If CInt(paso.Tag) = ProgresoActual Then
                paso.Value = 1
                paso.TextColor = colorTextoSeleccionado
                ctrTabControl.SelectedTab = ctrTabControl.Tabs(ProgresoActual - 1)
            Else
                paso.Value = 0
                paso.TextColor = colorTexto
            End If
        Next

        ' Atrás is hidden on step 1. Both navigation buttons stay enabled while the step is within
        ' the number of step items.
        ctrAtrás.Visible = ProgresoActual > 1
        ctrAtrás.Enabled = ProgresoActual <= ctrProgreso.Items.Count
        ctrSiguiente.Enabled = ProgresoActual <= ctrProgreso.Items.Count

        ' On the last step, the Precio and Neto shortcuts appear only for a price list
        ' (ctrDatoCambiar index above 0) with exactly one grid cell selected, and the rounding
        ' menu appears for any price list. These states are computed only when the step changes,
        ' not when the grid selection changes. Siguiente is relabelled Finalizar here and
        ' Siguiente on every other step.
        If _progresoActual = ctrProgreso.Items.Count Then
            ctrToolPrecio.Visible = ctrDatoCambiar.SelectedIndex > 0 AndAlso ctrListado.SelectedCells.Count = 1
            ctrToolNeto.Visible = ctrDatoCambiar.SelectedIndex > 0 AndAlso ctrListado.SelectedCells.Count = 1
            ctrToolDecimales.Visible = ctrDatoCambiar.SelectedIndex > 0
            ctrSiguiente.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Finalizar
        Else
            ctrToolPrecio.Visible = False
            ctrToolNeto.Visible = False
            ctrToolDecimales.Visible = False
            ctrSiguiente.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Siguiente
        End If
    End Sub

    Private Sub ctrTabControl_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged
        Select Case True
            Case ctrTabControl.SelectedTab Is ctrTabItemProgreso1
            Case ctrTabControl.SelectedTab Is ctrTabItemProgreso2
            Case ctrTabControl.SelectedTab Is ctrTabItemProgreso3
        End Select
    End Sub

    Private Sub ctrListado_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles ctrListado.CellBeginEdit
    End Sub

    ''' <summary>
    ''' Checks a cell only while the user is editing it. A non-numeric or negative entry, such as
    ''' "abc" or "-3", cancels validation and keeps the cell in edit mode. "0" is accepted.
    ''' </summary>
    Private Sub ctrListado_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles ctrListado.CellValidating
        If ctrListado.IsCurrentCellInEditMode Then
            If Not IsNumeric(e.FormattedValue) OrElse CDec(e.FormattedValue) < 0 Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the net and pre-tax new prices consistent after a manual edit, using the row's IVA
    ''' percentage. Editing the price to 100 with IVA 16 sets the net to 100 × 1.16 = 116. Editing
    ''' the net to 116 sets the price back to 116 / 1.16 = 100. The arithmetic works on the cells'
    ''' Object values through late binding.
    ''' </summary>
    Private Sub ctrListado_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles ctrListado.CellEndEdit
        If ctrListado.Columns(e.ColumnIndex).HeaderText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio Then
            ctrListado(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto, e.RowIndex).Value = ctrListado(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio, e.RowIndex).Value * (1 + ctrListado(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaIVA, e.RowIndex).Value / 100)
        ElseIf ctrListado.Columns(e.ColumnIndex).HeaderText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto Then
            ctrListado(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio, e.RowIndex).Value = ctrListado(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto, e.RowIndex).Value / (1 + ctrListado(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaIVA, e.RowIndex).Value / 100)
        End If
    End Sub

    Private Sub ctrCancelar_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ctrSiguiente_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Sets up the operator controls for the pricing method chosen in ctrOperador1. Index 0 is a
    ''' fixed value: the operator is locked to the single "equals" item and the operand stays
    ''' editable. Index 1 is cost plus margin, which needs a price list as the target. Index 2 and
    ''' above apply arithmetic to a base value: the cost entry or one of the lists.
    ''' </summary>
    Private Sub ctrOperador1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrOperador1.SelectedIndexChanged
        Select Case True
            Case sender Is ctrOperador1
                If ctrOperador1.SelectedIndex = 0 Then
                    ctrOperador.Items.Clear()
                    ctrOperador.Items.AddRange(New String() {Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorIgual})
                    ctrOperador.Enabled = False
                    ctrOperador2.Enabled = True
                ElseIf ctrOperador1.SelectedIndex = 1 Then
                    ' Cost plus margin makes no sense when the target is the cost itself (index
                    ' 0). The error is shown and the selection is reset to 2. That assignment
                    ' re-enters this handler, which builds the arithmetic operators, and Exit Sub
                    ' then stops the outer call from running its own final line.
                    If ctrDatoCambiar.SelectedIndex = 0 Then
                        Módulos.Mensajes.ShowErrorMessage(New Exception(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeCostoMasMargenSinLista), Me, Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeOperaciónNoPermitida, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Global.ZenriTor.JALRINIX.My.Resources.Constantes.TítuloMensajes, True, Nothing, 0)
                        ctrOperador1.SelectedIndex = 2
                        Exit Sub
                    End If
                    ctrOperador.Items.Clear()
                    ctrOperador.Items.AddRange(New String() {Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorIgual})
                    ctrOperador.Enabled = False
                    ' With cost plus margin, the prices come from the margin tables, so the
                    ' operand is pinned to 1 and locked.
                    ctrOperador2.Value = 1
                    ctrOperador2.Enabled = False
                Else
                    ctrOperador.Items.Clear()
                    ctrOperador.Items.AddRange(New String() {Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorMultiplicar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorDividir, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorSumar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorRestar})
                    ctrOperador.Enabled = True
                    ctrOperador2.Enabled = True
                End If
                ' Always selects the first operator, so DoWork can read ctrOperador.SelectedItem
                ' without it being Nothing.
                ctrOperador.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' A single handler serves every wizard and grid-tool button, and dispatches on the sender. The
    ''' Enabled test is late-bound and drops clicks on disabled buttons.
    ''' </summary>
    Private Sub Botones_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrSiguiente.Click, ctrAtrás.Click, ctrToolNeto.Click, ctrToolPrecio.Click, ctrToolDecimales.Click, ctrToolDecimales00Neto.Click, ctrToolDecimales50Neto.Click, ctrToolDecimales00.Click, ctrToolDecimales50.Click
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is ctrAtrás
                ' Going back from step 1 asks for 0, which the setter ignores. Focus moves to
                ' Atrás if it is still usable, otherwise to Siguiente.
                ProgresoActual -= 1
                If ctrAtrás.Enabled AndAlso ctrAtrás.Visible Then
                    ctrAtrás.Focus()
                Else
                    ctrSiguiente.Focus()
                End If

            Case sender Is ctrSiguiente
                ' On step 2, the articles are fetched in the background. The step advances only in
                ' RunWorkerCompleted after a successful fetch, so a failed query leaves the user
                ' on step 2 with the filter intact.
                If ProgresoActual = 2 Then
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Módulos.Constantes.MensajeBuscandoInformación)
                    Me.Refresh()

                    Dim argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetArtículo}
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(argumentos)
                    End If
                ElseIf ProgresoActual = 3 Then
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Módulos.Constantes.MensajeActualizandoInformación)
                    Me.Refresh()

                    Dim argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(argumentos)
                    End If
                Else
                    ' Step 1 needs no database work, so it advances directly. On arriving at step
                    ' 2, focus goes to the first filter field.
                    ProgresoActual += 1
                    If _progresoActual = 2 Then
                        ctrCampoFiltro.Focus()
                    ElseIf ctrSiguiente.Enabled AndAlso ctrSiguiente.Visible Then
                        ctrSiguiente.Focus()
                    Else
                        ctrCancelar.Focus()
                    End If
                End If

            Case sender Is ctrCancelar
                ' Setting DialogResult is how the wizard ends, so the FormClosing checks for a
                ' running job and for unsaved changes still apply.
                Me.DialogResult = DialogResult.Cancel

            Case sender Is ctrToolPrecio
                ' Moves to the new-price cell in the row of the first selected cell and opens it
                ' for editing. BeginEdit(True) selects the existing text. The button is shown only
                ' when exactly one cell was selected.
                ctrListado.CurrentCell = ctrListado(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio, ctrListado.SelectedCells(0).RowIndex)
                ctrListado.BeginEdit(True)

            Case sender Is ctrToolNeto
                ctrListado.CurrentCell = ctrListado(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto, ctrListado.SelectedCells(0).RowIndex)
                ctrListado.BeginEdit(True)

            Case sender Is ctrToolDecimales
                If Not ctrToolDecimales.Expanded Then
                    ctrToolDecimales.Expanded = True
                End If

            ' Rounds each new price up to a whole unit, then rederives the net from IVA. For
            ' example, 12.01 becomes 13, 12.00 stays 12, and with IVA 16 the net becomes 13 × 1.16
            ' = 15.08. The loop runs on the UI thread, so the Refresh before it is what paints the
            ' notice.
            Case sender Is ctrToolDecimales00
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeRedondeandoPrecios)
                Me.Refresh()

                For Each fila As DataRow In TryCast(ctrListado.DataSource, DataTable).Rows
                    Dim precio As Decimal = CDec(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio).ToString())
                    precio = Math.Ceiling(precio)
                    fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = precio
                    fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto) = precio * (1 + fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaIVA) / 100)
                    ' AcceptChanges clears the row's modified state after each rounding pass, as
                    ' it does after every calculation pass.
                    fila.AcceptChanges()
                Next

                DesbloquearControles(True)
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListo)
                ChangeProgresoControl(False, True)
                Me.Refresh()

            Case sender Is ctrToolDecimales50
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeRedondeandoPrecios)
                Me.Refresh()

                For Each fila As DataRow In TryCast(ctrListado.DataSource, DataTable).Rows
                    Dim precio As Decimal = CDec(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio).ToString())
                    ' Rounds up to the next half unit: 12.30 becomes 12.50 and 12.70 becomes 13. A
                    ' fraction of exactly zero fails the test, so 12.00 stays 12, and
                    ' 12.50 stays as it is.
                    Dim entero As Decimal = Int(precio)
                    ' The fraction is worked out in Decimal and compared as Double. Adding 0.5
                    ' also goes through Double before it is converted back to Decimal.
                    If CDbl(precio - entero) > 0 AndAlso CDbl(precio - entero) <= 0.5 Then
                        precio = CDec(CDbl(entero) + 0.5)
                    Else
                        precio = Math.Ceiling(precio)
                    End If
                    ' The net is always rederived from the rounded pre-tax price, so the net
                    ' itself can end in any decimals.
                    fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = precio
                    fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto) = precio * (1 + fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaIVA) / 100)
                    fila.AcceptChanges()
                Next

                DesbloquearControles(True)
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListo)
                ChangeProgresoControl(False, True)
                Me.Refresh()

            ' Rounds the net price up to a whole unit and derives the pre-tax price by dividing
            ' out IVA. A net of 116.40 with IVA 16 becomes 117, and the price becomes 117 / 1.16 =
            ' 100.862…, so here the pre-tax value carries the loose decimals.
            Case sender Is ctrToolDecimales00Neto
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeRedondeandoPrecios)
                Me.Refresh()

                For Each fila As DataRow In TryCast(ctrListado.DataSource, DataTable).Rows
                    Dim precioNeto As Decimal = CDec(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto).ToString())
                    precioNeto = Math.Ceiling(precioNeto)
                    fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto) = precioNeto
                    fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = precioNeto / (1 + fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaIVA) / 100)
                    fila.AcceptChanges()
                Next

                DesbloquearControles(True)
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListo)
                ChangeProgresoControl(False, True)
                Me.Refresh()

            ' Applies the same half-unit rounding as the pre-tax variant, but to the net price. A
            ' net of 115.20 becomes 115.50, and with IVA 16 the price becomes 115.5 / 1.16 =
            ' 99.568…. A net of exactly 115 stays 115.
            Case sender Is ctrToolDecimales50Neto
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeRedondeandoPrecios)
                Me.Refresh()

                For Each fila As DataRow In TryCast(ctrListado.DataSource, DataTable).Rows
                    Dim precioNeto As Decimal = CDec(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto).ToString())
                    Dim entero As Decimal = Int(precioNeto)
                    If CDbl(precioNeto - entero) > 0 AndAlso CDbl(precioNeto - entero) <= 0.5 Then
                        precioNeto = CDec(CDbl(entero) + 0.5)
                    Else
                        precioNeto = Math.Ceiling(precioNeto)
                    End If
                    fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto) = precioNeto
                    fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = precioNeto / (1 + fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaIVA) / 100)
                    fila.AcceptChanges()
                Next

                DesbloquearControles(True)
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListo)
                ChangeProgresoControl(False, True)
                Me.Refresh()
        End Select
    End Sub

    ''' <summary>
    ''' Runs the job named in the Argumentos passed to RunWorkerAsync. Any exception is caught and
    ''' stored in the same object, so RunWorkerCompleted always receives an Argumentos in e.Result
    ''' and the worker's own error channel is not used.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            Select Case argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Loads the price-list names in the configured order. RunWorkerCompleted turns
                    ' them into entries of ctrDatoCambiar and ctrOperador1.
                    Dim listas As New ListaDePrecios.Nombres.Colección()
                    listas.FillRecords(New Parámetros With {.OrderBy = Global.ZenriTor.JALRINIX.My.Resources.Constantes.OrdenListasDePrecios})
                    argumentos.Resultado = listas

                Case Clases.BackgroundWorker.OperacionesEnum.GetArtículo
                    ' Picks a WHERE template from four search fields by three comparison
                    ' operators. A field or operator index outside 0–3 or 0–2 leaves filtro empty.
                    Dim filtro As String = ""
                    Select Case ctrCampoFiltro.SelectedIndex
                        Case 0
                            Select Case ctrOperadorFiltro.SelectedIndex
                                Case 0
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo1Operador1
                                Case 1
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo1Operador2
                                Case 2
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo1Operador3
                            End Select
                        Case 1
                            Select Case ctrOperadorFiltro.SelectedIndex
                                Case 0
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo2Operador1
                                Case 1
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo2Operador2
                                Case 2
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo2Operador3
                            End Select
                        Case 2
                            Select Case ctrOperadorFiltro.SelectedIndex
                                Case 0
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo3Operador1
                                Case 1
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo3Operador2
                                Case 2
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo3Operador3
                            End Select
                        Case 3
                            Select Case ctrOperadorFiltro.SelectedIndex
                                Case 0
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo4Operador1
                                Case 1
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo4Operador2
                                Case 2
                                    filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroCampo4Operador3
                            End Select
                    End Select

                    Dim sentencia As String = ""
                    Dim tabla As New DataTable()

                    ' Blank search text replaces the template with FiltroTodos. Otherwise, the
                    ' marker in the template is replaced by the trimmed text after
                    ' MySqlHelper.EscapeString, which escapes quotes and backslashes before the
                    ' text is placed in SQL.
                    If ctrFiltro.Text.Trim() = "" Then
                        filtro = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroTodos
                    Else
                        filtro = filtro.Replace(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MarcadorFiltro, MySqlHelper.EscapeString(ctrFiltro.Text.Trim()))
                    End If

                    ' Chooses the SELECT according to the target and the base. ctrOperador1 lists
                    ' the fixed-value and cost-plus-margin entries first, then the cost entry at 2
                    ' and the price lists from 3. Subtracting 2 therefore maps entry 3, the first
                    ' list, to 1, the same number ctrDatoCambiar and the save step use for that
                    ' list. For a list target with method index 2 or lower, 0 is passed instead.
                    If ctrDatoCambiar.SelectedIndex = 0 Then
                        sentencia = Artículos.Registro.GetSentenciaSelectForCambioDePrecios(New Parámetros With {.Where = filtro, .OrderBy = Global.ZenriTor.JALRINIX.My.Resources.Constantes.OrdenArtículos}, CShort(ctrOperador1.SelectedIndex - 2), False)
                    ElseIf ctrOperador1.SelectedIndex <= 2 Then
                        sentencia = Artículos.Registro.GetSentenciaSelectForCambioDePrecios(New Parámetros With {.Where = filtro, .OrderBy = Global.ZenriTor.JALRINIX.My.Resources.Constantes.OrdenArtículos}, 0, True)
                    Else
                        sentencia = Artículos.Registro.GetSentenciaSelectForCambioDePrecios(New Parámetros With {.Where = filtro, .OrderBy = Global.ZenriTor.JALRINIX.My.Resources.Constantes.OrdenArtículos}, CShort(ctrOperador1.SelectedIndex - 2), True)
                    End If

                    ' The adapter opens and closes the connection itself during Fill. Both are
                    ' disposed straight after the query, and again in the catch blocks if a later
                    ' step fails.
                    Dim conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
                    Dim adaptador As New MySqlDataAdapter(sentencia, conexión)

                    Try
                        adaptador.Fill(tabla)

                        If adaptador IsNot Nothing Then adaptador.Dispose()
                        If conexión IsNot Nothing Then conexión.Dispose()

                        ' The new-price column is added after the query's own columns. Its
                        ' position therefore depends on the SELECT, and the grid layout later
                        ' relies on fixed column indices 0 to 7.
                        tabla.Columns.Add(New DataColumn(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio, GetType(Double)))

                        ' Fixed value: every row gets the operand as its new price. The progress
                        ' text names each row by column 2.
                        If ctrOperador1.SelectedIndex = 0 Then
                            For Each fila As DataRow In tabla.Rows
                                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeCalculandoPrecio & fila(2) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.PuntosSuspensivos)
                                Me.Refresh()
                                fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = ctrOperador2.Value
                                fila.AcceptChanges()
                            Next
                        ElseIf ctrOperador1.SelectedIndex = 1 Then
                            ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeObteniendoMárgenes)
                            Me.Refresh()

                            Dim códigos As String = ""
                            For Each fila As DataRow In tabla.Rows
                                If códigos = "" Then
                                    códigos = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Comilla & MySqlHelper.EscapeString(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaCódigo).ToString()) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.Comilla
                                Else
                                    códigos = códigos & Global.ZenriTor.JALRINIX.My.Resources.Constantes.SeparadorComillas & MySqlHelper.EscapeString(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaCódigo).ToString()) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.Comilla
                                End If
                            Next

                            ' An empty result set leaves the code list empty. That is reported as
                            ' an error rather than sent to the database as an empty filter.
                            If códigos = "" Then
                                Throw New Exception(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeSinArtículos)
                            End If

                            ' Loads the full article records only to learn each article's
                            ' classification code, which the margin query also filters on.
                            Dim artículos As New Artículos.Colección()
                            Try
                                artículos.FillRecords(New Parámetros With {.Where = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroArtículosPorCódigo & códigos & Global.ZenriTor.JALRINIX.My.Resources.Constantes.ParéntesisCierre}, 1, False)
                            Catch ex As MySqlException
                                Throw ex
                            Catch ex As Exception
                                Throw ex
                            End Try

                            If artículos Is Nothing OrElse artículos.Count = 0 Then
                                Throw New Exception(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeSinArtículos)
                            End If

                            ' Builds a distinct list of classification codes. List.Contains skips
                            ' repeats, so two articles in the same classification add it once.
                            Dim clasificaciones As New List(Of String)
                            Dim listaClasificaciones As String = ""
                            For Each artículo As Artículos.Registro In artículos
                                If Not clasificaciones.Contains(artículo.Clasificación.Código) Then
                                    clasificaciones.Add(artículo.Clasificación.Código)
                                End If
                            Next

                            For Each clasificación As String In clasificaciones
                                If listaClasificaciones = "" Then
                                    listaClasificaciones = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Comilla & MySqlHelper.EscapeString(clasificación) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.Comilla
                                Else
                                    listaClasificaciones = listaClasificaciones & Global.ZenriTor.JALRINIX.My.Resources.Constantes.SeparadorComillas & MySqlHelper.EscapeString(clasificación) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.Comilla
                                End If
                            Next

                            ' Loads the target price list by the number in ctrDatoCambiar, then
                            ' loads that list's margins, restricted to the collected
                            ' classifications and article codes.
                            Dim lista As New ListaDePrecios.Nombres.Registro()
                            Dim márgenes As New ListaDeMárgenes.Colección()
                            Try
                                lista.FillRecord(New Parámetros With {.Where = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroListaDePrecios & CStr(ctrDatoCambiar.SelectedIndex)})
                                Dim parámetros As New Parámetros()
                                parámetros.Where = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroMárgenesLista & CStr(ctrDatoCambiar.SelectedIndex) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroMárgenesClasificaciones & listaClasificaciones & Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroMárgenesArtículos & códigos & Global.ZenriTor.JALRINIX.My.Resources.Constantes.ParéntesisCierreMárgenes
                                márgenes.FillRecords(parámetros)
                            Catch ex As MySqlException
                                Throw ex
                            Catch ex As Exception
                                Throw ex
                            End Try

                            ' A list record left with Código 0 is treated as not found.
                            If lista Is Nothing OrElse lista.Código = 0 Then
                                Throw New Exception(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListaDePreciosNoEncontrada)
                            End If

                            ' Each row's price comes from CalcularPrecioCostoMasMargen, which
                            ' receives the row's code, classification and base price together with
                            ' the loaded list and margins.
                            For Each fila As DataRow In tabla.Rows
                                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeCalculandoPrecio & fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaDescripción) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.PuntosSuspensivos)
                                Me.Refresh()
                                fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = Database.Módulos.Inventarios.Artículos.Registro.CalcularPrecioCostoMasMargen(CStr(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaCódigo)), CStr(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaClasificación)), CDbl(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaPrecioBase)), lista, márgenes)
                                fila.AcceptChanges()
                            Next
                        Else
                            For Each fila As DataRow In tabla.Rows
                                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeCalculandoPrecio & fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaDescripción) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.PuntosSuspensivos)
                                Me.Refresh()
                                Select Case ctrOperador.SelectedItem.ToString()
                                    Case Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorMultiplicar
                                        fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaPrecioBase) * ctrOperador2.Value
                                    Case Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorDividir
                                        fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaPrecioBase) / ctrOperador2.Value
                                    Case Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorSumar
                                        fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaPrecioBase) + ctrOperador2.Value
                                    Case Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorRestar
                                        fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) = fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaPrecioBase) - ctrOperador2.Value
                                End Select
                                fila.AcceptChanges()
                            Next
                        End If

                        ' Only price-list targets get a net column, equal to price × (1 + IVA /
                        ' 100). With cost as the target, the grid has no net column.
                        If ctrDatoCambiar.SelectedIndex > 0 Then
                            tabla.Columns.Add(New DataColumn(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto, GetType(Double)))
                            For Each fila As DataRow In tabla.Rows
                                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeCalculandoPrecioNeto & fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaDescripción) & Global.ZenriTor.JALRINIX.My.Resources.Constantes.PuntosSuspensivos)
                                Me.Refresh()
                                fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecioNeto) = fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio) * (1 + fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaIVA) / 100)
                                fila.AcceptChanges()
                            Next
                        End If

                        ' The classification column is dropped only after the margin step has read
                        ' it, so it never reaches the grid.
                        tabla.Columns.Remove(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaClasificación)
                        argumentos.Resultado = tabla
                    Catch ex As MySqlException
                        If adaptador IsNot Nothing Then adaptador.Dispose()
                        If conexión IsNot Nothing Then conexión.Dispose()
                        Throw ex
                    Catch ex As Exception
                        If adaptador IsNot Nothing Then adaptador.Dispose()
                        If conexión IsNot Nothing Then conexión.Dispose()
                        Throw ex
                    End Try

                ' Saving uses one connection and one transaction for all rows, so a failure on any
                ' row rolls back every earlier update.
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Dim conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
                    Dim transacción As MySqlTransaction = Nothing
                    Dim comando As MySqlCommand = Nothing

                    Try
                        Try
                            conexión.Open()
                            transacción = conexión.BeginTransaction()

                            For Each fila As DataRow In TryCast(ctrListado.DataSource, DataTable).Rows
                                Dim sentencia As String = ""

                                ' DoWork runs off the UI thread, so the status label is updated
                                ' through Invoke.
                                Me.Invoke(New Action(Sub()
                                                         ctrImportarMensaje.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeGrabandoPrecio & ctrDatoCambiar.SelectedItem & Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeGrabandoArtículo & fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaDescripción).ToString() & Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeGrabandoFin
                                                         ctrImportarMensaje.Refresh()
                                                     End Sub))

                                ' Cost (index 0) uses the cost UPDATE, and lists use the price
                                ' UPDATE. Each statement receives the list number, the article
                                ' code and the new price, with the price converted from the cell's
                                ' text to Decimal.
                                If ctrDatoCambiar.SelectedIndex = 0 Then
                                    sentencia = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SentenciaActualizarCosto
                                Else
                                    sentencia = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SentenciaActualizarPrecio
                                End If

                                comando = New MySqlCommand(sentencia, conexión, transacción)
                                comando.Parameters.Clear()
                                comando.Parameters.AddWithValue(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ParámetroLista, CShort(ctrDatoCambiar.SelectedIndex))
                                comando.Parameters.AddWithValue(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ParámetroCódigo, fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaCódigo).ToString())
                                comando.Parameters.AddWithValue(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ParámetroPrecio, CDec(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaNuevoPrecio).ToString()))

                                ' When a list update touches no row, the same command is rerun
                                ' with the INSERT text and the same three parameters, creating
                                ' that article's price for the list. Cost updates never fall back
                                ' to an insert.
                                If comando.ExecuteNonQuery() = 0 AndAlso ctrDatoCambiar.SelectedIndex > 0 Then
                                    sentencia = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SentenciaInsertarPrecio
                                    comando.CommandText = sentencia
                                    comando.ExecuteNonQuery()
                                End If
                            Next

                            ' The commit happens before the package question, so the package
                            ' recalculation below is not part of this transaction.
                            transacción.Commit()

                            ' The Yes/No question runs on the UI thread through Invoke and returns
                            ' its answer as a Boolean. On Yes, RecalcularCostoPaquetes is called,
                            ' with the code and an empty string, for each saved row whose
                            ' TienePaquetes column reads true.
                            If CBool(Me.Invoke(New Func(Of Boolean)(Function() Módulos.Mensajes.Show(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeRecalcularPaquetes, Me, Global.ZenriTor.JALRINIX.My.Resources.Constantes.TítuloRecalcularPaquetes, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button1, False, Global.ZenriTor.JALRINIX.My.Resources.Constantes.TítuloMensajes, True, Nothing, 0).Resultado = DialogResult.Yes))) Then
                                For Each fila As DataRow In TryCast(ctrListado.DataSource, DataTable).Rows
                                    If CBool(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaTienePaquetes).ToString()) Then
                                        Me.Invoke(New Action(Sub()
                                                                 ctrImportarMensaje.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeRecalculandoPaquete & fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaDescripción).ToString() & Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeGrabandoFin
                                                                 ctrImportarMensaje.Refresh()
                                                             End Sub))
                                        Artículos.Registro.RecalcularCostoPaquetes(fila(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ColumnaCódigo).ToString(), "")
                                    End If
                                Next
                            End If

                            Me.Invoke(New Action(Sub() ctrImportarMensaje.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeActualizaciónTerminada))
                        Catch ex As MySqlException
                            If transacción IsNot Nothing Then transacción.Rollback()
                            Throw ex
                        Catch ex As Exception
                            If transacción IsNot Nothing Then transacción.Rollback()
                            Throw ex
                        End Try
                    Finally
                        If comando IsNot Nothing Then comando.Dispose()
                        If conexión IsNot Nothing Then conexión.Dispose()
                    End Try
            End Select

            ' This point is reached only if the selected job finished without throwing.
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
    ''' Applies the result of a background job on the UI thread. On success it clears Modificado,
    ''' hides the progress indicator and unlocks the panels before handling the specific operation.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        If argumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' The fixed entries go in first. Each list name is then appended to both
                    ' combos, so list k sits at index k in ctrDatoCambiar and at index k + 2 in
                    ' ctrOperador1, which is the offset DoWork undoes.
                    ctrCampoFiltro.Items.AddRange(New String() {Global.ZenriTor.JALRINIX.My.Resources.Constantes.CampoFiltro1, Global.ZenriTor.JALRINIX.My.Resources.Constantes.CampoFiltro2, Global.ZenriTor.JALRINIX.My.Resources.Constantes.CampoFiltro3, Global.ZenriTor.JALRINIX.My.Resources.Constantes.CampoFiltro4})
                    ctrOperadorFiltro.Items.AddRange(New String() {Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorFiltro1, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorFiltro2, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorFiltro3})
                    ctrDatoCambiar.Items.Add(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ListaCosto)
                    ctrOperador1.Items.AddRange(New String() {Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorValorFijo, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorCostoMasMargen, Global.ZenriTor.JALRINIX.My.Resources.Constantes.ListaCosto})
                    ctrOperador.Items.AddRange(New String() {Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorMultiplicar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorDividir, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorSumar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.OperadorRestar})

                    For Each lista As ListaDePrecios.Nombres.Registro In TryCast(argumentos.Resultado, ListaDePrecios.Nombres.Colección)
                        ctrDatoCambiar.Items.Add(lista.Nombre)
                        ctrOperador1.Items.Add(lista.Nombre)
                    Next

                    ' The order matters. The target is set to the cost (index 0) before the method
                    ' is set to 2, and setting the method triggers
                    ' ctrOperador1_SelectedIndexChanged, which rebuilds the arithmetic operators.
                    ctrCampoFiltro.SelectedIndex = 0
                    ctrOperadorFiltro.SelectedIndex = 0
                    ctrDatoCambiar.SelectedIndex = 0
                    ctrOperador1.SelectedIndex = 2

                    ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default
                    Exit Sub

                Case Clases.BackgroundWorker.OperacionesEnum.GetArtículo
                    ' Binds the fetched table and lays out columns by position. Column 4 is
                    ' hidden, and column 2 takes the width left over after the other sized
                    ' columns, the row headers and a 20-pixel margin.
                    If argumentos.Resultado IsNot Nothing Then
                        ctrListado.DataSource = argumentos.Resultado
                        With ctrListado.Columns
                            .Item(0).Width = 90
                            .Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Item(1).Width = 120
                            .Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Item(3).Width = 90
                            .Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Item(4).Visible = False
                            .Item(5).Width = 90
                            .Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Item(5).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Item(5).DefaultCellStyle.Format = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FormatoNúmero
                            .Item(2).Width = ctrListado.Width - ctrListado.RowHeadersWidth - .Item(0).Width - .Item(1).Width - .Item(3).Width - .Item(4).Width - 20
                            .Item(2).SortMode = DataGridViewColumnSortMode.NotSortable

                            ' Price-list targets have two extra price columns at 6 and 7. Column 2
                            ' is shrunk again to make room for them.
                            If ctrDatoCambiar.SelectedIndex <> 0 Then
                                .Item(6).Width = 90
                                .Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                .Item(6).DefaultCellStyle.Format = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FormatoNúmeroPrecio
                                .Item(6).SortMode = DataGridViewColumnSortMode.NotSortable
                                .Item(7).Width = 90
                                .Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                                .Item(7).DefaultCellStyle.Format = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FormatoNúmeroPrecio
                                .Item(7).SortMode = DataGridViewColumnSortMode.NotSortable
                                .Item(2).Width = ctrListado.Width - ctrListado.RowHeadersWidth - .Item(0).Width - .Item(1).Width - .Item(3).Width - .Item(4).Width - .Item(5).Width - .Item(6).Width - 20
                            End If
                        End With
                    End If

                    ctrImportarMensaje.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ImportarMensaje2Label_Text
                    ctrImportarMensaje.Refresh()

                    ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default

                    ' Advancing here, rather than in the click handler, means the user reaches
                    ' step 3 only with a bound grid.
                    ProgresoActual += 1
                    ctrListado.Focus()
                    Exit Sub

                ' A completed save ends the wizard with Yes, so the caller can tell that prices
                ' were written.
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Me.DialogResult = DialogResult.Yes
                    Exit Sub
            End Select
        ElseIf argumentos.HasExcepción Then
            ctrImportarMensaje.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeErrorActualización
            ctrImportarMensaje.Refresh()

            If TypeOf argumentos.Excepción Is MySqlException Then
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(CType(argumentos.Excepción, MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Global.ZenriTor.JALRINIX.My.Resources.Constantes.TítuloMensajes, True, Nothing, 0)
            Else
                ChangeNotificación(Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(argumentos.Excepción, Me, Global.ZenriTor.JALRINIX.My.Resources.Constantes.MensajeErrorProceso, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Global.ZenriTor.JALRINIX.My.Resources.Constantes.TítuloMensajes, True, Nothing, 0)
            End If
        End If

        ' A job tagged Ninguna resets DatabaseAcción and closes the form, whatever the success
        ' path above did.
        If argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.Ninguna Then
            DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub

End Class
End Namespace
