' Shows the detail lines of one count, identified by CódigoConteo, in a query grid, and lets the
' user refresh them, delete a single line, export them to Excel or cancel. The caller sets Host,
' UUID, CódigoConteo and FullReturn before the form loads, because every request is built from
' them. Shown simulates a click on ctrActualizar, which resets the grid and starts the
' BackgroundWorker with OtrosUsos1. DoWork sends a JSON POST to Host and checks the reply, and the
' completion handler turns the reply into a DataTable with three computed columns and binds it.
' Deleting follows the same path with EliminandoInformación, using the UUIDDetalle that the
' cell-click handler stored before the worker starts.
Imports Stimulsoft.Base.Json
Imports Stimulsoft.Base.Json.Linq
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum
Imports ZenriTor.JALRINIX.Formularios.Utilerías
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports a

Namespace Formularios.Herramientas
Public Class ConteosDetalle

    ''' <summary>
    ''' Parsed with New Uri on every request in DoWork, so it must hold an absolute URI. An invalid
    ''' value raises inside the worker's Try and is reported through the error dialog instead of
    ''' crashing the form.
    ''' </summary>
    Public Host As String = ag.hen()
    ''' <summary>
    ''' Concatenated into the body of both the load request and the delete request.
    ''' </summary>
    Public UUID As String = ag.hen()
    ''' <summary>
    ''' Identifies the count: it is shown in the status bar and sent in both requests as CStr.
    ''' </summary>
    Public CódigoConteo As Integer
    ''' <summary>
    ''' Sent only in the load request body, converted with CStr.
    ''' </summary>
    Public FullReturn As Integer

    ''' <summary>
    ''' Written on the UI thread by the cell-click handler just before the delete is queued, and
    ''' read by DoWork on the worker thread. It must be assigned before RunWorkerAsync, or the
    ''' request would carry the key of an earlier line.
    ''' </summary>
    Private UUIDDetalle As String = ag.hen()

    Public Sub New()

        InitializeComponent()
        ' Sizes the form to 95% of the primary screen's working height, so a 1040-pixel working
        ' area gives 988 pixels. StartPosition is set afterwards so centering uses the new height.
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.95
        Me.StartPosition = FormStartPosition.CenterScreen

        'Inicializamos los controles de la forma
        InicializaControles()

    End Sub

#Region " Form "

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ctrExportar.Enabled = False
        MyBase.Cursor = Cursors.WaitCursor

        ' Each permission flag is the negation of whether the action parameters contain that flag,
        ' so a listed parameter turns the capability off. CanDelete later decides whether rows get
        ' a clickable delete marker.
        MyBase.AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)      'No heredar accesos del módulo
        CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)        'No heredar accesos del módulo
        CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)    'No heredar accesos del módulo

        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' Status bar text is a fixed prefix followed by the count code.
        ctrStatusBarRegistro.Text = ag.kej & CódigoConteo
        ctrStatusBarRegistro.Visible = True
        ctrStatusBar.RecalcLayout()

        ' The inner grid's CellFormatting has no Handles clause, so it is wired here. Without this
        ' line, rows would not be colored by the sign of their type field.
        AddHandler ctrConsultasGrid.GridDetalle.CellFormatting, AddressOf Me._DataGrid_CellFormatting

        ' Shows and paints the form during Load, so it is already visible when Shown starts the
        ' first background load.
        Show()
        Refresh()

    End Sub

    Private Sub Form_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so the key press goes no further.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The initial load goes through the same button handler as a manual refresh, so both share
        ' one lock, progress and worker path.
        ctrActualizar.PerformClick()
    End Sub

    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, because the completion handler still updates
        ' the grid, status bar and cursor of this form.
        If ctrBackgroundWorker.IsBusy Then e.Cancel = True
    End Sub

#End Region

#Region " Propiedades extendidas "

    ''' <summary>
    ''' Oculta o muestra los campos de selección de información en la barra de herramientas
    ''' </summary>
    Private Sub ctrToolBarGenerarCamposSeleccionInEnable() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub ctrToolBarSelecciónChanged(ByVal Valor As String)

    End Sub

    ''' <summary>
    ''' Modifica los elementos de la barra de herramientas visibles en la forma
    ''' </summary>
    Private Sub ctrButtonsBarPropiedadesExtendidas(Optional ByVal Save As Boolean = True, Optional ByVal Close As Boolean = True, Optional ByVal AddNew As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True, Optional ByVal Search As Boolean = True, Optional ByVal Print As Boolean = True) Handles MyBase.ToolBarItemActionChange

        ' The Cancel button follows the Close item. Every other item is enabled only if it is
        ' visible and the argument allows it, so a hidden item stays disabled whatever is passed.
        ctrToolItemSave.Enabled = Save
        ctrToolItemClose.Enabled = Close
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, AddNew)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Edit)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Delete)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Search)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Print)

    End Sub

    ''' <summary>
    ''' Inicializa los controles de la forma
    ''' </summary>
    Private Sub ctrConsultasGridPropiedadesExtendidas()

        'Inicializa el DataGrid
        ctrConsultasGrid.DataSource = Nothing
        ' The row count is cleared and hidden until EndUpdate writes the new count.
        ctrStatusBarArea5.Text = ag.hen
        ctrStatusBarArea5.Visible = False
        ctrStatusBar.RecalcLayout()

        'Inicializa el control especial
        With ctrConsultasGrid
            ' Totals and frozen rows and columns are off, no filter is applied, and the sort is
            ' descending on the configured column.
            .ShowTotales = False
            .FrozenColumns = 0
            .FrozenRows = 0
            .Filtro = ag.hen
            .SortColumn = ag.kfl
            .SortDirection = DevComponents.AdvTree.eSortDirection.Descending
            ' Column order is fixed: index 0 is the action column, 1 and 2 are text, and 3 to 5
            ' are right-aligned numbers. Code elsewhere addresses cells by these indexes.
            Dim Columnas As New List(Of Core.Forms.Controles.ConsultasGrid.SpecialColumn)

            ' CellClick compares a clicked column's header with this title, so changing it stops
            ' the delete action from firing.
            Columnas.Add(New Core.Forms.Controles.ConsultasGrid.SpecialColumn With {.Acumulado = False, .AlineaciónCelda = DataGridViewContentAlignment.MiddleLeft, .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleLeft, .Campo = ag.kec, .Condición = String.Empty, .Expresión = String.Empty, .Formato = String.Empty, .Ordenable = True, .Tipo = Core.Forms.Controles.ConsultasGrid.SpecialColumn.SpecialColumnType.Generico, .Totalizable = False, .Título = ag.ked})
            Columnas.Add(New Core.Forms.Controles.ConsultasGrid.SpecialColumn With {.Acumulado = False, .AlineaciónCelda = DataGridViewContentAlignment.MiddleLeft, .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleLeft, .Campo = ag.kfm, .Condición = String.Empty, .Expresión = String.Empty, .Formato = String.Empty, .Ordenable = True, .Tipo = Core.Forms.Controles.ConsultasGrid.SpecialColumn.SpecialColumnType.Generico, .Totalizable = False, .Título = ag.htv})
            Columnas.Add(New Core.Forms.Controles.ConsultasGrid.SpecialColumn With {.Acumulado = False, .AlineaciónCelda = DataGridViewContentAlignment.MiddleLeft, .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleLeft, .Campo = ag.kfn, .Condición = String.Empty, .Expresión = String.Empty, .Formato = String.Empty, .Ordenable = True, .Tipo = Core.Forms.Controles.ConsultasGrid.SpecialColumn.SpecialColumnType.Generico, .Totalizable = False, .Título = ag.htw})
            ' These three fields are the numeric columns that the completion handler adds and
            ' computes after each load.
            Columnas.Add(New Core.Forms.Controles.ConsultasGrid.SpecialColumn With {.Acumulado = False, .AlineaciónCelda = DataGridViewContentAlignment.MiddleRight, .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleRight, .Campo = ag.kfo, .Condición = String.Empty, .Expresión = String.Empty, .Formato = ag.hjt, .Ordenable = True, .Tipo = Core.Forms.Controles.ConsultasGrid.SpecialColumn.SpecialColumnType.Generico, .Totalizable = False, .Título = ag.kfo})
            Columnas.Add(New Core.Forms.Controles.ConsultasGrid.SpecialColumn With {.Acumulado = False, .AlineaciónCelda = DataGridViewContentAlignment.MiddleRight, .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleRight, .Campo = ag.kfp, .Condición = String.Empty, .Expresión = String.Empty, .Formato = ag.hjt, .Ordenable = True, .Tipo = Core.Forms.Controles.ConsultasGrid.SpecialColumn.SpecialColumnType.Generico, .Totalizable = False, .Título = ag.kfp})
            Columnas.Add(New Core.Forms.Controles.ConsultasGrid.SpecialColumn With {.Acumulado = False, .AlineaciónCelda = DataGridViewContentAlignment.MiddleRight, .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleRight, .Campo = ag.kfq, .Condición = String.Empty, .Expresión = String.Empty, .Formato = ag.hjt, .Ordenable = True, .Tipo = Core.Forms.Controles.ConsultasGrid.SpecialColumn.SpecialColumnType.Generico, .Totalizable = False, .Título = ag.kfq})

            ctrConsultasGrid.InicializaColumnas(Columnas)
            ' The five fixed widths add up to 90+150+100+100+100 = 540, and column 2 takes
            ' whatever is left. For example, a 1000-pixel grid with 40-pixel row headers gives
            ' column 2 a width of 420.
            ctrConsultasGrid.GridDetalle.Columns(0).Width = 90
            ctrConsultasGrid.GridDetalle.Columns(1).Width = 150
            ctrConsultasGrid.GridDetalle.Columns(3).Width = 100
            ctrConsultasGrid.GridDetalle.Columns(4).Width = 100
            ctrConsultasGrid.GridDetalle.Columns(5).Width = 100
            ctrConsultasGrid.GridDetalle.Columns(2).Width = ctrConsultasGrid.Width - 540 - ctrConsultasGrid.GridDetalle.RowHeadersWidth

        End With

    End Sub

    ''' <summary>
    ''' Cambia el valor de la propiedad que indica el estado de modificación de la información
    ''' </summary>
    Private Sub ctrConsultasGridBeginUpdate(sender As Object) Handles ctrConsultasGrid.BeginUpdate

        'Deshabilita el botón de exportación de información a excel
        ctrExportar.Enabled = False

        'Cambiamos el estado del plugin de actualización
        ChangeNotificación(ag.iyd)

    End Sub

    ''' <summary>
    ''' Cambia el valor de la propiedad que indica el estado de modificación de la información
    ''' </summary>
    Private Sub ctrConsultasGridEndUpdate(sender As Object) Handles ctrConsultasGrid.EndUpdate

        'Habilita el botón de exportación de información a excel
        ctrExportar.Enabled = (ctrConsultasGrid.GridDetalle.DataSource IsNot Nothing AndAlso ctrConsultasGrid.GridDetalle.Rows.Count > 0)
        ' Also called directly after a delete, so the count and export button reflect the removed
        ' row without a reload.
        ctrStatusBarArea5.Text = CStr(ctrConsultasGrid.GridDetalle.Rows.Count) & ag.kei
        ctrStatusBarArea5.Visible = True
        ctrStatusBar.RecalcLayout()

        'Cambiamos el estado del plugin de actualización
        ChangeNotificación(ag.hts)

    End Sub

    Private Sub ctrConsultasGridCellClick(ByVal sender As Object, ByVal RowIndex As Integer, ByVal ColumnIndex As Integer, ByVal SpecialColumnType As Core.Forms.Controles.ConsultasGrid.SpecialColumn.SpecialColumnType) Handles ctrConsultasGrid.CellClick

        ' Only valid cells in the action column count. The cell must also differ from the value
        ' written when CanDelete is False, so users without delete permission get no action from a
        ' click.
        If RowIndex >= 0 AndAlso ColumnIndex >= 0 Then
            If ctrConsultasGrid.GridDetalle.Columns(ColumnIndex).HeaderText = ag.ked Then
                If ctrConsultasGrid.GridDetalle.Rows(RowIndex).Cells(ColumnIndex).Value <> ag.hen Then
                    ' The confirmation dialog shows the bound row's value in the third column's
                    ' field. Nothing happens unless the user answers Yes.
                    If Mensajes.ShowEliminarRegistro(ctrConsultasGrid.GridDetalle.Rows(RowIndex).DataBoundItem(ag.kfn), Me, 0).Resultado = DialogResult.Yes Then

                        ' The second column's field is the line key that DoWork sends in the
                        ' delete request.
                        UUIDDetalle = CStr(ctrConsultasGrid.GridDetalle.Rows(RowIndex).DataBoundItem(ag.kfm))

                        BloquearControles(True)

                        'Creamos o adecuamos la barra de progreso en la barra de estado
                        ChangeProgresoControl(True, True)

                        'Cambiamos el estado del plugin de actualización
                        ChangeNotificación(Constantes.MensajeEliminandoInformación)

                        ' Repaints so the locked controls, progress bar and notification appear
                        ' before the worker starts.
                        Refresh()

                        'Creamos el objeto de argumentos de las funciones asíncronas
                        Dim Argumentos As New JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}

                        'Ejecutamos las consultas en el background
                        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(Argumentos)

                    End If
                End If
            End If
        End If

    End Sub

    Private Sub ctrConsultasGridKeyDown(sender As Object, e As KeyEventArgs) Handles ctrConsultasGrid.KeyDown
        ' F3 on a selected row sends column 0 (the action column) through the click handler, so it
        ' goes through the same permission check and confirmation as a mouse click.
        If ctrConsultasGrid.GridDetalle.SelectedRows.Count > 0 Then
            If e.KeyCode = Keys.F3 Then
                ctrConsultasGridCellClick(ctrConsultasGrid, ctrConsultasGrid.GridDetalle.SelectedRows(0).Index, 0, Core.Forms.Controles.ConsultasGrid.SpecialColumn.SpecialColumnType.Generico)
            End If
        End If
    End Sub

    Private Sub _DataGrid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)

        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then

            'Obtenemos la información de la celda actual
            Dim TipoRegistro As Double = Nothing
            ' The row's type field is converted with CDbl and its sign alone picks the style. Zero
            ' leaves the default style.
            TipoRegistro = CDbl(ctrConsultasGrid.GridDetalle.Rows(e.RowIndex).DataBoundItem(ag.kfr))

            'Modificamos el formato de las celdas
            Try
                ' A positive value such as 3 makes columns 1 to 5 bold blue, and a negative value
                ' such as -2 makes them bold red. Any error while styling is swallowed so painting
                ' continues.
                If TipoRegistro > 0 Then
                    For i = 1 To 5
                        ctrConsultasGrid.GridDetalle.Rows(e.RowIndex).Cells(i).Style.Font = New Font(ctrConsultasGrid.GridDetalle.Font, FontStyle.Bold)
                        ctrConsultasGrid.GridDetalle.Rows(e.RowIndex).Cells(i).Style.ForeColor = Color.FromArgb(255, 40, 140, 230)
                    Next
                ElseIf TipoRegistro < 0 Then

                    'Identificamos el tipo de insumo
                    ctrConsultasGrid.GridDetalle.Rows(e.RowIndex).Cells(5).Style.Font = New Font(ctrConsultasGrid.GridDetalle.Font, FontStyle.Bold)
                    ctrConsultasGrid.GridDetalle.Rows(e.RowIndex).Cells(5).Style.ForeColor = Color.FromArgb(255, 255, 0, 0)

                    For i = 1 To 5
                        ctrConsultasGrid.GridDetalle.Rows(e.RowIndex).Cells(i).Style.Font = New Font(ctrConsultasGrid.GridDetalle.Font, FontStyle.Bold)
                        ctrConsultasGrid.GridDetalle.Rows(e.RowIndex).Cells(i).Style.ForeColor = Color.FromArgb(255, 255, 0, 0)
                    Next

                End If
            Catch ex As Exception
                'Ignorar error
            End Try
        End If

    End Sub

