' Runs a paged search dialog over any record type whose record and collection objects are handed
' in through the public fields, and returns the one row the user picks. Load builds a
' column-visibility menu and decides whether date pickers are needed, then Shown starts a first
' background pass that only enables the controls. A search first builds the WHERE text and counts
' matches, and each page change or header click then fetches one page with the current sort. Every
' database call runs on ctrBackgroundWorker and comes back through RunWorkerCompleted, which
' dispatches on the operation stored in the argument object. Accepting a row builds a second WHERE
' from the selected cells, fills the record object in the background, copies it to DatosRetorno
' and sets DialogResult.Yes.
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Especiales
Public Class Búsquedas : Inherits ZenriTor.Core.Forms.Templates.CatalogForm
#Region "Constructores"
  ''' <summary>
  ''' Sizes the form to 95% of the main shadow panel's width at a fixed 575 pixels high, centres it
  ''' horizontally and lifts it 20 pixels above the panel's bottom edge. For example, a panel at
  ''' Left 0, Top 100, 1000 wide and 700 high gives 950 by 575 at X = 0 + 50 / 2 = 25 and Y = 100 +
  ''' (700 - 575) - 20 = 205.
  ''' </summary>
  Public Sub New()
    ' Esta llamada es exigida por el diseñador.
    InitializeComponent()
    ' Agregue cualquier otra inicialización después de la llamada a InitializeComponent().
    InicializaControles()

    '
    Dim ancho As Integer = CInt(ZenriTor.Core.Forms.FormularioPrincipal.ctrShadowPanel.Width * 0.95)
    ' The division in posX yields a Double that is implicitly converted back to Integer, so odd
    ' width differences are rounded rather than truncated.
    Dim alto As Integer = 575
    '
    Dim posX As Integer = ZenriTor.Core.Forms.FormularioPrincipal.ctrShadowPanel.Left + ((ZenriTor.Core.Forms.FormularioPrincipal.ctrShadowPanel.Width - ancho) / 2)
    Dim posY As Integer = (ZenriTor.Core.Forms.FormularioPrincipal.ctrShadowPanel.Top + (ZenriTor.Core.Forms.FormularioPrincipal.ctrShadowPanel.Height - alto)) - 20
    '
    Me.Size = New Size(ancho, alto)
    ' Manual start position is required, or Windows ignores the Location set below.
    Me.StartPosition = FormStartPosition.Manual
    Me.Location = New Point(posX, posY)
  End Sub
#End Region

#Region "Declaraciones"
  ''' <summary>
  ''' Registry subfolder appended to RegistroWindows.Path, under which each column's width and
  ''' visibility are stored by header text; it is also passed to GetColumnasForFindRecord to choose
  ''' the column set.
  ''' </summary>
  Public CarpetaRegEdit As String = Mensajes.MensajeVacío
  ''' <summary>
  ''' Receives the filled record object once GetRegistro succeeds; FormClosing treats Nothing here
  ''' as "no row chosen yet".
  ''' </summary>
  Public DatosRetorno As Object = Nothing
  ''' <summary>
  ''' Passed as Modificador to every collection fill call.
  ''' </summary>
  Public ModificadorSelect As ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum = ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Distinct  'como se recuperan los registros
  ''' <summary>
  ''' When non-empty, only marks that sorting is allowed: IniciaBúsqueda replaces it with the
  ''' clicked column's sort text.
  ''' </summary>
  Public ConsultaSentenciaOrderBy As String = Mensajes.MensajeVacío
  ''' <summary>
  ''' Overwritten with the paginator's SentenciaLimit on every page change and sent as
  ''' RangoRegistros.
  ''' </summary>
  Public ConsultaSentenciaRangoRegistros As String = Mensajes.MensajeVacío
  ''' <summary>
  ''' Template that may hold the nvFiltro, nvFechas and nvFechae placeholders; whether it contains
  ''' nvFechas decides on Load if the date pickers are shown.
  ''' </summary>
  Public ConsultaSentenciawhereWithFiltro As String = Mensajes.MensajeVacío  'define la madre para la sentencia que filtra en base a una cadena definida en vivo y Fechas
  ''' <summary>
  ''' Template used when the filter box is empty, so only the date placeholders are replaced in it.
  ''' </summary>
  Public ConsultaSentenciawhereWithoutFiltro As String = Mensajes.MensajeVacío  'define la madre para la sentencia que filtra en base a un rango de fechas
  Public Instrucciones As String = Mensajes.MensajeInstruccionesBúsqueda 'mensaje(información) que se pasa para mostrar en la barra de mesajes  (Imagen - Texto)
  ''' <summary>
  ''' Parallel to ResultadosSentenciaWhereColumnas: entry i is the database field compared against
  ''' the selected row's cell under header i of that list, so the second list needs at least as many
  ''' entries as this one.
  ''' </summary>
  Public ResultadosSentenciaWhereCampos As New List(Of String) 'en caso de que se reciba resultados sobre la sentencia Where - campos de la bd
  Public ResultadosSentenciaWhereColumnas As New List(Of String)  'en caso de que se reciba resultados sobre la sentencia Where - columnas del grid
  Public ResultadosSentenciaWhereAdicional As String = Mensajes.MensajeVacío  'en caso de que se reciba resultados sobre la sentencia Where - Sentencia Adicional para filtrar, se puede ocupar en conjunto como filtro with resultados de @ResultadosSentenciaWhereCampos o @ResultadosSentenciaWhereCampos
  Public TextoTítulo As String = Mensajes.MensajeTextoBúsquedas 'el titulo que se mostrara sobre el panel de busquedas
  ''' <summary>
  ''' Late-bound collection object; its FillRecordsForFindRecord is called by name with an extra
  ''' argument chosen by record type.
  ''' </summary>
  Public TipoColecciónRetorno As Object = Nothing
  ''' <summary>
  ''' Late-bound record object supplying the column list and SELECT text and filled in place by
  ''' FillRecord; its runtime type picks which extra argument each fill call gets.
  ''' </summary>
  Public TipoRegistroRetorno As Object = Nothing
  ''' <summary>
  ''' Extra argument passed to the fill calls only when the record is an inventory article.
  ''' </summary>
  Public CódigoDeReferencia As Object = Nothing  'este dato auxiliar sirve para regresar un elemento con entre la colección
  ''' <summary>
  ''' With an article record, hides the identifier column both from the visibility menu and from the
  ''' grid.
  ''' </summary>
  Public DesdePuntoDeVentas As Boolean = False
  ''' <summary>
  ''' Extra argument for the fill calls when the collection or record is a client one.
  ''' </summary>
  Public SaldosGlobales As Boolean = False
