' Edits a list of discount records. When the form is shown, a background worker loads a collection
' from the database. Each record becomes a row of ctrListado, with the record kept in the row's
' Tag, and selecting a row copies its fields into the editors. ctrActualizar writes the editors
' back into the selected record and refreshes its row, while ctrGuardar runs the worker again to
' call UpdateRecords on the same collection. FormularioAcción decides which controls are enabled,
' and Modificado decides whether closing asks for confirmation.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Database

Namespace Formularios.Inventarios
Public Class Descuentos
#Region "Declaraciones"
    ''' <summary>
    ''' Assigned on the worker thread by the load operation, iterated on the UI thread to build the
    ''' list, and saved by the save operation. It stays Nothing until a load succeeds, and the save
    ''' button can only be enabled after that point.
    ''' </summary>
    Public WithEvents objColección As Database.Módulos.Inventarios.Descuentos.Colección
#End Region

#Region "Location: Contructors & destructors"
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so that the designer-created controls already exist when
        ' they are initialised.
        InicializaControles()
    End Sub
#End Region

#Region "Location: Form events"

    Private Sub Descuentos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        ' Each permission flag is True when the user's action parameters for ClaveAutorizada do
        ' not contain the matching constant, and False when they do contain it.
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        Me.CanAddNew = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar))
        Me.CanEdit = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar))
        Me.CanDelete = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar))
        ' The work area and button bar are registered before Shown calls BloquearControles(True),
        ' so that both are covered while the load runs.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        ' Starting in Inicio leaves every editor disabled and empty until the background load
        ' completes.
        Me.FormularioAcción = FormularioAcciónEnum.Inicio
        CargaControlesEnEstadoDeSistema()
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Descuentos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Locks the form and shows progress before the worker starts, and Refresh paints that
        ' state right away. If the worker is already busy, no load starts and the form stays
        ' locked.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
        End If
    End Sub

    Private Sub Descuentos_KeyPress(sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter (character 13) is consumed and turned into navigation. From the list it jumps to
        ' ctrSucursal, from each editor it tabs forward, and from ctrFechaFinal it applies the
        ' editors through ctrActualizar. Any other key, or Enter on other controls, passes through
        ' untouched.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrListado
                    ctrSucursal.Focus()
                Case Me.ActiveControl Is ctrSucursal
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrPrioridad
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrClasificación
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrArtículo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTipo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrGiro
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrRegistrados
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrPorcentaje
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrFechaInicio
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrFechaFinal
                    ctrActualizar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub Descuentos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker is running, so a load or save is never cut off
        ' mid-way. Otherwise, pending edits require a Yes answer, and any other answer keeps the
        ' form open.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        Else
            If Me.Modificado Then
                If Mensajes.ShowNotSaveMessage(Me, My.Resources.Cadenas.Mensaje_No_Haz_Guardado).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub Descuentos_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub

    Private Sub Descuentos_ToolBarItemActionChange(Item As String) Handles MyBase.ToolBarItemActionChange
    End Sub

#End Region

#Region "Location: Form methods"

    ''' <summary>
    ''' Applies the enabled state and contents that match FormularioAcción. Inicio clears and
    ''' disables everything. Edición enables the editors and the save action according to CanEdit.
    ''' Visualización fills the list from objColección and selects its first row. The load
    ''' completion calls this once for Visualización and, when editing is allowed, again for
    ''' Edición, so the list is filled only once.
    ''' </summary>
    Private Sub CargaControlesEnEstadoDeSistema()
        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.Inicio
                ' Only Close stays enabled in Inicio; save, new, edit, delete, search and print
                ' are all off.
                EstadoDeNavegación(False, True, False, False, False, False, False)
                Me.ctrSucursal.Enabled = False
                Me.ctrPrioridad.Enabled = False
                Me.ctrClasificación.Enabled = False
                Me.ctrArtículo.Enabled = False
                Me.ctrTipo.Enabled = False
                Me.ctrGiro.Enabled = False
                Me.ctrRegistrados.Enabled = False
                Me.ctrPorcentaje.Enabled = False
                Me.ctrFechaInicio.Enabled = False
                Me.ctrFechaFinal.Enabled = False
                Me.ctrActualizar.Enabled = False
                Me.ctrListado.Enabled = False
                Me.ctrSucursal.Text = Constantes.Cadena_Vacia
                Me.ctrPrioridad.Value = 1
                Me.ctrClasificación.Text = Constantes.Cadena_Vacia
                Me.ctrArtículo.Text = Constantes.Cadena_Vacia
                Me.ctrTipo.Text = Constantes.Cadena_Vacia
                Me.ctrGiro.Text = Constantes.Cadena_Vacia
                Me.ctrRegistrados.Value = False
                Me.ctrPorcentaje.Value = 0
                ' The dates are parked at DateTime.MinValue as the "no value" state, matching what
                ' the selection handler shows when no row is selected.
                Me.ctrFechaInicio.Value = CDate(DateTime.MinValue)
                Me.ctrFechaFinal.Value = CDate(DateTime.MinValue)
                Me.ctrListado.Items.Clear()
                Modificado = False
            Case FormularioAcciónEnum.Edición
                ' Save follows CanEdit here, so a user without edit rights gets editable fields
                ' but no enabled save button.
                EstadoDeNavegación(CanEdit, True, False, False, False, False, False)
                Me.ctrSucursal.Enabled = True
                Me.ctrPrioridad.Enabled = True
                Me.ctrClasificación.Enabled = True
                Me.ctrArtículo.Enabled = True
                Me.ctrTipo.Enabled = True
                Me.ctrGiro.Enabled = True
                Me.ctrRegistrados.Enabled = True
                Me.ctrPorcentaje.Enabled = True
                Me.ctrFechaInicio.Enabled = True
                Me.ctrFechaFinal.Enabled = True
                Me.ctrActualizar.Enabled = True
                Me.ctrListado.Enabled = True
            Case FormularioAcciónEnum.Visualización
                EstadoDeNavegación(False, True, False, False, False, False, False)
                For Each Objeto As Database.Módulos.Inventarios.Descuentos.Registro In objColección
                    CargaDescuento(Objeto)
                Next
                ' Selects the first row and fills the editors from it (none yet: the list stays empty).
                If Me.ctrListado.Items.Count = 0 Then Modificado = False : Exit Select
                Me.ctrListado.Items(0).Selected = True
                ' Called directly so the editors are filled even if setting Selected did not raise
                ' the event. Modificado is cleared afterwards because filling the editors must not
                ' count as an edit.
                ctrListado_SelectedIndexChanged(Me.ctrListado, EventArgs.Empty)
                Me.ctrListado.SelectedItems(0).EnsureVisible()
                Me.ctrListado.SelectedItems(0).Focused = True
                Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Builds one row with 11 columns in a fixed order, from Código at index 0 to FechaFinal at
    ''' index 10, and keeps the record itself in Tag. ActualizaDescuento depends on this same column
    ''' order.
    ''' </summary>
    Private Function CargaDescuento(ByVal Objeto As Database.Módulos.Inventarios.Descuentos.Registro) As ListViewItem
        Dim LvwItem As System.Windows.Forms.ListViewItem = Nothing
        Dim AR() As String = Nothing

        AR = New String() {Objeto.Código,
                           Objeto.Sucursal,
                           Objeto.Orden,
                           Objeto.Clasificación,
                           Objeto.Artículo,
                           Objeto.Tipo,
                           Objeto.Giro,
                           IIf(Objeto.Registrados, My.Resources.Cadenas.Si, My.Resources.Cadenas.No),
                           FormatNumber(Objeto.Porcentaje, 2),
                           Format(Objeto.FechaInicio, My.Resources.Cadenas.FormatoFecha),
                           Format(Objeto.FechaFinal, My.Resources.Cadenas.FormatoFecha)}

        LvwItem = New System.Windows.Forms.ListViewItem(AR)
        LvwItem.Tag = Objeto
        ctrListado.Items.Add(LvwItem)
        Return LvwItem
    End Function

    ''' <summary>
    ''' Rewrites the currently selected row in place, so a row must be selected. SubItems indexes 1
    ''' to 10 must stay aligned with the array order in CargaDescuento.
    ''' </summary>
    Private Sub ActualizaDescuento(ByVal Objeto As Database.Módulos.Inventarios.Descuentos.Registro)
        Dim LvwItem As System.Windows.Forms.ListViewItem = Me.ctrListado.SelectedItems(0)
        LvwItem.Tag = Objeto
        LvwItem.Text = Objeto.Código
        LvwItem.SubItems(1).Text = Objeto.Sucursal
        LvwItem.SubItems(2).Text = Objeto.Orden
        LvwItem.SubItems(3).Text = Objeto.Clasificación
        LvwItem.SubItems(4).Text = Objeto.Artículo
        LvwItem.SubItems(5).Text = Objeto.Tipo
        LvwItem.SubItems(6).Text = Objeto.Giro
        LvwItem.SubItems(7).Text = IIf(Objeto.Registrados, My.Resources.Cadenas.Si, My.Resources.Cadenas.No)
        LvwItem.SubItems(8).Text = FormatNumber(Objeto.Porcentaje, 2)
        LvwItem.SubItems(9).Text = Format(Objeto.FechaInicio, My.Resources.Cadenas.FormatoFecha)
        LvwItem.SubItems(10).Text = Format(Objeto.FechaFinal, My.Resources.Cadenas.FormatoFecha)
    End Sub

    ''' <summary>
    ''' Every flag defaults to True. Save and Close also drive the ctrGuardar and ctrCancelar
    ''' buttons. The other tool items can only be enabled while visible, so a hidden item always
    ''' ends up disabled whatever is passed.
    ''' </summary>
    Private Sub EstadoDeNavegación(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        Me.ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        Me.ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, Nuevo, False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, Editar, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, Eliminar, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, Buscar, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, Imprimir, False)
    End Sub