#End Region

#Region " Banderas de control "

    Private Sub ctrCancelarExportar(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCancelar.Click, ctrExportar.Click, ctrActualizar.Click
        ' Reads a property of the sender by name through late binding and stops unless it is True.
        ' Select Case True then picks the branch by which control raised the event.
        If Not CallByName(sender, ag.hfw, CallType.Get) Then Exit Sub

        Select Case True
            Case sender Is ctrExportar

                ChangeNotificación(Constantes.MensajeExportandoInformación)
                MyBase.Cursor = Cursors.WaitCursor

                Refresh()

                'Creamos la tabla a ocupar
                Dim Recepción As DataTable = CType(CallByName(ctrConsultasGrid.GridDetalle.DataSource, ag.kek, CallType.Get), DataTable)

                'Importamos los datos del group by
                For Each Registro As DataRow In CallByName(ctrConsultasGrid.GridDetalle.DataSource, ag.jig, CallType.Get)
                    Recepción.ImportRow(Registro)
                Next

                'Removemos las columnas que no interesan exportar
                Recepción.Columns.Remove(ag.kec)
                Recepción.Columns.Remove(ag.kfs)
                Recepción.Columns.Remove(ag.kft)

                'Modificamos los encabezados de las columnas
                Recepción.Columns(ag.kfm).ColumnName = ag.htv
                Recepción.Columns(ag.kfn).ColumnName = ag.htw

                'Creamos el formulario de exportación de datos
                Dim Formulario As New ExportarExcel With {
                    .TipoExportación = Core.Office.Excel.TipoExportaciónEnum.PlantillaBase,
                    .Datos = Recepción
                }

                'Mostramos el formulario de exportación de datos a Excel
                Formulario.ShowDialog(Me)
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here.
                Formulario.Dispose()

                'Liberamos de la memoria
                Recepción = Nothing

                ' Restores the ready notification, cursor and focus that were changed before the
                ' export.
                ChangeNotificación(ag.hts)
                MyBase.Cursor = DefaultCursor
                Refresh()
                ctrConsultasGrid.Focus()

            Case sender Is ctrActualizar

                ' Locks the controls and shows progress before rebuilding the columns. Rebuilding
                ' also clears the DataSource, so stale rows never show while the load runs.
                BloquearControles(True)

                'Creamos o adecuamos la barra de progreso en la barra de estado
                ChangeProgresoControl(True, True)

                'Cambiamos el estado del plugin de actualización
                ChangeNotificación(Constantes.MensajeCargandoInformación)
                Refresh()

                'Inicializamos los controles de la forma
                ctrConsultasGridPropiedadesExtendidas()

                'Creamos el objeto de argumentos de las funciones asíncronas
                Dim Argumentos As New JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1}

                'Ejecutamos las consultas en el background
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(Argumentos)

            Case sender Is ctrCancelar
                ' On a form shown with ShowDialog, setting DialogResult closes it and returns
                ' Cancel to the caller.
                Me.DialogResult = DialogResult.Cancel

        End Select
    End Sub

