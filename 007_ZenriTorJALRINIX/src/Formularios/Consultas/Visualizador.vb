Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Formularios.Utilerías
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports Enumeraciones = ZenriTor.Core.Database.Enumeraciones

Namespace Formularios.Consultas
Public Class Visualizador

#Region "Propiedades"

    ''' <summary>
    ''' Must be set before the form is shown.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Comunes.Consultas.Registro

#End Region
#Region "Variables"

    ''' <summary>
    ''' The suffix for Módulo and Código is appended on Load.
    ''' </summary>
    Public CarpetaRegEdit As String = "LAYOUT"
    Dim objFiltroReturn As New FiltrosReturn

#End Region
#Region "Constructor"

    Public Sub New()

        'Inicializamos los controles del Formulario
        InitializeComponent()

        'Leemos el tamaño del formulario desde las configuraciones del sistema
        Dim intAncho As Integer = CInt(Screen.FromControl(SistemaConfiguracion).WorkingArea.Width * 0.95)
        Dim intAlto As Integer = CInt(Screen.FromControl(SistemaConfiguracion).WorkingArea.Height * 0.95)
        Me.Size = New Size(intAncho, intAlto)
        ' Overrides the CenterParent set by the designer.
        Me.StartPosition = FormStartPosition.CenterScreen

        'Inicializamos los componentes del Formulario Catálogo
        MyBase.InicializaControles()

    End Sub

    Private Sub Visualizador_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Inicialmente la exportación se encuentra inhabilitada
        ctrExportar.Enabled = False

        'Mostramos el nombre del Reporte en la Barra de Estado
        If objRegistro.Nombre.Length > 40 Then
            Me.ctrStatusBarRegistro.Text = objRegistro.Nombre.Substring(0, 40) & "..."
        Else
            Me.ctrStatusBarRegistro.Text = objRegistro.Nombre
        End If

        Me.ctrStatusBarRegistro.Visible = True
        Me.ctrStatusBar.RecalcLayout()

        'Verificamos si el Reporte debe usar Paginación
        Me.ctrPaginationControl.Visible = objRegistro.UsarPaginación

        'Actualizamos el registro de Configuraciones de Windows
        CarpetaRegEdit = CarpetaRegEdit & objRegistro.Módulo & objRegistro.Código.ToString("")

        'Establecemos el total de resultados que va a mostrar el Paginador
        Me.ctrPaginationControl.ChangeRango(4)

        'Identificamos a los controles que serán afectados por Bloqueo de la Interfaz
        Me.Cursor = Cursors.WaitCursor
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' A permission parameter that is present denies the action; the flag is the negation of
        ' Contains.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        Me.Show()
        Me.Refresh()

    End Sub
    Private Sub Visualizador_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The form stays locked while the XML schema is read and the columns are built.
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        'Ejecutamos todas aquellas tareas que requieren tiempo
        InicializaEsquemaConsulta()

        'Al finalizar desbloqueamos la forma
        Me.DesbloquearControles(True)
        Me.ChangeProgresoControl(False, True)
        Me.ChangeNotificación("Preparado.")
        Me.Cursor = Cursors.Default

        'Ejecutamos la consulta hasta el final de la carga del formulario para evitar parpadeos
        Me.ctrFiltros.PerformClick()

    End Sub
    Private Sub Visualizador_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        'Verificamos que el proceso en Background Worker no se encuentre en ejecución
        If Me.ctrBackgroundWorker.IsBusy Then
            ' Closing is refused while the background worker is running.
            e.Cancel = True
            Exit Sub
        End If

        If MyBase.Modificado Then

            'Verificamos si desea cerrar el Formulario con Cambios No Guardados
            If Mensajes.ShowNotSaveMessage(Me).Resultado <> DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If

        End If

        'Verificamos que no se esté cargando información
        If Me.ctrConsultasGrid.DataSource IsNot Nothing Then

            'No se puede cerrar el Formulario, hasta eliminar el DataSource que está cargado
            Me.ctrConsultasGrid.DataSource = Nothing

            'Volvemos a ejecutar la consulta actual
            Me.ctrFiltros.PerformClick()

            'Si se siguen cargando los datos, cancelamos el formulario
            If Me.ctrConsultasGrid.DataSource IsNot Nothing Then
                ' Closing goes ahead only if the filter dialog left no data loaded. Picking a new
                ' filter there keeps the form open.
                e.Cancel = True
                Exit Sub
            End If

        End If

        'Actualizamos las configuraciones de las columnas
        For Each itColumn As DataGridViewColumn In Me.ctrConsultasGrid.GridDetalle.Columns
            ' Saved under HeaderText, but read back under Título, so the two must stay equal for a
            ' width to survive.
            Core.Funciones.Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & CarpetaRegEdit, itColumn.HeaderText & "_Ancho", itColumn.Width)
        Next

    End Sub
    Private Sub Visualizador_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub
    Private Sub Visualizador_ToolBarItemActionChange(Text As String) Handles MyBase.ToolBarItemActionChange

    End Sub
    Private Sub ActualizaBarraHerramientas(Optional blSave As Boolean = True,
                   Optional blClose As Boolean = True,
                   Optional blNew As Boolean = True,
                   Optional blEdit As Boolean = True,
                   Optional blDelete As Boolean = True,
                   Optional blSearch As Boolean = True,
                   Optional blPrint As Boolean = True)

        Me.ctrToolItemSave.Enabled = blSave
        Me.ctrToolItemClose.Enabled = blClose
        ' The Exit button follows the Close toolbar item.
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        ' Hidden toolbar items are always disabled, whatever flag is passed.
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, blNew)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, blEdit)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, blDelete)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, blSearch)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, blPrint)

    End Sub

#End Region
#Region "Métodos Privados"

    Private Sub InicializaEsquemaConsulta()

        'Si el registro no tiene consulta, no hay esquema que leer
        If objRegistro.Consulta = "" Then Exit Sub

        'Leemos el Esquema del Registro
        Dim objXML As New Core.Funciones.XML
        objXML.LeerXML(objRegistro.Consulta)

        'Establecemos los Atributos de la Consulta
        For Each objAtributo As Core.Funciones.XML.Atributo In objXML.Nodos.Item(0).Atributos
            Select Case objAtributo.Nombre
                Case "Totales"
                    Me.ctrConsultasGrid.ShowTotales = CBool(objAtributo.Valor)
                Case "ColumnasPermanentes"
                    Me.ctrConsultasGrid.FrozenColumns = CInt(objAtributo.Valor)
                Case "RegistrosPermanentes"
                    Me.ctrConsultasGrid.FrozenRows = CInt(objAtributo.Valor)
                Case "CampoFiltro"
                    Me.ctrConsultasGrid.Filtro = CStr(objAtributo.Valor)
                Case "CampoOrden"
                    Me.ctrConsultasGrid.SortColumn = CStr(objAtributo.Valor)
                Case "SentidoOrden"
                    ' The direction is stored as a number and cast to eSortDirection.
                    Me.ctrConsultasGrid.SortDirection = CType(CInt(objAtributo.Valor), eSortDirection)
            End Select
        Next

        'Leemos las Propiedades de cada una de las Columnas
        Dim lstColumnas As New List(Of ConsultasGrid.SpecialColumn)
        ' Each child of the first Columnas node (as the designer's ConsultasGridEditor writes it) becomes a column, in document order.
        For Each objNodo As Core.Funciones.XML.Nodo In objXML.FindFirstNodo("Columnas", Nothing, True).Nodos
            Dim objSpecialColumn As New ConsultasGrid.SpecialColumn

            'Obtenemos las propiedades de la columna
            For Each objAtributo As Core.Funciones.XML.Atributo In objNodo.Atributos
                Select Case objAtributo.Nombre
                    Case "Acumulado"
                        objSpecialColumn.Acumulado = CBool(objAtributo.Valor)
                    Case "AlineaciónCelda"
                        objSpecialColumn.AlineaciónCelda = CType(objAtributo.Valor, DataGridViewContentAlignment)
                    Case "AlineaciónEncabezado"
                        objSpecialColumn.AlineaciónEncabezado = CType(objAtributo.Valor, DataGridViewContentAlignment)
                    Case "Campo"
                        objSpecialColumn.Campo = CStr(objAtributo.Valor)
                    Case "Condición"
                        objSpecialColumn.Condición = CStr(objAtributo.Valor)
                    Case "Expresión"
                        objSpecialColumn.Expresión = CStr(objAtributo.Valor)
                    Case "Formato"
                        objSpecialColumn.Formato = CStr(objAtributo.Valor)
                    Case "Ordenable"
                        objSpecialColumn.Ordenable = CBool(objAtributo.Valor)
                    Case "Tipo"
                        objSpecialColumn.Tipo = CType(objAtributo.Valor, ConsultasGrid.SpecialColumn.SpecialColumnType)
                    Case "Totalizable"
                        objSpecialColumn.Totalizable = CBool(objAtributo.Valor)
                    Case "Título"
                        objSpecialColumn.Título = CStr(objAtributo.Valor)
                End Select

            Next

            'Obtenemos el ancho desde el Registro del sistema
            objSpecialColumn.Ancho = CInt(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & CarpetaRegEdit, objSpecialColumn.Título & "_Ancho", 100))

            'Agregamos la columna
            lstColumnas.Add(objSpecialColumn)

        Next
        'Inicializamos las Columnas del Reporte
        Me.ctrConsultasGrid.InicializaColumnas(lstColumnas)

    End Sub
    Private Sub ctrGrid_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ctrConsultasGrid.PreviewKeyDown

        'Identificamos las teclas especiales
        Select Case e.KeyCode

            Case Keys.Up

                'Recorremos la página anterior
                If Me.ctrConsultasGrid.GridDetalle.SelectedRows.Count <> 0 Then
                    If Me.ctrConsultasGrid.GridDetalle.SelectedRows(0).Index = 0 Then
                        ' Up on the first row moves to the previous page and selects its first
                        ' row.
                        If Me.ctrPaginationControl.PreviousPage Then
                            Me.ctrConsultasGrid.GridDetalle.CurrentCell = Me.ctrConsultasGrid.GridDetalle.Rows(0).Cells(0)
                        End If
                    End If
                End If

                'Establecemos el foco en la Grilla
                Me.ctrConsultasGrid.Focus()

            Case Keys.Down

                'Recorremos la página posterior
                If Me.ctrConsultasGrid.GridDetalle.SelectedRows.Count <> 0 Then
                    If Me.ctrConsultasGrid.GridDetalle.SelectedRows(0).Index = Me.ctrConsultasGrid.GridDetalle.Rows.Count - 1 Then
                        ' Down on the last row moves to the next page and selects its first row.
                        If Me.ctrPaginationControl.NextPage Then
                            Me.ctrConsultasGrid.GridDetalle.CurrentCell = Me.ctrConsultasGrid.GridDetalle.Rows(0).Cells(0)
                        End If
                    End If
                End If

                'Establecemos el foco en la Grilla
                Me.ctrConsultasGrid.Focus()

            Case Keys.PageUp

                'Recorremos la primera página
                If Me.ctrConsultasGrid.GridDetalle.SelectedRows.Count <> 0 Then
                    If Me.ctrConsultasGrid.GridDetalle.SelectedRows(0).Index = 0 Then
                        ' Ctrl+PageUp on the first row jumps to the first page; plain PageUp goes
                        ' back one page.
                        If e.Control Then
                            Me.ctrPaginationControl.FirstPage()
                        Else
                            Me.ctrPaginationControl.PreviousPage()
                        End If
                    End If
                End If

                'Establecemos el foco en la Grilla
                Me.ctrConsultasGrid.Focus()

            Case Keys.PageDown

                'Recorremos la última página
                If e.Control Then
                    ' Ctrl+PageDown jumps to the last page whatever row is selected.
                    Me.ctrPaginationControl.LastPage()
                Else
                    If Me.ctrConsultasGrid.GridDetalle.SelectedRows.Count <> 0 Then
                        If Me.ctrConsultasGrid.GridDetalle.SelectedRows(0).Index = Me.ctrConsultasGrid.GridDetalle.Rows.Count - 1 Then
                            Me.ctrPaginationControl.NextPage()
                        Else
                            If Me.ctrConsultasGrid.GridDetalle.SelectedRows.Count <> 0 Then
                                Me.ctrConsultasGrid.GridDetalle.CurrentCell = Me.ctrConsultasGrid.GridDetalle.Rows(0).Cells(0)
                            End If
                        End If
                    End If
                End If

                'Establecemos el foco en la Grilla
                Me.ctrConsultasGrid.Focus()

        End Select

    End Sub
    Private Sub ctrGrid_BeginUpdate(sender As Object) Handles ctrConsultasGrid.BeginUpdate
        Me.ChangeNotificación("Inicializando columnas especiales...")
    End Sub
    Private Sub ctrGrid_EndUpdate(sender As Object) Handles ctrConsultasGrid.EndUpdate
        Me.ChangeNotificación("Preparado.")
    End Sub
    Private Sub ctrPaginationControl_PáginaChanged(sender As Object, Página As Integer, RangoInicial As Integer, RangoFinal As String) Handles ctrPaginationControl.PáginaChanged

        'Ejecutamos todas aquellas tareas que requieren tiempo
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        'Obtenemos los Datos de Inicio y Fin del registro parcial
        Dim strSentencia As String = Funciones.GetSentenciaSelect(objFiltroReturn.ConsultaSql, objFiltroReturn.Parámetros, Enumeraciones.ServidoresEnum.MySQL, True)
        If Me.objRegistro.UsarPaginación Then
            ' Drop a trailing semicolon first; otherwise the appended LIMIT would fall after the
            ' end of the statement.
            If strSentencia.EndsWith(";") Then strSentencia = strSentencia.Remove(strSentencia.Length - 1)
            ' RangoFinal is appended verbatim, so it must already be valid MySQL LIMIT syntax.
            strSentencia = strSentencia & " LIMIT " & RangoFinal
        End If

        'Obtenemos la información del registro parcial
        Dim dtsDatos As DataTable = Funciones.EjecutarConsulta(EstructuraGlobal.MySqlConexión, strSentencia, , objFiltroReturn.Parámetros)
        Me.ctrConsultasGrid.DataSource = dtsDatos

        'Verificamos la carga de datos y actualizamos el formulario
        Me.ctrExportar.Enabled = dtsDatos IsNot Nothing AndAlso dtsDatos.Rows.Count > 0

        'Al finalizar desbloqueamos la forma
        Me.DesbloquearControles(True)
        Me.ChangeProgresoControl(False, True)
        Me.ChangeNotificación("Preparado.")
        Me.Cursor = Cursors.Default
        Me.ctrConsultasGrid.Focus()

    End Sub
    Private Sub ctrFiltros_Click(sender As Object, e As EventArgs) Handles ctrFiltros.Click,
                                                                           ctrExportar.Click,
                                                                           ctrCancelar.Click

        'Si no está habilitado el botón, no realizamos ninguna acción
        If Not sender.Enabled Then Exit Sub

#Region "< Botones del Nivel :: 5 Arriba >"
        ' Dispatch by which button raised the event.
        Select Case True
            Case sender Is Me.ctrFiltros
                Me.ctrRegistroFiltro.Visible = False
                Me.ctrFechaFiltro.Visible = False
                Me.ctrRegistroFiltro.Text = ""
                Me.ctrFechaFiltro.Text = ""

                'Creamos el objeto y establecemos las propiedades para que lo utilize la siguiente aplicación
                Dim objFiltroReturnIn As New FiltrosReturn

                'Mostramos la ventana de filtros
                objFiltroReturnIn = CType(EjecutaAplicación(AplicacionesEnum.CONFILTRO, "", Me, Nothing, False, New Referencias With {.Objeto = objRegistro.Módulo, .ObjetoAdicional = objRegistro.Tipo}), FiltrosReturn)

                'Verificamos si se realizó un filtrado
                If objFiltroReturnIn.ConsultaSql = "" Then

                    'Si no hay información cargada, cerramos el formulario
                    If Me.ctrConsultasGrid.DataSource Is Nothing Then
                        Me.Close()
                        Exit Sub
                    End If

                Else

                    'Simplemente desenlazamos la tabla desde la grilla
                    Me.ctrConsultasGrid.DataSource = Nothing

                    ' Fields are copied into the long-lived objFiltroReturn, because the page
                    ' handler rebuilds every page's SQL from it.
                    With objFiltroReturn
                        .ConsultaInicial = objFiltroReturnIn.ConsultaInicial
                        .ConsultaSql = objFiltroReturnIn.ConsultaSql
                        .Parámetros = objFiltroReturnIn.Parámetros
                        .FechaFinal = objFiltroReturnIn.FechaFinal
                        .FechaInicial = objFiltroReturnIn.FechaInicial
                        .RegistroFinal = objFiltroReturnIn.RegistroFinal
                        .RegistroInicial = objFiltroReturnIn.RegistroInicial
                    End With

                    With objFiltroReturn
                        'Establemos el Rango Inicial
                        If .RegistroInicial <> "" Then
                            Me.ctrRegistroFiltro.Text = "REGISTROS: Desde " & _
                                                        .RegistroInicial & _
                                                        "<br/> "
                        End If

                        'Establecemos el Rango Final
                        If .RegistroFinal <> "" AndAlso .RegistroFinal <> .RegistroInicial Then
                            Me.ctrRegistroFiltro.Text = Me.ctrRegistroFiltro.Text & _
                                                        "hasta " & _
                                                        .RegistroFinal & _
                                                        "<br/> "
                        End If

                        'Establecemos las fechas iniciales
                        If .FechaInicial <> "" Then
                            Me.ctrFechaFiltro.Text = "FECHAS: Vencimiento del " & _
                                                     .FechaInicial & _
                                                     "<br/> "
                        End If

                        'Establecemos las fechas finales
                        If .FechaFinal <> "" AndAlso .FechaFinal <> .FechaInicial Then
                            Me.ctrFechaFiltro.Text = Me.ctrFechaFiltro.Text & _
                                                     "al " & _
                                                     .FechaFinal & _
                                                     "<br/> "
                        End If

                    End With

                    'Visualizamos el label de los registros y fechas filtradas
                    If Me.ctrRegistroFiltro.Text <> "" OrElse Me.ctrFechaFiltro.Text <> "" Then
                        ' Both labels are shown as soon as either one has text.
                        Me.ctrRegistroFiltro.Visible = True
                        Me.ctrFechaFiltro.Visible = True
                    End If

                    'Ejecutamos todas aquellas tareas que requieren tiempo
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
                    Me.Refresh()

                    'Verificamos el total de registros que posee la consulta actual
                    If Me.objRegistro.UsarPaginación Then

                        'Identificamos la posición del inicio de la sentencia
                        Dim intPosición As Integer = objFiltroReturn.ConsultaSql.IndexOf(" FROM")

                        'Obtenemos los Datos de Inicio y Fin del registro parcial
                        Dim strSentencia As String = Funciones.GetSentenciaSelect("SELECT COUNT(*)" & objFiltroReturn.ConsultaSql.Remove(0, intPosición), objFiltroReturn.Parámetros, Enumeraciones.ServidoresEnum.MySQL, True)

                        'Obtenemos el total de registros de la sentencia
                        Me.ctrPaginationControl.TotalRegistros = CInt(Funciones.EjecutarConsulta(EstructuraGlobal.MySqlConexión, strSentencia, , objFiltroReturn.Parámetros).Rows(0).Item(0))

                        'Lanzamos la búsqueda a la página uno
                        If Me.ctrPaginationControl.TotalRegistros = 0 Then
                            ' Only a zero total loads the grid here, using page 0 and an empty
                            ' range. For a nonzero total this method requests no page, so loading
                            ' is left to ctrPaginationControl.
                            ctrPaginationControl_PáginaChanged(Me.ctrPaginationControl, 0, 0, "")
                        End If

                    Else

                        'Simplemente mostramos la información sin paginación
                        Me.ctrPaginationControl.TotalRegistros = 1

                    End If

                    'Al finalizar actualizamos la forma
                    Me.ChangeProgresoControl(False, True)
                    Me.ChangeNotificación("Preparado.")
                    Me.Cursor = Cursors.Default
                    Me.Refresh()

                End If

            Case sender Is Me.ctrExportar
                'Visualizamos la interacción
                Me.ChangeNotificación(Constantes.MensajeExportandoInformación)
                Me.Cursor = Cursors.WaitCursor
                Me.Refresh()

                'Creamos el objeto Exportador
                Dim exporta As ExportarExcel = New ExportarExcel
                exporta.TipoExportación = Core.Office.Excel.TipoExportaciónEnum.Datos
                ' The exporter gets the grid itself, so with paging on it sees only the rows of
                ' the loaded page.
                exporta.Datos = Me.ctrConsultasGrid.GridDetalle

                exporta.ShowDialog(Me)
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                exporta.Dispose()

                'Visualizamos la interacción
                Me.ChangeNotificación("Preparado.")
                Me.Cursor = Me.DefaultCursor
                Me.Refresh()
                Me.ctrConsultasGrid.Focus()

            Case sender Is Me.ctrCancelar
                ' When the form is shown modally, this closes it through FormClosing and its
                ' checks.
                Me.DialogResult = DialogResult.Cancel
        End Select
#End Region

    End Sub

#End Region

End Class
End Namespace