#End Region

#Region "Propiedades"
  ''' <summary>
  ''' Column definitions from the record object; matched to grid headers by Texto and stored in each
  ''' header's Tag so sorting can read its Campo.
  ''' </summary>
  Private Columnas As List(Of ZenriTor.Core.Database.Bases.Columna)
  ''' <summary>
  ''' Built by RealizaBúsqueda and reused for both the count query and every page fetch, so paging
  ''' keeps the last search.
  ''' </summary>
  Private SentenciaWhereFiltro As String = Mensajes.MensajeVacío
  Private SentenciaOrderByFiltro As String = Mensajes.MensajeVacío
  ''' <summary>
  ''' WHERE text built from the selected row on accept and consumed by the GetRegistro operation.
  ''' </summary>
  Private SentenciaWhereListado As String = Mensajes.MensajeVacío
  ''' <summary>
  ''' Both times come from DateAndTime.Timer, seconds since midnight, and their difference is shown
  ''' with two decimals.
  ''' </summary>
  Private TiempoInicialBúsqueda As Double
  Private TiempoFinalBúsqueda As Double
#End Region

#Region "Métodos"
  ''' <summary>
  ''' Prepares the form before it is shown: permissions, lockable containers, title and
  ''' instructions, the column menu and the date range, leaving search controls disabled until the
  ''' first background pass completes.
  ''' </summary>
  Private Sub Búsquedas_Load(sender As Object, e As EventArgs) Handles Me.Load
#Region "Permisos"
    '- obtine los permisos del formularios activo
    Me.Cursor = Cursors.WaitCursor
    '
    Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
    Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
    Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
    Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)