#End Region

#Region " Controles background "

    ''' <summary>
    ''' Runs on the worker thread and touches no controls. It only builds a request from the form's
    ''' fields and stores the reply in Argumentos for the completion handler.
    ''' </summary>
    Private Sub ctrBackgroundWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        'Recuperamos los argumentos que nos enviaron y casteamos el tipo explícitamente
        Dim Argumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = CType(e.Argument, JALRINIX.Clases.BackgroundWorker.Argumentos)

        ' Any failure, including a bad URI, a transport error or an unexpected reply shape, is
        ' caught and stored in Argumentos, so e.Result is set on every path.
        Try

            'Determinamos la operación que vamos a realizar
            Select Case Argumentos.Operación
                ' The delete body joins UUID, the working branch code, the count code and
                ' UUIDDetalle between fixed key segments.
                Case EliminandoInformación

                    'Realizamos la petición de actualización de la información
                    Argumentos.Resultado = JSON.SendPostRequest(New Uri(Host), ag.kfw & UUID & ag.ket & EstructuraGlobal.SucursalDeTrabajo.Código & ag.kfa & CStr(CódigoConteo) & ag.kfx & UUIDDetalle)

                    'Validamos el resultado de la petición
                    If Argumentos.Resultado Is Nothing OrElse CallByName(Argumentos.Resultado(0)(ag.kew), ag.keq, CallType.Get).ToString = ag.hjr Then
                        ' A missing reply, or a first element whose status field equals the
                        ' marker, is a failure. If a second status field starts with the same
                        ' marker, the server's own message becomes the exception text; otherwise a
                        ' generic message is used.
                        If Argumentos.Resultado IsNot Nothing AndAlso CallByName(Argumentos.Resultado(0)(ag.kew), ag.kex, CallType.Get).ToString.StartsWith(ag.hjr) Then
                            Throw New Exception(CStr(CallByName(Argumentos.Resultado(0)(ag.kep), ag.keq, CallType.Get)))
                        End If
                        Throw New Exception(ag.key)
                    End If

                ' The load body matches the delete body except that FullReturn replaces the line
                ' key.
                Case OtrosUsos1

                    'Realizamos la petición de actualización de la información
                    Argumentos.Resultado = JSON.SendPostRequest(New Uri(Host), ag.kfu & UUID & ag.ket & EstructuraGlobal.SucursalDeTrabajo.Código & ag.kfa & CStr(CódigoConteo) & ag.kfv & CStr(FullReturn))

                    'Validamos el resultado de la petición
                    If Argumentos.Resultado Is Nothing OrElse CallByName(Argumentos.Resultado(0)(ag.kew), ag.keq, CallType.Get).ToString = ag.hjr Then
                        ' Same failure rules as the delete reply: the server message is used when
                        ' it is flagged, otherwise the generic one.
                        If Argumentos.Resultado IsNot Nothing AndAlso CallByName(Argumentos.Resultado(0)(ag.kew), ag.kex, CallType.Get).ToString.StartsWith(ag.hjr) Then
                            Throw New Exception(CStr(CallByName(Argumentos.Resultado(0)(ag.kep), ag.keq, CallType.Get)))
                        End If
                        Throw New Exception(ag.key)
                    End If

            End Select

            'Informamos que la operación se realizó correctamente
            Argumentos.OperaciónCorrecta = True
            ' Reached only when no check threw, so OperaciónCorrecta is True only for a validated
            ' reply.
            e.Result = Argumentos

        Catch ex As Exception

            'Devolvemos la excepción
            Argumentos.Excepción = ex
            ' Stores the exception and failure flags for the completion handler, which reports the
            ' error on the UI thread.
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. On success it clears the modified flag, removes the progress bar and
    ''' unlocks the controls before handling each operation. On failure it restores the same UI
    ''' state and shows the error.
    ''' </summary>
    Private Sub ctrBackgroundWorkerWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        'Recuperamos los argumentos que nos enviaron
        Dim Argumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = CType(e.Result, JALRINIX.Clases.BackgroundWorker.Argumentos)

        'Validamos que la operación se haya ejecutado correctamente y no se haya cancelado
        If Argumentos.OperaciónCorrecta Then

            'Reinicializamos la propiedad que controla el estado de las modificaciones 
            MyBase.Modificado = False

            'Eliminamos el control de progreso
            ChangeProgresoControl(False, True)

            'Desbloqueamos los controles editables
            DesbloquearControles(True)

            Select Case Argumentos.Operación
                ' Removes the grid's selected row, which is the one clicked or chosen with F3. The
                ' count and export state are then refreshed through EndUpdate.
                Case EliminandoInformación

                    'Eliminamos el registro que se ha borrado
                    ctrConsultasGrid.GridDetalle.Rows.Remove(ctrConsultasGrid.GridDetalle.SelectedRows(0))

                    'Actualizamos la leyenda de información
                    ctrConsultasGridEndUpdate(ctrConsultasGrid)

                    'Para que ponte atención en el registro eliminado
                    ctrConsultasGrid.Focus()

                Case OtrosUsos1

                    'Creamos y llenamos la tabla de información
                    Dim Recepción As DataTable = JsonConvert.DeserializeObject(Of DataTable)(CType(JsonConvert.DeserializeObject(CStr(CallByName(Argumentos.Resultado(0)(ag.kep), ag.keq, CallType.Get))), JArray).ToString)

                    ''Agregamos una columna de control
                    Recepción.Columns.Add(New DataColumn With {.ColumnName = ag.kec, .DataType = GetType(String)})
                    ' Adds the action marker as a String column and three Double columns that the
                    ' loop below fills for every row.
                    Recepción.Columns.Add(New DataColumn With {.ColumnName = ag.kfo, .DataType = GetType(Double)})
                    Recepción.Columns.Add(New DataColumn With {.ColumnName = ag.kfp, .DataType = GetType(Double)})
                    Recepción.Columns.Add(New DataColumn With {.ColumnName = ag.kfq, .DataType = GetType(Double)})

                    For Each Registro As DataRow In Recepción.Rows
                        If CanDelete Then
                            ' The marker depends on CanDelete. CellClick ignores cells holding the
                            ' other value, which is how missing delete permission disables
                            ' deleting rows.
                            Registro.Item(ag.kec) = ag.kfd
                        Else
                            Registro.Item(ag.kec) = ag.hen
                        End If

                        'Calculamos el recibido, faltantes y sobrantes
                        Registro.Item(ag.kfo) = CDbl(Registro.Item(ag.kft))
                        Registro.Item(ag.kfp) = CDbl(Registro.Item(ag.kfs))
                        ' Subtracts the two item values through late binding on Object, using the
                        ' Doubles just stored.
                        Registro.Item(ag.kfq) = Registro.Item(ag.kfp) - Registro.Item(ag.kfo)
                    Next

                    ' After binding, the same widths as at initialization are applied, and columns
                    ' 3 to 5 get the numeric display format.
                    ctrConsultasGrid.DataSource = Recepción
                    ctrConsultasGrid.GridDetalle.Columns(0).Width = 90
                    ctrConsultasGrid.GridDetalle.Columns(1).Width = 150
                    ctrConsultasGrid.GridDetalle.Columns(3).Width = 100
                    ctrConsultasGrid.GridDetalle.Columns(4).Width = 100
                    ctrConsultasGrid.GridDetalle.Columns(5).Width = 100
                    ctrConsultasGrid.GridDetalle.Columns(2).Width = ctrConsultasGrid.Width - 540 - ctrConsultasGrid.GridDetalle.RowHeadersWidth
                    ctrConsultasGrid.GridDetalle.Columns(3).DefaultCellStyle.Format = ag.irb
                    ctrConsultasGrid.GridDetalle.Columns(4).DefaultCellStyle.Format = ag.irb
                    ctrConsultasGrid.GridDetalle.Columns(5).DefaultCellStyle.Format = ag.irb
                    ctrConsultasGrid.Focus()
                    ' Resets the wait cursor that Load set.
                    MyBase.Cursor = Cursors.Default

            End Select

        ElseIf Argumentos.HasExcepción Then

            'Validamos si la excepción es de BaseDeDatos
            If TypeOf Argumentos.Excepción Is MySqlException Then

                ChangeNotificación(ag.hts)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                MyBase.Cursor = Cursors.Default

                Mensajes.ShowErrorMessage(DirectCast(Argumentos.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, ag.het, True, Nothing, 0)
            Else

                ChangeNotificación(ag.hts)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                MyBase.Cursor = Cursors.Default

                Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, ag.het, True, Nothing, 0)
            End If

        End If

        ' Runs after both success and failure. When the operation's enum value is 0, the form
        ' resets the database action to NoAction and closes itself.
        Select Case Argumentos.Operación
            Case 0
                DatabaseAcción = DatabaseAcciónEnum.NoAction
                Me.Close()
        End Select

    End Sub

#End Region

End Class
End Namespace
