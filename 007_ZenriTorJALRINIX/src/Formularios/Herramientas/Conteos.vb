' Shows the inventory count queries held on a remote host for the working branch. From this window
' the user can open a count's detail, delete a count or export the list to Excel. Work runs in two
' stages through one BackgroundWorker. When the window is shown, it reads the inventory
' configuration record to get the host and the count UUID. Pressing Enter in the end date then
' sends JSON POST requests built from that UUID, the branch code and the date range. DoWork packs
' each outcome or exception into an Argumentos object, and RunWorkerCompleted fills the grid,
' updates it or reports the error on the UI thread, so the host must be loaded before any search
' or delete.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Módulos.SQLs
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Configuración.Parámetros
Imports ZenriTor.Core.Forms.Controles.ConsultasGrid
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Entrenamiento
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Productos
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Herramientas
''' <summary>
''' The form is driven by the CatalogForm events and by one BackgroundWorker whose operation is
''' chosen by the OperacionesEnum value in the Argumentos it receives.
''' </summary>
Public Class Conteos
    Inherits CatalogForm

    ''' <summary>
    ''' Created and filled inside DoWork during the initial load, then read for ConteoHost and
    ''' ConteoUUID by later requests and by the detail window.
    ''' </summary>
    Private WithEvents objConfiguraciónInventarios As Registro
    ''' <summary>
    ''' Stays Nothing until the initial load succeeds; after that it holds the configured host plus
    ''' a trailing slash and the JSON.ConteoPHPService path, and every request posts to it.
    ''' </summary>
    Private mstrHost As String = Nothing

    Public Sub New()
        InitializeComponent()

        '   Iniciar configuraciones preestablecidas de la ventana
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.95
        ' The height is 95% of the primary screen's working area, so on a 1000-pixel working area
        ' the window is 950 pixels tall.
        Me.StartPosition = FormStartPosition.CenterScreen

        '   Controles a bloquear cuando exista algún proceso ocurriendo
        InicializaControles()
    End Sub
    Private Sub CatalogForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Deshabilitar el botón de exportar mientras no haya información
        ctrExportar.Enabled = False

        '   Iniciar carga
        Cursor = Cursors.WaitCursor

        '   Indicar la clave autorizada y el mostrar los permisos del usuario
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each flag is true only when the user's action parameters for ClaveAutorizada do not
        ' contain the matching parameter; CanDelete later decides whether rows get a delete
        ' marker.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ' Registrar controles a bloquear
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' BloquearControles and DesbloquearControles act on these two containers while the
        ' background worker is running.
        ControlesABloquear.Add(ctrButtonsBar)

        ' Colocar fechas por defecto
        ctrFechaInicial.Value = DateSerial(Now.Year, 1, 1)
        ' The default range runs from January 1 of the current year up to the current moment.
        ctrFechaFinal.Value = Now

        ' Opciones de estados de inventarios
        ctrFullReturn.Items.Add("0. Sin procesar")
        ' The option's list index, 0 to 4, is what gets passed to the detail window as FullReturn,
        ' so the order of these items matters.
        ctrFullReturn.Items.Add("1. Recuperación UUID")
        ctrFullReturn.Items.Add("2. Recupera inventario de productos")
        ctrFullReturn.Items.Add("3. Consulta creada al cual se le asignan los items")
        ctrFullReturn.Items.Add("4. Listo")

        ' Poner el estado procesado
        ctrFullReturn.SelectedIndex = 1

        '   Mostrar la ventana
        Show()
        ' Show and Refresh paint the form before the Shown handler starts the background load.
        Refresh()
    End Sub


    Private Sub CatalogForm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' The variable is always True, so the Select Case below runs the first Case whose
        ' comparison of the active control is true.
        Dim IsTabOrEnter As Boolean = True
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case IsTabOrEnter
                Case ActiveControl Is ctrFechaInicial
                    '   El timepicker solamente captura un KeyPress cuando se presiona el ícono; por lo que se hace por defecto en el Form el Enter
                    ProcessTabKey(True)
                ' Enter in the end date starts the search: the UI is locked and the grid reset,
                ' then OtrosUsos1 is queued, but only if the worker is idle.
                Case ActiveControl Is ctrFechaFinal
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(MensajeBuscandoInformación)
                    Refresh()
                    CleanView()
                    Dim objArgumentos As New Argumentos With {.Operación = OperacionesEnum.OtrosUsos1}
                    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                ' Enter on the status list only moves focus to the next control.
                Case ActiveControl Is ctrFullReturn
                    ProcessTabKey(True)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Loading the configuration runs after the window is visible, so the progress indicator and
    ''' the locked controls show while the record is read.
    ''' </summary>
    Private Sub CatalogForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)
        Refresh()
        CleanView()

        '   Cargar información inicial
        Dim objArgumentos As New Argumentos With {.Operación = OperacionesEnum.CargandoInformación}
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
    End Sub

    ''' <summary>
    ''' Closing is refused while the worker runs, because RunWorkerCompleted would then act on a
    ''' closed form.
    ''' </summary>
    Private Sub CatalogForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        With e
            If ctrBackgroundWorker.IsBusy Then
                .Cancel = True
                Return
            End If

            ' With results loaded, the first close attempt only clears the grid and returns to the
            ' start date; a later attempt with no data source lets the window close.
            If ctrConsultasGrid.GridDetalle.DataSource IsNot Nothing Then
                CleanView()
                ctrFechaInicial.Focus()
                .Cancel = True
            End If
        End With
    End Sub

    Private Sub CatalogForm_DatabaseActionChanged() Handles Me.DatabaseActionChanged
        '   Determinar el cambio en la acción que se va a ejecutar sobre la base de datos
    End Sub

    Private Sub CatalogForm_ToolBarItemActionChange(actionName As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Hidden toolbar items always end up disabled whatever argument is passed, and the Cancel
    ''' button follows the Close item's state.
    ''' </summary>
    Private Sub ChangeBarItemEnabled(Optional ByVal nuevo As Boolean = True,
                                     Optional ByVal cerrar As Boolean = True,
                                     Optional ByVal agregar As Boolean = True,
                                     Optional ByVal editar As Boolean = True,
                                     Optional ByVal eliminar As Boolean = True,
                                     Optional ByVal buscar As Boolean = True,
                                     Optional ByVal imprimir As Boolean = True)
        ctrToolItemSave.Enabled = nuevo
        ctrToolItemClose.Enabled = cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, agregar)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, imprimir)
    End Sub

    ''' <summary>
    ''' Resets the grid to an empty, unsorted and unfiltered state and defines its five display
    ''' columns; it runs before every load so stale rows and totals never stay on screen.
    ''' </summary>
    Private Sub CleanView()
        ctrConsultasGrid.DataSource = Nothing

        ' Reestablecer contadores
        ctrFullReturn.Visible = False
        ctrStatusBarArea5.Text = Nothing
        ctrStatusBarArea5.Visible = False
        ' The status area text and visibility change here, so the bar layout is recalculated to
        ' reflect it.
        ctrStatusBar.RecalcLayout()

        '   Colocar los controles en un estado inicial
        With ctrConsultasGrid
            .ShowTotales = False
            .FrozenColumns = 0
            .FrozenRows = 0
            .Filtro = Nothing
            .SortColumn = Nothing
            .SortDirection = DevComponents.AdvTree.eSortDirection.None
        End With

        '   Establecer las columnas del grid
        Dim Columnas As New List(Of ConsultasGrid.SpecialColumn)
        ' The first column holds the delete marker; CellClick recognizes it by its header text, so
        ' its title must stay unique among the columns.
        Columnas.Add(New ConsultasGrid.SpecialColumn With
                     {
                         .Acumulado = False,
                         .AlineaciónCelda = DataGridViewContentAlignment.MiddleLeft,
                         .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleLeft,
                         .Campo = Conteos_Modificado_campo,
                         .Condición = Nothing,
                         .Expresión = Nothing,
                         .Formato = Nothing,
                         .Ordenable = True,
                         .Tipo = SpecialColumn.SpecialColumnType.Text,
                         .Totalizable = False,
                         .Título = Conteos_Modificado_título
                     })

        ' The second column opens the detail window when clicked.
        Columnas.Add(New ConsultasGrid.SpecialColumn With
                     {
                         .Acumulado = False,
                         .AlineaciónCelda = DataGridViewContentAlignment.MiddleLeft,
                         .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleLeft,
                         .Campo = Conteos_Unamedio_campo,
                         .Condición = Nothing,
                         .Expresión = Nothing,
                         .Formato = Nothing,
                         .Ordenable = True,
                         .Tipo = SpecialColumn.SpecialColumnType.Text,
                         .Totalizable = False,
                         .Título = Conteos_Unamedio_título
                     })
        Columnas.Add(New ConsultasGrid.SpecialColumn With
                     {
                         .Acumulado = False,
                         .AlineaciónCelda = DataGridViewContentAlignment.MiddleCenter,
                         .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleCenter,
                         .Campo = Conteos_Codigo_campo,
                         .Condición = Nothing,
                         .Expresión = Nothing,
                         .Formato = Nothing,
                         .Ordenable = True,
                         .Tipo = SpecialColumn.SpecialColumnType.Text,
                         .Totalizable = False,
                         .Título = Conteos_Codigo_título
                     })
        Columnas.Add(New ConsultasGrid.SpecialColumn With
                     {
                         .Acumulado = False,
                         .AlineaciónCelda = DataGridViewContentAlignment.MiddleCenter,
                         .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleCenter,
                         .Campo = Conteos_FechaAquiModificado_campo,
                         .Condición = Nothing,
                         .Expresión = Nothing,
                         .Formato = Nothing,
                         .Ordenable = True,
                         .Tipo = SpecialColumn.SpecialColumnType.Text,
                         .Totalizable = False,
                         .Título = Conteos_FechaAquiModificado_campo
                     })
        Columnas.Add(New ConsultasGrid.SpecialColumn With
                     {
                         .Acumulado = False,
                         .AlineaciónCelda = DataGridViewContentAlignment.MiddleCenter,
                         .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleCenter,
                         .Campo = Conteos_Acción_campo,
                         .Condición = Nothing,
                         .Expresión = Nothing,
                         .Formato = Nothing,
                         .Ordenable = True,
                         .Tipo = SpecialColumn.SpecialColumnType.Text,
                         .Totalizable = False,
                         .Título = Conteos_Acción_campo
                     })
        ' Widths are set by position after the columns are created, in the order they were added
        ' to the list above.
        ctrConsultasGrid.InicializaColumnas(Columnas)
        ctrConsultasGrid.GridDetalle.Columns(0).Width = 90
        ctrConsultasGrid.GridDetalle.Columns(1).Width = 90
        ctrConsultasGrid.GridDetalle.Columns(2).Width = 80
        ctrConsultasGrid.GridDetalle.Columns(3).Width = 100
        ' The last column takes the space left over: with a grid 900 pixels wide and 41-pixel row
        ' headers, it gets 900 - 360 - 41 = 499 pixels.
        ctrConsultasGrid.GridDetalle.Columns(4).Width = ctrConsultasGrid.Width - 90 - 90 - 80 - 100 - ctrConsultasGrid.GridDetalle.RowHeadersWidth
    End Sub

    Private Sub CatalogForm_BeginUpdate(sender As Object) Handles ctrConsultasGrid.BeginUpdate
        ' Export stays disabled while the grid is refilling, so it never reads a partial table.
        ctrExportar.Enabled = False
        ChangeNotificación(MensajeCargandoInformación)
    End Sub

    Private Sub CatalogForm_EndUpdate(sender As Object) Handles ctrConsultasGrid.EndUpdate
        ' Export is enabled only when there is a bound source with at least one row.
        ctrExportar.Enabled = ctrConsultasGrid.GridDetalle.DataSource IsNot Nothing AndAlso ctrConsultasGrid.GridDetalle.Rows.Count > 0

        ' The status text is the row count followed by the Conteos_Total suffix; for example, 12
        ' rows show "12" plus that text.
        ctrStatusBarArea5.Text = ctrConsultasGrid.GridDetalle.Rows.Count & Conteos_Total
        ctrStatusBarArea5.Visible = True
        ctrStatusBar.RecalcLayout()
        ' The status list is shown only when there are rows, because it only affects detail
        ' windows opened from a row.
        ctrFullReturn.Visible = ctrConsultasGrid.GridDetalle.DataSource IsNot Nothing AndAlso ctrConsultasGrid.GridDetalle.Rows.Count > 0
        ChangeNotificación(MensajeListoInformación)
    End Sub

    ''' <summary>
    ''' Acts on the column's header text, not its index: the marker column triggers a delete
    ''' confirmation, and the second column opens the detail window.
    ''' </summary>
    Private Sub CatalogForm_CellClick(sender As Object, rowIndex As Integer, columnIndex As Integer, columnType As SpecialColumn.SpecialColumnType) Handles ctrConsultasGrid.CellClick
        Dim frmDetalle As ConteosDetalle
        If rowIndex >= 0 AndAlso columnIndex >= 0 Then
            '   Columnas normales
            If ctrConsultasGrid.GridDetalle.Columns(columnIndex).HeaderText = Conteos_Modificado_título AndAlso
               ctrConsultasGrid.GridDetalle.Rows(rowIndex).Cells(columnIndex).Value <> Nothing Then
                ' The confirmation text ends with the row's count code, read from the bound row.
                Select Case Mensajes.ShowEliminarRegistro(Conteos_Confirmar_eliminar & ctrConsultasGrid.GridDetalle.Rows(rowIndex).DataBoundItem(Conteos_Codigo_campo), Me, 0).Resultado
                    Case DialogResult.Yes
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(MensajeEliminandoInformación)
                        Refresh()

                        Dim objArgumentos As New Argumentos With {.Operación = OperacionesEnum.EliminandoInformación}
                        ' The delete request in DoWork reads the code from the first selected row,
                        ' not from rowIndex.
                        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                End Select
            ElseIf ctrConsultasGrid.GridDetalle.Columns(columnIndex).HeaderText = Conteos_Unamedio_título Then
                frmDetalle = New ConteosDetalle
                With frmDetalle
                    .ClaveAutorizada = ClaveAutorizada
                    .Parámetros = Parámetros
                    .HelpId = HelpId
                    .DatabaseAcción = DatabaseAcciónEnum.Seleccionar
                    .Host = mstrHost
                    .UUID = objConfiguraciónInventarios.ConteoUUID
                    .CódigoConteo = ctrConsultasGrid.GridDetalle.Rows(rowIndex).DataBoundItem(Conteos_Codigo_campo)
                    ' The detail window receives the same host and UUID this form uses, plus the
                    ' index of the chosen status option.
                    .FullReturn = ctrFullReturn.SelectedIndex

                    ' Mostrar ventana
                    .ShowDialog(Me)
                    ' The detail window is modal, so it is disposed right after the user closes
                    ' it.
                    .Dispose()
                    frmDetalle = Nothing
                End With
            End If
        End If
    End Sub

    Private Sub CatalogForm_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrConsultasGrid.KeyDown
        ' The shortcuts need a selected row, because they act on the first selected row.
        If ctrConsultasGrid.GridDetalle.SelectedRows.Count = 0 Then Return
        If e.KeyCode = Keys.F3 Then
            ' F3 behaves like a click on column 0, the delete marker, and F4 like a click on
            ' column 1, the detail column.
            CatalogForm_CellClick(ctrConsultasGrid, ctrConsultasGrid.GridDetalle.SelectedRows(0).Index, 0, SpecialColumn.SpecialColumnType.Text)
        ElseIf e.KeyCode = Keys.F4 Then
            CatalogForm_CellClick(ctrConsultasGrid, ctrConsultasGrid.GridDetalle.SelectedRows(0).Index, 1, SpecialColumn.SpecialColumnType.Text)
        End If
    End Sub


    Private Sub CatalogForm_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrExportar.Click
        ' Sender is late-bound here; a disabled control does nothing, even when this handler is
        ' called directly.
        If Not sender.Enabled Then Return

        Select Case True
            Case sender Is ctrExportar
                ChangeNotificación(MensajeExportandoInformación)
                Cursor = Cursors.WaitCursor
                Refresh()

                '   Exportar información
                Dim tblDatos As DataTable = ctrConsultasGrid.GridDetalle.DataSource.Copy
                tblDatos.Rows.Clear()

                For Each objFila As DataRow In ctrConsultasGrid.GridDetalle.DataSource.Rows
                    tblDatos.ImportRow(objFila)
                Next

                ' Remover columnas de control
                tblDatos.Columns.Remove(Conteos_Modificado_campo)
                tblDatos.Columns.Remove(Conteos_Unamedio_campo)
                tblDatos.Columns.Remove(Conteos_DateAction_campo)
                tblDatos.Columns.Remove(Conteos_FechaUltimoMovimiento_campo)
                tblDatos.Columns.Remove(Conteos_TipoAcción_campo)
                tblDatos.Columns.Item(Conteos_Codigo_campo).ColumnName = Conteos_Codigo_título

                Dim frmExportar As New Utilerías.ExportarExcel With {.TipoExportación = ZenriTor.Core.Office.Excel.TipoExportaciónEnum.Excel, .Datos = tblDatos}
                frmExportar.ShowDialog(Me)
                frmExportar.Dispose()
                tblDatos = Nothing

                ChangeNotificación(MensajeListoInformación)
                Cursor = DefaultCursor
                Refresh()
                ctrConsultasGrid.Focus()
                Return
            ' Setting DialogResult ends the form the same way a dialog cancel does.
            Case sender Is ctrCancelar
                DialogResult = DialogResult.Cancel
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Every outcome, success or exception, is stored in the Argumentos and returned through
    ''' e.Result, so RunWorkerCompleted always gets a result and no exception leaves this handler.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArgumentos As Argumentos = e.Argument
        Try
            Select Case objArgumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    objConfiguraciónInventarios = New Registro
                    ' Reads the inventory configuration record, which supplies the host and the
                    ' count UUID used by every later request.
                    objConfiguraciónInventarios.FillRecord(Nothing)

                Case OperacionesEnum.OtrosUsos1
                    ' The first request asks the host for the name of the query identified by the
                    ' UUID; the property read from the first result element is named by the
                    ' resource ag.keq.
                    objArgumentos.Resultado = JSON.SendPostRequest(New Uri(mstrHost), SolicituData_InventarioConsultaNombre & objConfiguraciónInventarios.ConteoUUID)

                    ' Verificar si se encontró la consulta en la máquina de la sucursal
                    If objArgumentos.Resultado IsNot Nothing AndAlso CallByName(objArgumentos.Resultado(0)(NoData_MsgResult), Global.ZenriTor.JALRINIX.My.Resources.ag.keq, CallType.Get) = NoData_NombreCompletoUUID & objConfiguraciónInventarios.ConteoUUID Then
                        ' Si lo anterior es correcto, cargar la información
                        objArgumentos.Resultado = JSON.SendPostRequest(New Uri(mstrHost), SolicituData_InventarioConsulta & objConfiguraciónInventarios.ConteoUUID &
                                                                       SolicituData_InventarioConsulta_Sucursal & EstructuraGlobal.SucursalDeTrabajo.Código &
                                                                       SolicituData_InventarioConsulta_ProductoFechaInicial & ctrFechaInicial.Value.ToString(FormatoFechaBD) &
                                                                       SolicituData_InventarioConsulta_ProductoFechaFinal & ctrFechaFinal.Value.ToString(FormatoFechaBD))

                        ' The response counts as an error when its code equals TAG_MsgCode; the
                        ' server's message is raised when the property named by ag.kex starts with
                        ' that tag, otherwise a generic unknown-error message is raised.
                        If objArgumentos.Resultado Is Nothing OrElse CallByName(objArgumentos.Resultado(0)(NoData_MsgCode), Global.ZenriTor.JALRINIX.My.Resources.ag.keq, CallType.Get).ToString = TAG_MsgCode Then
                            If CallByName(objArgumentos.Resultado(0)(NoData_MsgCode), Global.ZenriTor.JALRINIX.My.Resources.ag.kex, CallType.Get).ToString.StartsWith(TAG_MsgCode) Then
                                Throw New Exception(CallByName(objArgumentos.Resultado(0)(NoData_MsgResult), Global.ZenriTor.JALRINIX.My.Resources.ag.keq, CallType.Get))
                            End If
                            Throw New Exception(NoData_MsgErrorDesconocido)
                        End If
                    Else
                        ' A name mismatch is treated as a failure too, using the same rule for
                        ' choosing between the server's message and the generic one.
                        If CallByName(objArgumentos.Resultado(0)(NoData_MsgCode), Global.ZenriTor.JALRINIX.My.Resources.ag.kex, CallType.Get).ToString.StartsWith(TAG_MsgCode) Then
                            Throw New Exception(CallByName(objArgumentos.Resultado(0)(NoData_MsgResult), Global.ZenriTor.JALRINIX.My.Resources.ag.keq, CallType.Get))
                        End If
                        Throw New Exception(NoData_MsgErrorDesconocido)
                    End If

                Case OperacionesEnum.EliminandoInformación

                    '   ELIMINAR ELEMENTOS
                    objArgumentos.Resultado = JSON.SendPostRequest(New Uri(mstrHost), SolicituData_InventarioConsultaEliminar & objConfiguraciónInventarios.ConteoUUID &
                                                                   SolicituData_InventarioConsulta_Sucursal & EstructuraGlobal.SucursalDeTrabajo.Código &
                                                                   SolicituData_InventarioConsulta_Producto & ctrConsultasGrid.GridDetalle.Rows(ctrConsultasGrid.GridDetalle.SelectedRows(0).Index).DataBoundItem(Conteos_Codigo_campo))

                    ' Verificar el resultado de la operación en la máquina de la sucursal
                    If objArgumentos.Resultado Is Nothing OrElse CallByName(objArgumentos.Resultado(0)(NoData_MsgCode), Global.ZenriTor.JALRINIX.My.Resources.ag.keq, CallType.Get).ToString = TAG_MsgCode Then
                        If CallByName(objArgumentos.Resultado(0)(NoData_MsgCode), Global.ZenriTor.JALRINIX.My.Resources.ag.kex, CallType.Get).ToString.StartsWith(TAG_MsgCode) Then
                            Throw New Exception(CallByName(objArgumentos.Resultado(0)(NoData_MsgResult), Global.ZenriTor.JALRINIX.My.Resources.ag.keq, CallType.Get))
                        End If
                        Throw New Exception(NoData_MsgErrorDesconocido)
                    End If

            End Select

            ' Regresa los valores a la ventana principal para manipularlo en el evento completado
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos
        Catch objException As Exception
            objArgumentos.Excepción = objException
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so it finishes each operation's grid and control updates and shows
    ''' any error stored by DoWork.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim objArgumentos As Argumentos = e.Result
        If objArgumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            ' cargar lista
            Select Case objArgumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    ' Si el host no está registrado detener el proceso de sincronización
                    If objConfiguraciónInventarios.ConteoHost = Nothing OrElse objConfiguraciónInventarios.ConteoUUID = Nothing Then
                        ChangeNotificación(MensajeListoInformación)
                        Cursor = Cursors.Default

                        ' Mostar mensaje de error no especificado
                        Mensajes.Show(Conteos_Error_Config, Me, Conteos_Error_Config_titulo, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                        DatabaseAcción = DatabaseAcciónEnum.SinAcción
                        Close()
                        Exit Sub
                    End If

                    ' Regisrar información de la matriz
                    mstrHost = objConfiguraciónInventarios.ConteoHost
                    ' The slash is added only when missing, so a host already ending with a slash
                    ' gets just the service path and never a doubled slash.
                    If Not mstrHost.EndsWith(http_SlashEnding) Then mstrHost = mstrHost & http_SlashEnding
                    mstrHost = mstrHost & JSON.ConteoPHPService

                    ' No hay modificaciones
                    Modificado = False
                    ctrFechaInicial.Focus()
                    ChangeNotificación(MensajeListoInformación)
                    Cursor = Cursors.Default
                    ' A successful load returns here, so it never reaches the closing check at the
                    ' end of this method.
                    Return

                Case OperacionesEnum.OtrosUsos1
                    ' Sincronización de información
                    '   ACTUALIZAR ELEMENTOS
                    Dim tblDatos As DataTable = Stimulsoft.Base.Json.JsonConvert.DeserializeObject(Of DataTable)(CType(Stimulsoft.Base.Json.JsonConvert.DeserializeObject(CStr(CallByName(objArgumentos.Resultado(0)(NoData_MsgResult), Global.ZenriTor.JALRINIX.My.Resources.ag.keq, CallType.Get))), Stimulsoft.Base.Json.Linq.JArray).ToString)
                    ' These four string columns hold only display values computed below; the
                    ' export removes the first two.
                    tblDatos.Columns.Add(New DataColumn With {.ColumnName = Conteos_Modificado_campo, .DataType = GetType(String)})
                    tblDatos.Columns.Add(New DataColumn With {.ColumnName = Conteos_Unamedio_campo, .DataType = GetType(String)})
                    tblDatos.Columns.Add(New DataColumn With {.ColumnName = Conteos_FechaAquiModificado_campo, .DataType = GetType(String)})
                    tblDatos.Columns.Add(New DataColumn With {.ColumnName = Conteos_Acción_campo, .DataType = GetType(String)})

                    For Each objFila As DataRow In tblDatos.Rows
                        If Me.CanDelete Then
                            ' The marker text is set only for users allowed to delete; a Nothing
                            ' cell makes CellClick skip the delete confirmation.
                            objFila(Conteos_Modificado_campo) = "Existe"
                        Else
                            objFila(Conteos_Modificado_campo) = Nothing
                        End If
                        objFila(Conteos_Unamedio_campo) = Conteos_Nohayinternet
                        ' The raw last-movement value is converted to a date and shown in the
                        ' system format; a value that cannot be converted throws here.
                        objFila(Conteos_FechaAquiModificado_campo) = CDate(objFila(Conteos_FechaUltimoMovimiento_campo)).ToString(FormatoFechaSistema)
                        ' Action type "0" shows the delete label and "1" the query label; any
                        ' other value leaves the action cell empty.
                        If objFila(Conteos_TipoAcción_campo) = "0" Then
                            objFila(Conteos_Acción_campo) = Conteos_AccionEliminar
                        ElseIf objFila(Conteos_TipoAcción_campo) = "1" Then
                            objFila(Conteos_Acción_campo) = Conteos_AccionConsultar
                        End If
                    Next
                    ctrConsultasGrid.DataSource = tblDatos

                    ' modificar opciones de visualización del grid
                    ctrConsultasGrid.GridDetalle.Columns(0).Width = 90
                    ctrConsultasGrid.GridDetalle.Columns(1).Width = 90
                    ctrConsultasGrid.GridDetalle.Columns(2).Width = 80
                    ctrConsultasGrid.GridDetalle.Columns(3).Width = 100
                    ctrConsultasGrid.GridDetalle.Columns(4).Width = ctrConsultasGrid.Width - 90 - 90 - 80 - 100 - ctrConsultasGrid.GridDetalle.RowHeadersWidth

                    ctrConsultasGrid.Focus()
                Case OperacionesEnum.EliminandoInformación
                    ' The server has already confirmed the delete, so only the selected row is
                    ' removed locally instead of reloading the list.
                    ctrConsultasGrid.GridDetalle.Rows.Remove(ctrConsultasGrid.GridDetalle.SelectedRows(0))
                    ' Reusing the EndUpdate handler refreshes the row count, the export button and
                    ' the status list after the removal.
                    CatalogForm_EndUpdate(ctrConsultasGrid)
                    ctrConsultasGrid.Focus()
            End Select
        Else
            '   Notificar el error
            If objArgumentos.HasExcepción Then
                ' MySQL errors go to the ShowErrorMessage overload for that exception type; other
                ' exceptions use the general one, and both first restore the controls and cursor.
                If TypeOf objArgumentos.Excepción Is MySqlException Then
                    ChangeNotificación(MensajeListoInformación)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default

                    ShowErrorMessage(CType(objArgumentos.Excepción, MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else
                    ChangeNotificación(MensajeListoInformación)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default

                    ShowErrorMessage(objArgumentos.Excepción, Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                End If
            End If
        End If

        ' Only a failed initial load gets here, because the success paths return or exit earlier,
        ' so a load error closes the window.
        If objArgumentos.Operación = OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.SinAcción
            Close()
        End If
    End Sub
End Class
End Namespace