#End Region

#Region "Location: Component events"

    Private Sub ctrListado_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs) Handles ctrListado.ColumnWidthChanging
        ' Cancels any resize and pins the width to its current value, which keeps the column
        ' layout fixed.
        e.Cancel = True
        e.NewWidth = Me.ctrListado.Columns(e.ColumnIndex).Width
    End Sub

    Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
        ' Modificado is saved and restored so that filling the editors from a row never changes
        ' whether the form counts as modified.
        Dim Estado As Boolean = Modificado
        Dim Objeto As Database.Módulos.Inventarios.Descuentos.Registro

        ' With no selection the editors show a prompt in ctrCódigo, neutral values and a disabled
        ' state, which also disables ctrActualizar. That matters because ctrActualizar_Click reads
        ' SelectedItems(0).
        If Me.ctrListado.SelectedItems.Count = 0 Then
            Me.ctrCódigo.Text = My.Resources.Cadenas.Descuentos_Selección
            Me.ctrSucursal.Text = Constantes.Cadena_Vacia
            Me.ctrPrioridad.Value = 1
            Me.ctrClasificación.Text = Constantes.Cadena_Vacia
            Me.ctrArtículo.Text = Constantes.Cadena_Vacia
            Me.ctrTipo.Text = Constantes.Cadena_Vacia
            Me.ctrGiro.Text = Constantes.Cadena_Vacia
            Me.ctrRegistrados.Value = False
            Me.ctrPorcentaje.Value = FormatNumber(0, 2)
            Me.ctrFechaInicio.Value = Format(DateTime.MinValue, My.Resources.Cadenas.FormatoFecha)
            Me.ctrFechaFinal.Value = Format(DateTime.MinValue, My.Resources.Cadenas.FormatoFecha)
            Me.ctrSucursal.Enabled = False
            Me.ctrPrioridad.Enabled = False
            Me.ctrClasificación.Enabled = False
            Me.ctrArtículo.Enabled = False
            Me.ctrTipo.Enabled = False
            Me.ctrGiro.Enabled = False
            Me.ctrRegistrados.Enabled = False
            Me.ctrPorcentaje.Enabled = False
            Me.ctrFechaInicio.Enabled = False
            Me.ctrFechaFinal.Enabled = False
            Me.ctrActualizar.Enabled = False
        Else
            Objeto = Me.ctrListado.SelectedItems(0).Tag
            Me.ctrCódigo.Text = Objeto.Código & My.Resources.Cadenas.GuiónConEspacios & My.Resources.Cadenas.Artículo
            Me.ctrSucursal.Text = Objeto.Sucursal
            Me.ctrPrioridad.Value = Objeto.Orden
            Me.ctrClasificación.Text = Objeto.Clasificación
            Me.ctrArtículo.Text = Objeto.Artículo
            Me.ctrTipo.Text = Objeto.Tipo
            Me.ctrGiro.Text = Objeto.Giro
            Me.ctrRegistrados.Value = Objeto.Registrados
            Me.ctrPorcentaje.Value = FormatNumber(Objeto.Porcentaje, 2)
            Me.ctrFechaInicio.Value = Format(Objeto.FechaInicio, My.Resources.Cadenas.FormatoFecha)
            Me.ctrFechaFinal.Value = Format(Objeto.FechaFinal, My.Resources.Cadenas.FormatoFecha)
            Me.ctrSucursal.Enabled = True
            Me.ctrPrioridad.Enabled = True
            Me.ctrClasificación.Enabled = True
            Me.ctrArtículo.Enabled = True
            Me.ctrTipo.Enabled = True
            Me.ctrGiro.Enabled = True
            Me.ctrRegistrados.Enabled = True
            Me.ctrPorcentaje.Enabled = True
            Me.ctrFechaInicio.Enabled = True
            Me.ctrFechaFinal.Enabled = True
            Me.ctrActualizar.Enabled = True
        End If
        Modificado = Estado
    End Sub

    Private Sub Componente_GotFocus(sender As Object, e As EventArgs) Handles ctrSucursal.GotFocus, ctrClasificación.GotFocus, ctrPrioridad.GotFocus, ctrGiro.GotFocus, ctrTipo.GotFocus, ctrArtículo.GotFocus, ctrPorcentaje.GotFocus, ctrFechaFinal.GotFocus, ctrFechaInicio.GotFocus, ctrRegistrados.GotFocus
        ' Only text boxes get the counter, shown as the current length, the DeCaracteresMostrados
        ' text and MaxLength. For example, 5 characters in a box limited to 50 gives 5, the
        ' separator text, then 50. Other editors leave the status bar unchanged.
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.DeCaracteresMostrados & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub Componente_LostFocus(sender As Object, e As EventArgs) Handles ctrSucursal.LostFocus, ctrClasificación.LostFocus, ctrPrioridad.LostFocus, ctrGiro.LostFocus, ctrTipo.LostFocus, ctrArtículo.LostFocus, ctrPorcentaje.LostFocus, ctrFechaFinal.LostFocus, ctrFechaInicio.LostFocus, ctrRegistrados.LostFocus
        ' Hides the counter on any editor leaving focus and recalculates the status bar layout so
        ' the freed space is reused.
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ComponenteModificado(sender As Object, e As EventArgs) Handles ctrSucursal.TextChanged, ctrClasificación.TextChanged, ctrPrioridad.ValueChanged, ctrGiro.TextChanged, ctrTipo.TextChanged, ctrArtículo.TextChanged, ctrPorcentaje.ValueChanged, ctrFechaFinal.ValueChanged, ctrFechaInicio.ValueChanged, ctrRegistrados.ValueChanged
        ' Changes made by code, such as filling editors from a row, happen without focus and are
        ' ignored. Only user typing marks the form as modified.
        If Not sender.Focused Then Exit Sub
        Modificado = True
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.DeCaracteresMostrados & FormatNumber(sender.MaxLength, 0)
        End If
        ChangeNotificación(Constantes.MensajeListoParaPrepararse)
        ' Saving is allowed only in Edición mode with edit rights, so a change in any other mode
        ' marks the form modified without enabling ctrGuardar.
        CanSave = CanEdit AndAlso FormularioAcción = FormularioAcciónEnum.Edición
        Me.ctrGuardar.Enabled = CanSave
    End Sub

    Private Sub ctrActualizar_Click(sender As Object, e As EventArgs) Handles ctrActualizar.Click
        ' Relies on a selected row, which holds whenever this button is enabled. The record is
        ' taken from the row's Tag, the same object CargaDescuento put there from objColección.
        Dim Objeto As Database.Módulos.Inventarios.Descuentos.Registro = Me.ctrListado.SelectedItems(0).Tag
        With Objeto
            ' Modificado is raised only when at least one editor differs from the record. Dates
            ' are compared after the same format-then-parse step used when they are stored, so
            ' unchanged dates compare equal.
            If .Sucursal <> Me.ctrSucursal.Text OrElse .Orden <> Me.ctrPrioridad.Value OrElse .Clasificación <> Me.ctrClasificación.Text OrElse .Artículo <> Me.ctrArtículo.Text OrElse .Tipo <> Me.ctrTipo.Text OrElse .Giro <> Me.ctrGiro.Text OrElse .Registrados <> Me.ctrRegistrados.Value OrElse CDbl(.Porcentaje) <> Me.ctrPorcentaje.Value OrElse (.FechaInicio <> CDate(Me.ctrFechaInicio.Value.ToString(My.Resources.Cadenas.FechaInvertida)) OrElse .FechaFinal <> CDate(Me.ctrFechaFinal.Value.ToString(My.Resources.Cadenas.FechaInvertida))) Then
                Modificado = True
            End If
        End With
        ' All fields are written back even when nothing differed, and the row is then redrawn from
        ' the record through ActualizaDescuento.
        Objeto.Sucursal = Me.ctrSucursal.Text
        Objeto.Orden = Me.ctrPrioridad.Value
        Objeto.Clasificación = Me.ctrClasificación.Text
        Objeto.Artículo = Me.ctrArtículo.Text
        Objeto.Tipo = Me.ctrTipo.Text
        Objeto.Giro = Me.ctrGiro.Text
        Objeto.Registrados = Me.ctrRegistrados.Value
        Objeto.Porcentaje = Me.ctrPorcentaje.Value
        ' The picker value is formatted with the FechaInvertida resource and parsed back with
        ' CDate. The stored date therefore keeps only what that format carries.
        Objeto.FechaInicio = CDate(Me.ctrFechaInicio.Value.ToString(My.Resources.Cadenas.FechaInvertida))
        Objeto.FechaFinal = CDate(Me.ctrFechaFinal.Value.ToString(My.Resources.Cadenas.FechaInvertida))
        ActualizaDescuento(Objeto)
        Me.ctrListado.SelectedItems(0).EnsureVisible()
        Me.ctrListado.SelectedItems(0).Focused = True
        ' Returns focus to the list with the edited row visible, so Enter continues from the list.
        Me.ctrListado.Focus()
    End Sub

    Private Sub ctrEncabezadoBarra_ButtonClick(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        ' Ignores clicks that arrive while the button is disabled, for example through
        ' PerformClick.
        If Not sender.Enabled Then Exit Sub
        Select Case True
            Case sender Is ctrGuardar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                ' Saving uses the same worker as loading. If the worker is busy, no save starts
                ' and the controls stay locked.
                Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                End If
            Case sender Is ctrCancelar
                ' Setting DialogResult closes the form, and FormClosing then asks for confirmation
                ' if there are unsaved edits.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Runs off the UI thread. Any exception is captured into the arguments instead of being
    ''' thrown, so the completion handler always receives a result object carrying OperaciónCorrecta
    ''' and, on failure, the exception.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Argument
        Try
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' A fresh collection replaces any previous one on each load, so the list
                    ' always reflects only the latest database read.
                    objColección = New Database.Módulos.Inventarios.Descuentos.Colección()
                    objColección.FillRecords(Nothing)
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    objColección.UpdateRecords()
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
    ''' On success, Exit Sub leaves before the final block, so closing at the end happens only after
    ''' a failed load. A failed save leaves the form open with the error shown and the edits kept.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Result
        If objArgumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' The list is first filled in Visualización mode. If the user can edit and the
                    ' base form's DatabaseAcción asks for editing, the form then switches to
                    ' Edición to enable the editors and save.
                    Me.FormularioAcción = FormularioAcciónEnum.Visualización
                    CargaControlesEnEstadoDeSistema()
                    If Me.CanEdit AndAlso Me.DatabaseAcción = DatabaseAcciónEnum.Edición Then
                        Me.FormularioAcción = FormularioAcciónEnum.Edición
                        CargaControlesEnEstadoDeSistema()
                        Modificado = False
                        Me.ctrListado.Focus()
                    End If
                    ChangeNotificación(Constantes.MensajeListoParaPrepararse)
                    Cursor = Cursors.Default
                    Exit Sub
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' DialogResult Yes closes the form. Modificado was already cleared above, so
                    ' FormClosing does not ask about unsaved changes.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                    Exit Sub
            End Select
        Else
            If objArgumentos.HasExcepción Then
                ' Every failure restores the controls and shows an error dialog.
                If TypeOf (objArgumentos.Excepción) Is MySqlException Then
                    ChangeNotificación(Constantes.MensajeListoParaPrepararse)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
                Else
                    ChangeNotificación(Constantes.MensajeListoParaPrepararse)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If
        End If
        If objArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            ' A form whose data could not be loaded cannot be used, so DatabaseAcción is reset to
            ' Inicio and the form closes. Modificado is still False from the Inicio state, so
            ' closing does not prompt.
            Me.DatabaseAcción = DatabaseAcciónEnum.Inicio
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