#End Region

    '- inicializa elementos propios del formulario
    Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
    Me.ControlesABloquear.Add(Me.ctrButtonsBar)
    Me.ctrInformationItemTítulo.Text = TextoTítulo
    Me.ctrInstrucciones.Text = Instrucciones
    ' Clears any designer columns so the grid columns come only from the bound data source.
    Me.ctrListado.Columns.Clear()
    '
    Columnas = CType(TipoRegistroRetorno.GetColumnasForFindRecord(CarpetaRegEdit), List(Of ZenriTor.Core.Database.Bases.Columna))
    '
    For Each clm As ZenriTor.Core.Database.Bases.Columna In Columnas
      Dim Texto As String = clm.Texto
      ' A menu entry is created unless all three hold: the record is an inventory article, the
      ' text is the identifier, and the search came from point of sale.
      If Not TypeOf TipoRegistroRetorno Is Database.Módulos.Inventarios.Artículos.Registro OrElse Texto <> PuntoDeVentas.Mensajes.MensajeIdentificador OrElse Not DesdePuntoDeVentas Then
        '
        Dim catalogo As New DevComponents.DotNetBar.ButtonItem
        ' Name keeps the database field, but the visibility handler matches columns by Text
        ' against each header's DataFieldName.
        catalogo.Name = clm.Campo
        catalogo.Text = Texto
        catalogo.AutoCheckOnClick = True
        catalogo.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        catalogo.AutoCollapseOnClick = False
        ' Initial check state comes from the registry under the column text plus ClaveMostrar,
        ' defaulting to True when no value was saved.
        catalogo.Checked = CBool(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & CarpetaRegEdit, clm.Texto & Constantes.ClaveMostrar, True))
        '
        AddHandler catalogo.CheckedChanged, AddressOf Me.ctrStatusBarVisibilidad_CheckedChanged
        Me.ctrEstiloProvider.SetEstilo(catalogo, Idioma.Mensajes.MensajeCambiarVisibilidadColumna)
        '
        ctrStatusBarVisibilidad.SubItems.Add(catalogo)
      End If
    Next
    '
    If Me.ConsultaSentenciawhereWithFiltro.Contains(Módulos.Constantes.Variables.nvFechas) Then
      ' Setting the initial date raises ValueChanged, which raises the final picker's MinDate to
      ' the same day before the final value is set.
      Me.ctrFechaInicial.Value = DateSerial(Now.Year, 1, 1)
      Me.ctrFechaFinal.Value = Now
      Me.ctrTítuloFechas.Visible = True
      Me.ctrFechaInicial.Visible = True
      Me.ctrFechaFinal.Visible = True
    Else
      Me.ctrTítuloFechas.Visible = False
      Me.ctrFechaInicial.Visible = False
      Me.ctrFechaFinal.Visible = False
    End If
    '
    Me.ctrFiltroBúsqueda.Enabled = False
    Me.ctrListado.Enabled = False
    Me.ctrPaginationControl.Enabled = False
    '
    Me.Show()
    Me.Refresh()
  End Sub

  ''' <summary>
  ''' Starts the first background pass: DoWork has no branch for CargandoInformación, so it finishes
  ''' as successful without a query and its completion enables the filter, list and paginator.
  ''' </summary>
  Private Sub Búsquedas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    '- carga los datos iniciales
    '
    Me.BloquearControles(True)
    '
    ChangeProgresoControl(True, True)
    ChangeNotificación(Constantes.MensajeCargandoInformación)
    '
    Me.Refresh()
    '
    Dim Argumentos As New Clases.BackgroundWorker.Argumentos
    Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
    '
    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
  End Sub

  ''' <summary>
  ''' Form-level Enter handling moves through filter, initial date and final date, starting the
  ''' search from the last field of that chain.
  ''' </summary>
  Private Sub ctrListado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
    If e.KeyChar = Convert.ToChar(Keys.Return) Then
      '- cuando el control activo sea el botón de aceptar
      e.Handled = True
      ' Select Case True runs the first branch whose condition is true, here the one matching the
      ' active control.
      Select Case True
        Case Me.ActiveControl Is ctrAceptar
          '
          ctrAceptar.PerformClick()
          '
        Case Me.ActiveControl Is ctrFiltroBúsqueda
          '
          If ctrFechaInicial.Visible Then
            ' With the dates visible, Enter on the filter only moves focus to the initial date so
            ' the range can be edited before searching.
            Me.ProcessTabKey(True)
          Else
            RealizaBúsqueda()
          End If
          '
        Case Me.ActiveControl Is ctrFechaInicial
          '
          Me.ProcessTabKey(True)
          '
        Case Me.ActiveControl Is ctrFechaFinal
          '
          RealizaBúsqueda()
          '
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Blocks closing while background work runs; otherwise either sends focus back to the filter or
  ''' saves the column layout before letting the form close.
  ''' </summary>
  Private Sub ctrListado_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    '
    'si el background se encuentra trabajando el proceso de la forma no se podra cerrar
    If Me.ctrBackgroundWorker.IsBusy Then
      '
      e.Cancel = True
      '
    Else
      '
      'previene cuando la forma no a devuelto datos y los pierde
      If Me.ActiveControl Is ctrListado AndAlso ctrListado.Nodes.Count > 0 AndAlso DatosRetorno Is Nothing Then
        ctrFiltroBúsqueda.Text = Mensajes.MensajeVacío  'o la aplicación se cerrara
        Me.ctrFiltroBúsqueda.Focus()
        e.Cancel = True
      Else
        'graba estado de columnas en el registro
        For Each clm As DevComponents.AdvTree.ColumnHeader In Me.ctrListado.Columns
          ' Saved under header text plus ClaveAncho and ClaveMostrar, the same keys
          ' DataSourceChanged and Load read back.
          ZenriTor.Core.Funciones.Registro.Windows.Grabar(ZenriTor.Core.Aplicación.RegistroWindows.Path & CarpetaRegEdit, clm.Text & Constantes.ClaveAncho, clm.Width.Absolute)
          ZenriTor.Core.Funciones.Registro.Windows.Grabar(ZenriTor.Core.Aplicación.RegistroWindows.Path & CarpetaRegEdit, clm.Text & Constantes.ClaveMostrar, clm.Visible)
        Next
        '
        TipoRegistroRetorno = Nothing
        TipoColecciónRetorno = Nothing
      End If
    End If
  End Sub

  ''' <summary>
  ''' Builds SentenciaWhereFiltro from the matching template and starts the count operation; the
  ''' page fetch itself is started later through IniciaBúsqueda.
  ''' </summary>
  Private Sub RealizaBúsqueda()
    Dim ValorBúsqueda As String = Me.ctrFiltroBúsqueda.Text
    If ValorBúsqueda = Mensajes.MensajeVacío Then   'es igual a vacío cuando no se realiza ninguna buqueda en texto y solo tiene intervalos de fecha
      ' Start and end dates get 00:00:00 and 23:59:59 appended so both whole days fall inside the
      ' range.
      Me.SentenciaWhereFiltro = Me.ConsultaSentenciawhereWithoutFiltro.Replace(Módulos.Constantes.Variables.nvFechas, Format(Me.ctrFechaInicial.Value, ConstantesFormatos.FormatoDeFecha) & " 00:00:00").Replace(Módulos.Constantes.Variables.nvFechae, Format(Me.ctrFechaFinal.Value, ConstantesFormatos.FormatoDeFecha) & " 23:59:59")
    Else
      ' The filter text is escaped with MySqlHelper.EscapeString before being substituted into the
      ' template, and the date placeholders are then replaced as in the empty-filter case.
      Me.SentenciaWhereFiltro = Me.ConsultaSentenciawhereWithFiltro.Replace(Módulos.Constantes.Variables.nvFiltro, MySql.Data.MySqlClient.MySqlHelper.EscapeString(ValorBúsqueda)).Replace(Módulos.Constantes.Variables.nvFechas, Format(Me.ctrFechaInicial.Value, ConstantesFormatos.FormatoDeFecha) & " 00:00:00").Replace(Módulos.Constantes.Variables.nvFechae, Format(Me.ctrFechaFinal.Value, ConstantesFormatos.FormatoDeFecha) & " 23:59:59")
    End If
    '
    Me.BloquearControles(True)
    '
    ChangeProgresoControl(True, True)
    ChangeNotificación(Constantes.MensajeCargandoInformación)
    '
    Me.Refresh()
    '
    Dim Argumentos As New Clases.BackgroundWorker.Argumentos
    Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.InicializandoBúsqueda
    '
    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
  End Sub

  ''' <summary>
  ''' Fetches one page with the current sort and range; reached from a page change or a header
  ''' click, and relies on SentenciaWhereFiltro already being built.
  ''' </summary>
  Private Sub IniciaBúsqueda()
    '
    Me.BloquearControles(True)
    '
    ChangeProgresoControl(True, True)
    ChangeNotificación(Constantes.MensajeCargandoInformación)
    '
    Me.Refresh()
    '
    TiempoInicialBúsqueda = DateAndTime.Timer
    Dim Folio As String = Mensajes.MensajeVacío
    'da salida a los datos comunes de los primeros dos argumentos
    For Each clm As DevComponents.AdvTree.ColumnHeader In Me.ctrListado.Columns
      If clm.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending Then
        ' Tag holds the Columna assigned in DataSourceChanged, so Campo is the database field
        ' behind the header, followed by the ascending or descending suffix.
        Folio = clm.Tag.Campo & Mensajes.MensajeComaEspacio
        Exit For
      ElseIf clm.SortDirection = DevComponents.AdvTree.eSortDirection.Descending Then
        Folio = clm.Tag.Campo & Mensajes.MensajeComaEspacioDesc
        Exit For
      End If
    Next
    '
    Me.SentenciaOrderByFiltro = Me.ConsultaSentenciaOrderBy
    ' When no header is sorted Folio stays empty, so a predefined ORDER BY is replaced by empty
    ' text; with no predefined ORDER BY the clicked column is ignored.
    If Me.SentenciaOrderByFiltro <> Mensajes.MensajeVacío Then Me.SentenciaOrderByFiltro = Folio 'si existe una sentencia order by predefinida de origen, establece la columna seleccionada de la lista en la cadena order by
    '
    Me.ctrListado.DataSource = Nothing
    '
    Dim Argumentos As New Clases.BackgroundWorker.Argumentos
    Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.IniciandoBúsqueda
    '
    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
  End Sub

  ''' <summary>
  ''' Stores the paginator's LIMIT text for the page and refetches with it.
  ''' </summary>
  Private Sub ctrPaginationControl_PáginaChanged(sender As Object, Página As Integer, RegistrosPorPágina As Integer, SentenciaLimit As String) Handles ctrPaginationControl.PáginaChanged
    'evento creado cundo la paginación cambia
    Me.ConsultaSentenciaRangoRegistros = SentenciaLimit
    IniciaBúsqueda()
  End Sub

  ''' <summary>
  ''' Shows or hides grid columns whose DataFieldName equals the menu entry's text; any exception
  ''' while toggling is swallowed.
  ''' </summary>
  Private Sub ctrStatusBarVisibilidad_CheckedChanged(sender As Object, e As EventArgs)
    Dim obj As DevComponents.DotNetBar.ButtonItem = CType(sender, DevComponents.DotNetBar.ButtonItem)
    Dim Texto As String = obj.Text
    Try
      For Each clm As DevComponents.AdvTree.ColumnHeader In Me.ctrListado.Columns
        If clm.DataFieldName = Texto Then
          clm.Visible = obj.Checked
        End If
      Next
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Opens the column menu on a plain click as well as on its arrow.
  ''' </summary>
  Private Sub CambiandoVisibilidadColumnas(sender As Object, e As EventArgs) Handles ctrStatusBarVisibilidad.Click
    If Not Me.ctrStatusBarVisibilidad.Expanded Then
      Me.ctrStatusBarVisibilidad.Expanded = True
    End If
  End Sub

  ''' <summary>
  ''' Prevents choosing an end date earlier than the start date.
  ''' </summary>
  Private Sub ctrFechaInicial_ValueChanged(sender As Object, e As EventArgs) Handles ctrFechaInicial.ValueChanged
    Me.ctrFechaFinal.MinDate = Me.ctrFechaInicial.Value
  End Sub

  ''' <summary>
  ''' An empty source resets the list and Aceptar; a new source gets the saved layout and the
  ''' Columna tags that sorting and cell styling depend on.
  ''' </summary>
  Private Sub ctrListado_DataSourceChanged(sender As Object, e As EventArgs) Handles ctrListado.DataSourceChanged
    If Me.ctrListado.DataSource Is Nothing Then
      Me.ctrAceptar.Enabled = False
      If Columnas Is Nothing OrElse Columnas.Count = 0 Then
        Me.ctrStatusBarVisibilidad.Enabled = False
      End If
      Me.ctrListado.BeginUpdate()
      Me.ctrListado.Nodes.Clear()
      Me.ctrListado.EndUpdate()
      Me.ctrListado.Refresh()
      ' Pumps pending messages so the cleared grid repaints while the form is otherwise busy.
      Application.DoEvents()
      Exit Sub
    End If
    '
    'oculta la columna del identificador cuando se busca desde el punto de ventas
    If TypeOf TipoRegistroRetorno Is Database.Módulos.Inventarios.Artículos.Registro AndAlso DesdePuntoDeVentas Then
      For Each clm As DevComponents.AdvTree.ColumnHeader In Me.ctrListado.Columns
        If clm.DataFieldName = PuntoDeVentas.Mensajes.MensajeIdentificador Then
          clm.Visible = False
          Exit For
        End If
      Next
    End If
    '
    'aplica el título, ancho y visibilidad guardados de cada columna
    For Each itm As ZenriTor.Core.Database.Bases.Columna In Columnas
      For Each clm As DevComponents.AdvTree.ColumnHeader In Me.ctrListado.Columns
        ' Same exclusion test as in Load, applied to each header so the hidden identifier column
        ' keeps the state set just above.
        If Not TypeOf TipoRegistroRetorno Is Database.Módulos.Inventarios.Artículos.Registro OrElse clm.DataFieldName <> PuntoDeVentas.Mensajes.MensajeIdentificador OrElse Not DesdePuntoDeVentas Then
          ' Sorting by the tree is off; sort direction is only tracked on the header and sent to
          ' the database by IniciaBúsqueda.
          clm.SortingEnabled = False
          If clm.DataFieldName = itm.Texto Then
            clm.Text = itm.Texto
            ' Width defaults to 100 pixels and visibility to True when the registry has no saved
            ' value.
            clm.Width.Absolute = CInt(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & CarpetaRegEdit, clm.Text & Constantes.ClaveAncho, 100))
            clm.Visible = CBool(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & CarpetaRegEdit, clm.Text & Constantes.ClaveMostrar, True))
            clm.Tag = itm
            For Each catalogo As DevComponents.DotNetBar.ButtonItem In Me.ctrStatusBarVisibilidad.SubItems
              If catalogo.Text.Trim() = clm.DataFieldName Then
                ' Keeps the menu check marks in step with the restored column visibility.
                catalogo.Checked = clm.Visible
              End If
            Next
            Exit For
          End If
        End If
      Next
    Next
    ' The menu stays enabled only when the record object supplied at least one column.
    Me.ctrStatusBarVisibilidad.Enabled = Columnas IsNot Nothing AndAlso Columnas.Count > 0
  End Sub

  ''' <summary>
  ''' Runs on a worker thread: executes the requested database operation, stores its result or
  ''' exception in the argument object and always returns that object through e.Result.
  ''' </summary>
  Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
    Dim Argumento As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
    Try
      Select Case Argumento.Operación
        ' Loads every record allowed by the client permission filter (NúmeroRegistros 0) with the
        ' predefined order; clients get SaldosGlobales as an extra argument.
        Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
          Dim Resultado As New DataTable
          If TypeOf Me.TipoColecciónRetorno Is Database.Módulos.Ventas.Clientes.Colección Then
            Resultado = CType(Me.TipoColecciónRetorno.FillRecordsForFindRecord(New ZenriTor.Core.Database.Parámetros With {.Modificador = Me.ModificadorSelect, .Where = VariablesGlobales.EstructuraGlobal.PermisoWhereCliente, .OrderBy = Me.ConsultaSentenciaOrderBy, .NúmeroRegistros = 0}, Me.SaldosGlobales), DataTable)
          Else
            Resultado = CType(Me.TipoColecciónRetorno.FillRecordsForFindRecord(New ZenriTor.Core.Database.Parámetros With {.Modificador = Me.ModificadorSelect, .Where = VariablesGlobales.EstructuraGlobal.PermisoWhereCliente, .OrderBy = Me.ConsultaSentenciaOrderBy, .NúmeroRegistros = 0}), DataTable)
          End If
          Argumento.Resultado = Resultado
        Case Clases.BackgroundWorker.OperacionesEnum.InicializandoBúsqueda
          ' Wraps the record's search SELECT as a subquery to count matches; the trailing
          ' semicolon is trimmed because it is not allowed inside the parentheses.
          Dim Sentencia As String = "SELECT COUNT(*) FROM (" & CStr(TipoRegistroRetorno.GetSentenciaSelectForFindRecord(Parámetros:=New ZenriTor.Core.Database.Parámetros With {.Where = Me.SentenciaWhereFiltro})).TrimEnd(";"c) & ") Total"
          ' The single-cell result is read as Rows(0)(0) in RunWorkerCompleted.
          Dim Resultado As DataTable = ZenriTor.Core.Database.Funciones.EjecutarConsulta(EstructuraGlobal.MySqlConexión.ToString, Sentencia, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.Local)
          Argumento.Resultado = Resultado
        Case Clases.BackgroundWorker.OperacionesEnum.IniciandoBúsqueda
          Dim Resultado As New DataTable
          ' The record type selects the overload: articles get CódigoDeReferencia, clients get
          ' SaldosGlobales, other types get only the parameters.
          If TypeOf Me.TipoRegistroRetorno Is Database.Módulos.Inventarios.Artículos.Registro Then
            Resultado = CType(Me.TipoColecciónRetorno.FillRecordsForFindRecord(New ZenriTor.Core.Database.Parámetros With {.Modificador = Me.ModificadorSelect, .Where = Me.SentenciaWhereFiltro, .OrderBy = Me.SentenciaOrderByFiltro, .RangoRegistros = Me.ConsultaSentenciaRangoRegistros}, CódigoDeReferencia), DataTable)
          ElseIf TypeOf Me.TipoRegistroRetorno Is Database.Módulos.Ventas.Clientes.Registro Then
            Resultado = CType(Me.TipoColecciónRetorno.FillRecordsForFindRecord(New ZenriTor.Core.Database.Parámetros With {.Modificador = Me.ModificadorSelect, .Where = Me.SentenciaWhereFiltro, .OrderBy = Me.SentenciaOrderByFiltro, .RangoRegistros = Me.ConsultaSentenciaRangoRegistros}, SaldosGlobales), DataTable)
          Else
            Resultado = CType(Me.TipoColecciónRetorno.FillRecordsForFindRecord(New ZenriTor.Core.Database.Parámetros With {.Modificador = Me.ModificadorSelect, .Where = Me.SentenciaWhereFiltro, .OrderBy = Me.SentenciaOrderByFiltro, .RangoRegistros = Me.ConsultaSentenciaRangoRegistros}), DataTable)
          End If
          Argumento.Resultado = Resultado
        Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
          If TypeOf Me.TipoRegistroRetorno Is Database.Módulos.Inventarios.Artículos.Registro Then
            ' Fills TipoRegistroRetorno in place from the selected row's WHERE text; nothing is
            ' put in Argumento.Resultado for this operation.
            Me.TipoRegistroRetorno.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = Me.SentenciaWhereListado}, CódigoDeReferencia)
          Else
            Me.TipoRegistroRetorno.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = Me.SentenciaWhereListado})
          End If
      End Select
      '- operación correcta
      Argumento.OperaciónCorrecta = True
      '
      e.Result = Argumento
    Catch ex As Exception
      ' Exceptions are not rethrown; the completion handler decides what to show from HasExcepción
      ' and the exception type.
      Argumento.Excepción = ex
      Argumento.HasExcepción = True
      Argumento.OperaciónCorrecta = False
      '
      e.Result = Argumento
    End Try
  End Sub

  ''' <summary>
  ''' Runs back on the UI thread and applies each operation's result to the controls; the final step
  ''' closes the form for GetSiguienteFolio whatever the outcome.
  ''' </summary>
  Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
    Dim Argumento As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
    If Argumento.OperaciónCorrecta Then
      Select Case Argumento.Operación
        Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
        Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
          If Argumento.Resultado IsNot Nothing Then Me.ctrListado.DataSource = Argumento.Resultado '- actualiza resultado al grid
          '
          Me.ctrFiltroBúsqueda.Enabled = True
          Me.ctrListado.Enabled = True
          Me.ctrPaginationControl.Enabled = True
          ChangeProgresoControl(False, True)
          DesbloquearControles(True)
          ChangeNotificación(Constantes.MensajeOperaciónCorrecta)
          Me.Cursor = Cursors.Default
          Me.ctrFiltroBúsqueda.Focus()
        Case Clases.BackgroundWorker.OperacionesEnum.InicializandoBúsqueda
          ' Stores the match count in the paginator, which then limits the page navigation; a zero
          ' count clears the grid and shows the no-data message instead.
          Me.ctrPaginationControl.TotalRegistros = CInt(Argumento.Resultado.Rows(0)(0))  'obtiene el total de registros en el panel del paginador no en la sentencia sql
          If Me.ctrPaginationControl.TotalRegistros = 0 Then Me.ctrListado.DataSource = Nothing 'limpia el filtro si no se encuentran datos
          ChangeProgresoControl(False, True)
          DesbloquearControles(True)
          If Me.ctrPaginationControl.TotalRegistros = 0 Then
            Me.ctrStatusBarMessage.Text = Idioma.Mensajes.MensajeSinExistencias
            Me.ctrFiltroBúsqueda.SelectAll()
            Me.ctrFiltroBúsqueda.Focus()
          End If
          Me.Cursor = Cursors.Default
        Case Clases.BackgroundWorker.OperacionesEnum.IniciandoBúsqueda
          If Argumento.Resultado IsNot Nothing Then Me.ctrListado.DataSource = Argumento.Resultado '- actualiza resultado al grid
          TiempoFinalBúsqueda = DateAndTime.Timer
          '
          Dim Registros As Integer = Me.ctrListado.Nodes.Count
          Me.ctrStatusBarMessage.Text = Idioma.Mensajes.MensajeInicialSatisfactoria & FormatNumber(Registros, 0) & IIf(Registros = 1, Mensajes.MensajeSingularRegistro, MensajePlural) & Mensajes.MensajeInicialEncontrado & FormatNumber(Me.TiempoFinalBúsqueda - Me.TiempoInicialBúsqueda, 2) & Idioma.Mensajes.MensajeInicialTiempo
          '
          ChangeProgresoControl(False, True)
          DesbloquearControles(True)
          If Me.ctrListado.Nodes.Count > 0 Then
            Me.ctrListado.SelectedNode = Me.ctrListado.Nodes(0)
            ' Called directly because selecting a node in code is not relied on to raise the
            ' handler that enables Aceptar.
            ctrListado_SelectedIndexChanged(Me.ctrListado, EventArgs.Empty)
            Me.ctrListado.Focus()
          Else
            Me.ctrFiltroBúsqueda.SelectAll()
            Me.ctrFiltroBúsqueda.Focus()
          End If
        Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
          ' Hands back the record just filled by FillRecord; setting DialogResult then closes the
          ' form when it is shown as a dialog.
          Me.DatosRetorno = Me.TipoRegistroRetorno
          ChangeProgresoControl(False, True)
          DesbloquearControles(True)
          Me.DialogResult = Windows.Forms.DialogResult.Yes
      End Select
    Else
      'si hubo alguna exception
      If Argumento.HasExcepción Then
        ' Only MySQL errors get an error dialog; other failures just reset the controls and show
        ' the failed-operation notice.
        If TypeOf Argumento.Excepción Is MySql.Data.MySqlClient.MySqlException Then
          ChangeNotificación(Idioma.Mensajes.MensajeOperaciónFallida)
          ChangeProgresoControl(False, True)
          DesbloquearControles(True)
          Me.Cursor = Cursors.Default
          '
          Mensajes.ShowErrorMessage(CType(Argumento.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
        Else
          ChangeNotificación(Idioma.Mensajes.MensajeOperaciónFallida)
          ChangeProgresoControl(False, True)
          DesbloquearControles(True)
          Me.Cursor = Cursors.Default
        End If
      End If
    End If
    'continua con el proceso de cerrar el formularios una ves alguna instrucción el background se vucle y retorne algún resultado 
    If Argumento.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio Then
      Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
      Me.Close()
    End If

  End Sub

  ''' <summary>
  ''' Styles each new node's cells from the Columna whose Texto matches the cell's header:
  ''' alignment, plus a display format only when Formato starts with FormatoNomenclatura.
  ''' </summary>
  Private Sub ctrListado_AfterNodeDataBound(sender As Object, e As DevComponents.DotNetBar.Controls.DataNodeEventArgs) Handles ctrListado.DataNodeCreated
    For Each x As DevComponents.AdvTree.Cell In e.Node.Cells 'columnas del nodo
      For Each itm As ZenriTor.Core.Database.Bases.Columna In Columnas
        If x.ColumnHeader.Text = itm.Texto Then
          Select Case itm.Alineación
            Case ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda
              x.StyleNormal = VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda
            Case ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centrado
              x.StyleNormal = VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalCentro
            Case ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha
              x.StyleNormal = VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha
          End Select
          '
          If itm.Formato <> Mensajes.MensajeVacío AndAlso itm.Formato.StartsWith(ConstantesFormatos.FormatoNomenclatura) Then
            x.TextDisplayFormat = itm.Formato
          End If
          '
          Exit For
        End If
      Next
    Next
  End Sub

  ''' <summary>
  ''' Double-clicking a selected row acts exactly like pressing Aceptar.
  ''' </summary>
  Private Sub ctrListado_DoubleClick(sender As Object, e As EventArgs) Handles ctrListado.DoubleClick
    If Me.ctrListado.SelectedNode IsNot Nothing Then
      Me.ctrAceptar.PerformClick()
    End If
  End Sub

  ''' <summary>
  ''' SuppressKeyPress keeps Enter from also reaching the form-level KeyPress handler.
  ''' </summary>
  Private Sub ctrListado_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrListado.KeyDown
    Select Case e.KeyCode
      Case Keys.Enter
        e.Handled = True
        e.SuppressKeyPress = True
        ctrListado_DoubleClick(Me.ctrListado, EventArgs.Empty)
    End Select
  End Sub

  ''' <summary>
  ''' Moves across pages when the arrow or page keys go past the first or last row, landing the
  ''' selection on the adjoining row of the new page.
  ''' </summary>
  Private Sub ctrListado_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ctrListado.PreviewKeyDown
    'la pre-visualización de keys up, down, previous page y next page
    Select Case e.KeyCode
      Case Keys.Up
        If ctrListado.SelectedNode IsNot Nothing AndAlso ctrListado.SelectedIndex = 0 Then
          '- regresa a la primer columna
          If Me.ctrPaginationControl.PreviousPage Then
            Me.ctrListado.SelectedIndex = ctrListado.Nodes.Count - 1
          End If
          Me.ctrListado.Focus()
        End If
      Case Keys.Down
        If ctrListado.SelectedNode IsNot Nothing AndAlso ctrListado.SelectedIndex = ctrListado.Nodes.Count - 1 Then
          '- ir al siguiente registro 
          If Me.ctrPaginationControl.NextPage Then
            Me.ctrListado.SelectedIndex = 0
          End If
          Me.ctrListado.Focus()
        End If
      Case Keys.Prior
        If ctrListado.SelectedNode IsNot Nothing AndAlso ctrListado.SelectedIndex = 0 Then
          '- ir a la página anterior
          If e.Control Then
            Me.ctrPaginationControl.FirstPage()
            Me.ctrListado.Focus()
          Else
            Me.ctrPaginationControl.PreviousPage()
            Me.ctrListado.Focus()
          End If
        End If
      Case Keys.Next

        If e.Control Then   'cuando se seleccionar ir al último registro del paginador(ctrl+PgDn) en vez de pg down
          Me.ctrPaginationControl.LastPage()
          Me.ctrListado.Focus()

        Else
          ' PgDn on the last row goes to the next page; on any other row it only jumps to the last
          ' row of this page.
          If ctrListado.SelectedNode IsNot Nothing AndAlso ctrListado.SelectedIndex = ctrListado.Nodes.Count - 1 Then
            '- ir a la siguiente pagína 
            Me.ctrPaginationControl.NextPage()
          ElseIf ctrListado.SelectedNode IsNot Nothing Then
            '- ir al final del grid (último registro agregado)
            Me.ctrListado.SelectedIndex = ctrListado.Nodes.Count - 1
          End If
          Me.ctrListado.Focus()
        End If
    End Select
  End Sub

  ''' <summary>
  ''' Aceptar is enabled only with exactly one selected row, since the returned record is built from
  ''' a single row.
  ''' </summary>
  Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
    Me.ctrAceptar.Enabled = Me.ctrListado.SelectedNode IsNot Nothing AndAlso Me.ctrListado.SelectedNodes.Count = 1  'cuando no hay registros no s epuede aceptar
  End Sub

  ''' <summary>
  ''' A left click cycles the clicked header between ascending and descending, clears every other
  ''' header's direction and refetches the current page when rows are present.
  ''' </summary>
  Private Sub ctrListado_ColumnHeaderMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ctrListado.ColumnHeaderMouseUp
    If e.Button = Windows.Forms.MouseButtons.Left Then
      For Each clm As DevComponents.AdvTree.ColumnHeader In Me.ctrListado.Columns
        ' The clicked header is identified through sender's Tag.Texto, read late-bound.
        If clm.Text = sender.Tag.Texto Then
          Select Case clm.SortDirection
            Case DevComponents.AdvTree.eSortDirection.Ascending
              clm.SortDirection = DevComponents.AdvTree.eSortDirection.Descending
            Case Else
              clm.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
          End Select
        Else
          clm.SortDirection = DevComponents.AdvTree.eSortDirection.None
        End If
      Next
      '
      If Me.ctrListado.Nodes.Count > 0 Then IniciaBúsqueda()
    End If
  End Sub

  ''' <summary>
  ''' Shows the cursor position and text length of the filter box in the status bar while it has
  ''' focus.
  ''' </summary>
  Private Sub ctrFiltroBúsqueda_GotFocus(sender As Object, e As EventArgs) Handles ctrFiltroBúsqueda.GotFocus
    If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
      Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.SelectionStart, 0) & Mensajes.MensajeSeparadorCaracteresDisponibles & FormatNumber(sender.TextLength, 0)
      If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
        Me.ctrStatusBarCaracteresDisponibles.Visible = True
        Me.ctrStatusBar.RecalcLayout()
      End If
    End If
  End Sub

  Private Sub ctrFiltroBúsqueda_LostFocus(sender As Object, e As EventArgs) Handles ctrFiltroBúsqueda.LostFocus
    If Me.ctrStatusBarCaracteresDisponibles.Visible Then
      Me.ctrStatusBarCaracteresDisponibles.Visible = False
      Me.ctrStatusBar.RecalcLayout()
    End If
  End Sub

  Private Sub ctrFiltroBúsqueda_TextChanged(sender As Object, e As EventArgs) Handles ctrFiltroBúsqueda.TextChanged
    ' Proceeds only when the sender's IsLoading property is true.
    If Not sender.IsLoading Then Exit Sub
    If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
      Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.SelectionStart, 0) & Mensajes.MensajeSeparadorCaracteresDisponibles & FormatNumber(sender.TextLength, 0)
    End If
    ' Any edit of the filter replaces the previous result message with the cancelled-operation
    ' notice.
    ChangeNotificación(Idioma.Mensajes.MensajeOperaciónCancelada)
  End Sub

  Private Sub Botones_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
    ' Both buttons proceed only when the sender's IsLoading property is true.
    If Not sender.IsLoading Then Exit Sub
    Select Case True
      Case sender Is Me.ctrAceptar
        If ctrAceptar.Enabled Then  'solo se acepta un registro
          Me.BloquearControles(True)
          '
          ChangeProgresoControl(True, True)
          ChangeNotificación(Constantes.MensajeGrabandoInformación)
          '
          Me.Refresh()
          '
          Me.SentenciaWhereListado = Mensajes.MensajeVacío
          ' For each field, p counts headers until the one named in the parallel column list, and
          ' the selected row's cell at that index supplies the value; for example, field "id"
          ' paired with the third header uses Cells(2).
          For i As Integer = 0 To Me.ResultadosSentenciaWhereCampos.Count - 1
            Dim p As Integer = 0
            For Each clm As DevComponents.AdvTree.ColumnHeader In Me.ctrListado.Columns
              If clm.Text = Me.ResultadosSentenciaWhereColumnas(i) Then
                ' Cell text is escaped and a null Text becomes an empty string; each pair ends
                ' with the quote-and connector, so the last one must be trimmed.
                Me.SentenciaWhereListado &= Me.ResultadosSentenciaWhereCampos(i) & Mensajes.MensajeEspacioIgualÇomillaSimple & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Me.ctrListado.SelectedNode.Cells(p).Text, String.Empty)) & Mensajes.MensajeÇomillaSimpleY
                Exit For
              End If
              p += 1
            Next
          Next

          ' Removes the connector text left after the final pair.
          Me.SentenciaWhereListado = Me.SentenciaWhereListado.Substring(0, Me.SentenciaWhereListado.Length - Mensajes.MensajeCadenaY.Length) '- elimina el último cáracteres de espacio


          ' The row conditions are wrapped in parentheses before the additional condition is
          ' appended.
          If Me.ResultadosSentenciaWhereAdicional <> Mensajes.MensajeVacío Then Me.SentenciaWhereListado = Mensajes.MensajeParéntesisA & Me.SentenciaWhereListado & Mensajes.MensajeParéntesisCYEspacio & Me.ResultadosSentenciaWhereAdicional

          Dim Argumentos As New Clases.BackgroundWorker.Argumentos
          Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro
          '
          If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
        End If

      Case sender Is Me.ctrCancelar
        ' Setting DialogResult starts the close, which FormClosing may still cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Select
  End Sub
#End Region

End Class
End Namespace
