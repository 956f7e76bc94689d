' A user control that shows a query in two stacked DataGridViewX grids: a detail grid bound to a
' DataTable and a one-row totals grid whose column 0 holds "Σ:" and whose column i+1 sits under
' detail column i. InicializaColumnas must run first with the list of SpecialColumn definitions,
' since it lays out both grids. Setting DataSource then fires DataSourceChanged, which applies the
' initial sort and one-shot filter, adds expression columns to the table, rebuilds the detail
' columns and fills conditioned, running-sum and total cells in that order. Horizontal scrolling
' and column widths are mirrored into the totals grid, and grid input is re-raised as the
' control's own events.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Controls
Imports System.ComponentModel

Namespace Controles
<System.Drawing.ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\ConsultasGrid.bmp")>
Public Class ConsultasGrid

#Region "Class SpecialColumn"

    ''' <summary>
    ''' Describes one detail column: where its value comes from (bound field, table expression,
    ''' condition or running sum) and how it and its totals cell are shown.
    ''' </summary>
    Public Class SpecialColumn

        ''' <summary>
        ''' Text and Generico share the value of Etiqueta, so every Select Case on Tipo treats them
        ''' as label columns.
        ''' </summary>
        Public Enum SpecialColumnType As Integer
            Etiqueta = 0
            CheckBox = 1
            Text = Etiqueta : Generico = Etiqueta ' Conteos (007): the count windows' plain text columns
        End Enum

#Region "Properties"

        ''' <summary>
        ''' Accumulated columns are left unbound and filled with a running sum of Campo in row
        ''' order; they also disable sorting on the whole detail grid.
        ''' </summary>
        <Category("ZenriTor")>
        <Description("Devuelve o establece si la columna es un acumulado calculado de un campo.")>
        Public Property Acumulado As Boolean = False

        ''' <summary>
        ''' Kept in step with the user's resizing by the ColumnWidthChanged handler, so the caller's
        ''' list remembers the latest widths.
        ''' </summary>
        <Category("ZenriTor")>
        <Description("Devuelve o establece el ancho de la columna.")>
        <Browsable(False)>
        Public Property Ancho As Integer = 100

        <Category("ZenriTor")>
        <Description("Devuelve o establece la alineación del celda.")>
        Public Property AlineaciónCelda As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft

        <Category("ZenriTor")>
        <Description("Devuelve o establece la alineación del encabezado.")>
        Public Property AlineaciónEncabezado As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft

        <Category("ZenriTor")>
        <Description("Devuelve o establece el estilo del color del botón de la columna.")>
        <Browsable(False)>
        Public Property BotónColorTable As DevComponents.DotNetBar.eButtonColor = CType(6, DevComponents.DotNetBar.eButtonColor)

        ''' <summary>
        ''' The bound field for plain columns; for conditioned and accumulated columns it is only
        ''' the field read from each row's bound item.
        ''' </summary>
        <Category("ZenriTor")>
        <Description("Devuelve o establece el campo a mostrar en la columna.")>
        <Browsable(True)>
        Public Property Campo As String = ""

        ''' <summary>
        ''' Must be "Field=Value" with exactly one "="; the text is not trimmed, so spaces around
        ''' "=" become part of the field name and of the value.
        ''' </summary>
        <Category("ZenriTor")>
        <Description("Devuelve o establece la condición a evaluar la columna. Ejemplo: NombreColumna=Valor")>
        Public Property Condición As String = ""

        ''' <summary>
        ''' Added to the DataTable as a Double DataColumn named after Título, and the grid column
        ''' binds to that name, so Título must be a column name not already in the table.
        ''' </summary>
        <Category("ZenriTor")>
        <Description("Devuelve o establece la expresión a calcular en la columna.")>
        Public Property Expresión As String = ""

        <Category("ZenriTor")>
        <Description("Devuelve o establece el formato de la columna.")>
        Public Property Formato As String = ""

        <Category("ZenriTor")>
        <Description("Devuelve o establece si la columna puede ordenarse.")>
        Public Property Ordenable As Boolean = False

        <Category("ZenriTor")>
        <Description("Devuelve o establece el tipo de la columna.")>
        Public Property Tipo As SpecialColumnType = SpecialColumnType.Etiqueta

        <Category("ZenriTor")>
        <Description("Devuelve o establece el título a mostrar en la columna.")>
        Public Property Título As String = ""

        ''' <summary>
        ''' For an accumulated column the total is its final running sum; for any other column it is
        ''' the sum of the displayed cell values.
        ''' </summary>
        <Category("ZenriTor")>
        <Description("Devuelve o establece si la columna debe presentar los totales.")>
        Public Property Totalizable As Boolean = False

#End Region

    End Class

#End Region

#Region "Veriables"

    ''' <summary>
    ''' Counters rebuilt by each CargarColumnasEspeciales run; they decide which of the Calcular
    ''' steps run. A column that is both accumulated and totalizable counts only as accumulated.
    ''' </summary>
    Private _TotalColumnasAcumuladas As Integer = 0
    Private _TotalColumnasTotalizadas As Integer = 0
    Private _TotalColumnasCondicionadas As Integer = 0
    ''' <summary>
    ''' Set on the first paint outside the designer.
    ''' </summary>
    Private _Pintado As Boolean = False

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised in Begin/End pairs around column rebuilding and recalculation; DataSourceChanged
    ''' nests the pair raised by CargarColumnasEspeciales inside its own.
    ''' </summary>
    Public Shadows Event BeginUpdate(sender As Object)
    Public Shadows Event EndUpdate(sender As Object)

#Region "Cell events"

    ''' <summary>
    ''' Raised with the detail grid as sender; the column type is worked out from the grid column's
    ''' class.
    ''' </summary>
    Public Shadows Event CellClick(sender As Object, Renglón As Integer, Columna As Integer, TipoColumna As SpecialColumn.SpecialColumnType)
    Public Shadows Event ColumnClick(sender As Object, Columna As Integer, TipoColumna As SpecialColumn.SpecialColumnType)

#End Region

#Region "Key events"

    Public Shadows Event PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
    Public Shadows Event KeyDown(sender As Object, e As KeyEventArgs)

#End Region

#End Region

#Region "Properties"

    <Category("ZenriTor")>
    <Description("Devuelve el control correspondiente al area de detalle.")>
    Public ReadOnly Property GridDetalle As DevComponents.DotNetBar.Controls.DataGridViewX
        Get
            Return ctrDataGridDetalle
        End Get
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve el control correspondiente al area de totales.")>
    Public ReadOnly Property GridTotales As DevComponents.DotNetBar.Controls.DataGridViewX
        Get
            Return ctrDataGridTotales
        End Get
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el número de columnas estáticas.")>
    Public Property FrozenColumns As Integer = 0

    <Category("ZenriTor")>
    <Description("Devuelve o establece el número de renglones estáticos.")>
    Public Property FrozenRows As Integer = 0

    <Category("ZenriTor")>
    <Description("Devuelve o establece el filtro de la consulta. Ejemplo: NombreColumna = Valor")>
    Public Property Filtro As String = ""

    <Category("ZenriTor")>
    <Description("Devuelve o establece el nombre de la columna ordenada al inicio de la consulta.")>
    Public Property SortColumn As String = ""

    <Category("ZenriTor")>
    <Description("Devuelve o establece la dirección del ordenamiento inicial.")>
    Public Property SortDirection As eSortDirection = eSortDirection.Ascending

    ''' <summary>
    ''' Setting this does the real work through the detail grid's DataSourceChanged handler; Nothing
    ''' resets both grids to the empty layout.
    ''' </summary>
    <Category("ZenriTor")>
    <Description("Devuelve o establece el origen de datos para el grid de detalles.")>
    Public Property DataSource() As Object
        Get
            Return ctrDataGridDetalle.DataSource
        End Get
        Set(ByVal value As Object)
            ctrDataGridDetalle.DataSource = value
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el valor que indica si deben mostrarse los totales.")>
    Public Property ShowTotales As Boolean
        Get
            Return Me.ctrDataGridTotales.Visible
        End Get
        Set(value As Boolean)
            Me.ctrDataGridTotales.Visible = value
        End Set
    End Property

#End Region

#Region "Functions"

    Private _ColumnasEspeciales As New List(Of SpecialColumn)

    ''' <summary>
    ''' Keeps the caller's list itself, so later width changes write into the caller's objects; both
    ''' grids are rebuilt from scratch.
    ''' </summary>
    Public Sub InicializaColumnas(Columnas As List(Of SpecialColumn))

        _ColumnasEspeciales = Columnas

        Me.ctrDataGridDetalle.Columns.Clear()
        Me.ctrDataGridTotales.Columns.Clear()

        Me.InicializaTotales()

        CargarColumnasEspeciales(True)

    End Sub

    ''' <summary>
    ''' Column 0 matches the detail grid's row header width so each following totals column lines up
    ''' under its detail column; freezing it keeps "Σ:" visible while the totals grid scrolls.
    ''' </summary>
    Private Sub InicializaTotales()

        ctrDataGridTotales.ColumnCount = 1
        ctrDataGridTotales.Columns(0).Name = ""
        ctrDataGridTotales.Columns(0).Width = ctrDataGridDetalle.RowHeadersWidth
        ctrDataGridTotales.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ctrDataGridTotales.Columns(0).Frozen = True
        ctrDataGridTotales.Rows.Add("Σ:")

    End Sub

    ''' <summary>
    ''' With Inicializando the matching totals columns are also created; otherwise only the detail
    ''' columns are rebuilt and the totals grid from the last InicializaColumnas is reused.
    ''' </summary>
    Private Sub CargarColumnasEspeciales(Optional Inicializando As Boolean = False)

        RaiseEvent BeginUpdate(Me)

        _TotalColumnasAcumuladas = 0
        _TotalColumnasTotalizadas = 0
        _TotalColumnasCondicionadas = 0

        Dim Columna As DataGridViewColumn
        Dim TextoTotal As String

        'Crea todas las columnas y las define como no sorteables

        For Each ColumnaEspecial In _ColumnasEspeciales

            Columna = Nothing
            Select Case ColumnaEspecial.Tipo
                Case SpecialColumn.SpecialColumnType.Etiqueta
                    Columna = New DataGridViewLabelXColumn
                Case SpecialColumn.SpecialColumnType.CheckBox
                    Columna = New DataGridViewCheckBoxXColumn
                    Columna.ReadOnly = True
            End Select

            If Columna IsNot Nothing Then

                If ColumnaEspecial.Acumulado = True Then
                    _TotalColumnasAcumuladas += 1
                Else
                    If ColumnaEspecial.Totalizable = True Then
                        _TotalColumnasTotalizadas += 1
                    End If
                End If
                If ColumnaEspecial.Condición <> "" Then
                    _TotalColumnasCondicionadas += 1
                End If

                Columna.Width = ColumnaEspecial.Ancho

                ' Conditioned and accumulated columns stay unbound because their cells are written
                ' by CalcularCondicionadas and CalcularAcumuladas; expression columns bind to the
                ' DataColumn named after Título.
                If ColumnaEspecial.Acumulado = False AndAlso ColumnaEspecial.Condición = "" Then
                    If ColumnaEspecial.Expresión = "" Then
                        Columna.DataPropertyName = ColumnaEspecial.Campo
                    Else
                        Columna.DataPropertyName = ColumnaEspecial.Título
                    End If
                End If

                Columna.HeaderText = ColumnaEspecial.Título
                Columna.HeaderCell.Style.Alignment = ColumnaEspecial.AlineaciónEncabezado
                Columna.DefaultCellStyle.Alignment = ColumnaEspecial.AlineaciónCelda
                Columna.DefaultCellStyle.Format = ColumnaEspecial.Formato

                Columna.Frozen = False

                If ColumnaEspecial.Ordenable Then
                    Columna.SortMode = DataGridViewColumnSortMode.Automatic
                Else
                    Columna.SortMode = DataGridViewColumnSortMode.NotSortable
                End If

                ctrDataGridDetalle.Columns.Add(Columna)

                If Inicializando Then

                    ' Read after the detail column is added, so for the first special column this
                    ' is 1: the totals grid grows to 2 columns and the new one is index 1, one to
                    ' the right of its detail column.
                    Dim Column As Integer = ctrDataGridDetalle.ColumnCount

                    ctrDataGridTotales.ColumnCount = Column + 1
                    ctrDataGridTotales.Columns(Column).Name = ""
                    ctrDataGridTotales.Columns(Column).DefaultCellStyle.Alignment = ColumnaEspecial.AlineaciónCelda
                    ctrDataGridTotales.Columns(Column).DefaultCellStyle.Format = ColumnaEspecial.Formato
                    ctrDataGridTotales.Columns(Column).Width = ColumnaEspecial.Ancho
                    ctrDataGridTotales.Columns(Column).Frozen = False
                    ctrDataGridTotales.Rows(0).Cells(Column).Value = ""

                End If

            End If

            If Inicializando Then

                TextoTotal = ""
                If ColumnaEspecial.Totalizable Then
                    ' A totalizable column starts with a zero in its own format, e.g. "0.00" for
                    ' Formato "N2"; other columns show an empty cell.
                    TextoTotal = CDbl("0").ToString(ColumnaEspecial.Formato)
                End If

                ctrDataGridTotales.Rows(0).Cells(ctrDataGridTotales.ColumnCount - 1).Value = TextoTotal

            End If

        Next

        ' Running sums depend on the row order they were computed in and are not recomputed after
        ' sorting, so sorting is turned off for all columns.
        If _TotalColumnasAcumuladas > 0 Then
            For Each Columna In ctrDataGridDetalle.Columns
                Columna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End If

        RaiseEvent EndUpdate(Me)

    End Sub

    Private Sub Me_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Paints from the designer are ignored.
        If Not _Pintado AndAlso Not Me.DesignMode Then
            _Pintado = True
        End If
    End Sub

#End Region

#Region "Grid events"

#Region "Detail events"

    Private Sub ctrDataGridDetalle_Scroll(sender As Object, e As ScrollEventArgs) Handles ctrDataGridDetalle.Scroll
        ' Only horizontal moves are copied, keeping totals under their columns; the totals grid
        ' has a single row, so vertical scrolling has nothing to mirror.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            ctrDataGridTotales.HorizontalScrollingOffset = e.NewValue
        End If
    End Sub

    Private Sub ctrDataGridDetalle_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ctrDataGridDetalle.PreviewKeyDown
        RaiseEvent PreviewKeyDown(ctrDataGridDetalle, e)
    End Sub

    Private Sub ctrDataGridDetalle_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrDataGridDetalle.KeyDown
        RaiseEvent KeyDown(ctrDataGridDetalle, e)
    End Sub

#Region "Column events"

    Private Sub ctrDataGridDetalle_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles ctrDataGridDetalle.ColumnWidthChanged

        ' Hidden columns keep their place in both grids. For example, index 3 maps to list
        ' entry 3 and totals column 4. The width is saved back into
        ' the caller's SpecialColumn objects, since the list is held by reference.
        Dim ColumnaEspecial = e.Column.Index + 1
        _ColumnasEspeciales(ColumnaEspecial - 1).Ancho = e.Column.Width
        ctrDataGridTotales.Columns(ColumnaEspecial).Width = e.Column.Width

    End Sub

#End Region

#Region "Cell(s) events"

    Private Sub ctrDataGridDetalle_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ctrDataGridDetalle.CellContentClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' Header and row indexes of -1 are filtered out above, so only data cells reach this
            ' mapping.
            Dim TipoColumna As SpecialColumn.SpecialColumnType = SpecialColumn.SpecialColumnType.Etiqueta
            Select Case True
                Case TypeOf ctrDataGridDetalle.Columns(e.ColumnIndex) Is DataGridViewLabelXColumn
                    TipoColumna = SpecialColumn.SpecialColumnType.Etiqueta
                Case TypeOf ctrDataGridDetalle.Columns(e.ColumnIndex) Is DataGridViewCheckBoxXColumn
                    TipoColumna = SpecialColumn.SpecialColumnType.CheckBox
            End Select
            RaiseEvent CellClick(ctrDataGridDetalle, e.RowIndex, e.ColumnIndex, TipoColumna)
        End If
    End Sub

    Private Sub ctrDataGridDetalle_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ctrDataGridDetalle.ColumnHeaderMouseClick
        ' A click on the row header column gives -1 and raises nothing.
        If e.ColumnIndex >= 0 Then
            Dim TipoColumna As SpecialColumn.SpecialColumnType = SpecialColumn.SpecialColumnType.Etiqueta
            Select Case True
                Case TypeOf ctrDataGridDetalle.Columns(e.ColumnIndex) Is DataGridViewLabelXColumn
                    TipoColumna = SpecialColumn.SpecialColumnType.Etiqueta
                Case TypeOf ctrDataGridDetalle.Columns(e.ColumnIndex) Is DataGridViewCheckBoxXColumn
                    TipoColumna = SpecialColumn.SpecialColumnType.CheckBox
            End Select
            RaiseEvent ColumnClick(ctrDataGridDetalle, e.ColumnIndex, TipoColumna)
        End If
    End Sub

#End Region

    Private Sub ctrDataGridDetalle_Sorted(sender As Object, e As EventArgs) Handles ctrDataGridDetalle.Sorted

        RaiseEvent BeginUpdate(Me)
        ' Conditioned cells are unbound, so after a sort they are refilled from each row's bound
        ' item in the new order.
        If _TotalColumnasCondicionadas > 0 Then
            CalcularCondicionadas()
        End If
        RaiseEvent EndUpdate(Me)

    End Sub

#Region "Definición de las columnas y origen de datos"

    Private Sub ctrDataGridDetalle_DataSourceChanged(sender As Object, e As EventArgs) Handles ctrDataGridDetalle.DataSourceChanged

        ' Stops the grid from adding a column for every table field; only the special columns are
        ' shown.
        ctrDataGridDetalle.AutoGenerateColumns = False

        If ctrDataGridDetalle.DataSource Is Nothing Then

            ' A Nothing source, including a failed filter below, rebuilds the empty layout from
            ' the current list.
            InicializaColumnas(_ColumnasEspeciales)

        Else

            ctrDataGridDetalle.Columns.Clear()

            Dim dt As DataTable

            ' Produces e.g. "Fecha DESC" on the table's DefaultView; a source that is not a
            ' DataTable or an unknown column name is ignored and the data keeps its order.
            If SortColumn <> "" AndAlso SortDirection <> eSortDirection.None Then
                Try
                    Dim Sort As String = SortColumn
                    If SortDirection = eSortDirection.Ascending Then
                        Sort &= " ASC"
                    Else
                        Sort &= " DESC"
                    End If
                    CType(ctrDataGridDetalle.DataSource, DataTable).DefaultView.Sort = Sort
                Catch ex As Exception
                    'Do Nothing
                End Try
            End If

            ' The filter is applied once: the matching rows are copied to a new table, Filtro is
            ' cleared and that table is assigned, which re-enters this handler with no filter and
            ' runs the rest on the copy.
            If Filtro = "" Then
                dt = CType(ctrDataGridDetalle.DataSource, DataTable)
            Else
                Try
                    ' CopyToDataTable throws when no rows match, as does an invalid filter
                    ' expression, so both cases end with a Nothing source and an empty grid.
                    dt = CType(ctrDataGridDetalle.DataSource, DataTable).Select(Filtro).CopyToDataTable
                Catch EX2 As Exception
                    dt = Nothing
                End Try
                Me.Filtro = ""
                ctrDataGridDetalle.DataSource = dt
                Exit Sub
            End If

            RaiseEvent BeginUpdate(Me)

            'Crea las columnas de cálculo
            For Each ColumnaEspecial In _ColumnasEspeciales
                ' When the same table is assigned again, Add throws for the existing column name
                ' and the column already in the table is kept.
                If ColumnaEspecial.Expresión <> "" Then
                    Try
                        Dim Col As New DataColumn
                        Col.DataType = GetType(Double)
                        Col.Expression = ColumnaEspecial.Expresión
                        Col.ColumnName = ColumnaEspecial.Título
                        ctrDataGridDetalle.DataSource.Columns.Add(Col)
                    Catch ex As Exception
                        'Do Nothing
                    End Try
                End If
            Next

            'Crea las columnas especiales
            CargarColumnasEspeciales()

            ' Freezing a column also freezes those to its left; FrozenColumns = 2 freezes detail
            ' column 1 and totals column 2, the totals grid being one column to the right.
            If FrozenColumns > 0 Then
                If ctrDataGridDetalle.Columns.Count >= FrozenColumns Then
                    ctrDataGridDetalle.Columns(FrozenColumns - 1).Frozen = True
                    ctrDataGridTotales.Columns(FrozenColumns).Frozen = True
                End If
            End If

            ' Freezing row FrozenRows - 1 also freezes the rows above it; the rule is skipped when
            ' there are fewer rows.
            If FrozenRows > 0 Then
                If ctrDataGridDetalle.Rows.Count >= FrozenRows Then
                    ctrDataGridDetalle.Rows(FrozenRows - 1).Frozen = True
                End If
            End If

            ' Conditioned and accumulated cells must be filled before the auto totals, because
            ' those sum the displayed cell values.
            If _TotalColumnasCondicionadas > 0 Then
                CalcularCondicionadas()
            End If

            If _TotalColumnasAcumuladas > 0 Then
                CalcularAcumuladas()
            End If

            If _TotalColumnasTotalizadas > 0 Then
                CalcularAutoTotalizables()
            End If

            RaiseEvent EndUpdate(Me)

        End If

    End Sub

    Private Sub CalcularCondicionadas()

        'Calcula las columnas condicionadas
        Dim Columnas As New List(Of Integer)
        ' Collects indexes into the special column list, which are also detail column indexes
        ' since both keep the same order.
        For N = 0 To _ColumnasEspeciales.Count - 1
            If _ColumnasEspeciales(N).Condición <> "" AndAlso Not Columnas.Contains(N) Then
                Columnas.Add(N)
            End If
        Next

        Dim R As Integer = 0
        For Each RW As DataGridViewRow In ctrDataGridDetalle.Rows
            For Each C In Columnas
                'Se tuvo que hacer así para evitar un WrongArgumentException
                Dim Value As Boolean = False
                Try
                    Dim T() As String = _ColumnasEspeciales(C).Condición.Split("=")
                    ' A condition without exactly one "=" never matches, so its cells stay empty.
                    If T.Count = 2 Then
                        ' For "Estado=A", a row whose Estado is "A" shows its Campo value and any
                        ' other row shows an empty cell; a missing field throws and is caught,
                        ' leaving the cell empty.
                        Value = RW.DataBoundItem(T(0)) = T(1)
                    End If
                Catch ex As Exception
                    'Do Nothing
                End Try
                If Value Then
                    RW.Cells(C).Value = RW.DataBoundItem(_ColumnasEspeciales(C).Campo)
                Else
                    RW.Cells(C).Value = ""
                End If
            Next
            R += 1
        Next

    End Sub

    Private Sub CalcularAcumuladas()

        ' Maps each accumulated column index to its running sum, starting at 0 for each
        ' recalculation.
        Dim Columnas As New Dictionary(Of Integer, Double)
        For N = 0 To _ColumnasEspeciales.Count - 1
            If _ColumnasEspeciales(N).Acumulado AndAlso Not Columnas.ContainsKey(N) Then
                Columnas.Add(N, 0)
            End If
        Next
        Dim Cols() = Columnas.Keys.ToArray

        For Each RW As DataGridViewRow In ctrDataGridDetalle.Rows
            ' The grid's new-row placeholder has no bound item and gets no value.
            If RW.DataBoundItem Is Nothing Then Continue For
            For Each C In Cols
                Dim Valor = RW.DataBoundItem(_ColumnasEspeciales(C).Campo)
                ' A DBNull adds nothing but the cell still shows the running sum; values 5,
                ' DBNull, 3 with Formato "0" show "5", "5", "8".
                If Not IsDBNull(Valor) Then Columnas(C) += CDbl(Valor)
                RW.Cells(C).Value = Columnas(C).ToString(_ColumnasEspeciales(C).Formato)
            Next
        Next

        For Each C In Cols
            If _ColumnasEspeciales(C).Totalizable Then
                ' The last running sum is the column total; it is stored as a Double and formatted
                ' by the totals column's Format.
                Me.ctrDataGridTotales.Rows(0).Cells(C + 1).Value = Columnas(C)
            End If
        Next

    End Sub

    Private Sub CalcularAutoTotalizables()

        Dim Columnas As New Dictionary(Of Integer, Double)
        For N = 0 To _ColumnasEspeciales.Count - 1
            ' Accumulated columns are left out because CalcularAcumuladas already wrote their
            ' totals.
            If _ColumnasEspeciales(N).Totalizable AndAlso Not _ColumnasEspeciales(N).Acumulado AndAlso Not Columnas.ContainsKey(N) Then
                Columnas.Add(N, 0)
            End If
        Next

        Dim Cols() = Columnas.Keys.ToArray

        For Each C In Cols
            Dim DT = DataTableFromDataColumn(ctrDataGridDetalle, C)
            ' Sums the values as shown in the detail cells, so conditioned columns only count the
            ' rows that met their condition.
            ctrDataGridTotales.Rows(0).Cells(C + 1).Value = DT.Compute("SUM(Columna)", "")
        Next

    End Sub

    ''' <summary>
    ''' Builds a one-column Double table from one grid column so DataTable.Compute can sum it; rows
    ''' without a bound item are skipped.
    ''' </summary>
    Function DataTableFromDataColumn(ByVal DataGrid As DataGridView, ByVal Columna As Integer) As DataTable
        Dim DT As New DataTable
        DT.Columns.Add(New DataColumn("Columna", GetType(Double)))
        For Each RW As DataGridViewRow In DataGrid.Rows
            If RW.DataBoundItem IsNot Nothing Then
                Dim dtRow = DT.NewRow
                ' Val turns empty or non-numeric text into 0 and reads only the leading number of
                ' text such as "12abc", giving 12.
                dtRow(0) = Val(RW.Cells(Columna).Value)
                DT.Rows.Add(dtRow)
            End If
        Next
        Return DT
    End Function

#End Region

#End Region

#End Region

End Class
End Namespace
