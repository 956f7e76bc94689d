' A grid control built on AdvTree for entering rows of data. A list of Columna descriptors defines
' its columns, and each column's width and visibility are kept in the Windows registry under the
' application path plus CarpetaRegEdit. Rows enter through AddNewRow, which can first check for
' duplicates; AfterNodeInsert then gives each cell the alignment and numeric format of the
' descriptor whose Texto matches the header text. Cell values are read and written through
' GetColumnaValue and SetColumnaValue, which prefer a hosted label's text, so labels created by
' AddComentario become the value used by lookups and sums. InicializaColumnas must run before rows
' are added, because a descriptor's position in the list is used as the cell index.
Imports System.ComponentModel
Imports ZenriTor.Core.Funciones
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering

Namespace Controles
Public Class CaptureGrid
    Inherits AdvTree

#Region "Declaraciones"

    ''' <summary>
    ''' Row whose hosted labels were last given the selected text color; SelectionChanged sets those
    ''' labels back to the inactive color before it colors the new selection.
    ''' </summary>
    Dim _LastNodeSelected As Node
    ''' <summary>
    ''' True while DeleteSelectedRows removes nodes, so AfterNodeRemove and SelectionChanged skip
    ''' their work and ContenidoChanged is raised once at the end instead of once per row.
    ''' </summary>
    Dim _IsDeleting As Boolean = False
    ''' <summary>
    ''' Describes one column. InicializaColumnas builds one header per instance and stores the
    ''' instance in the header's Tag, and other methods match a descriptor to a header or cell by
    ''' Texto, so Texto values should be unique.
    ''' </summary>
    Public Class Columna
        ''' <summary>
        ''' The extra members are aliases that share the three base values, so the Select Case in
        ''' Me_AfterNodeInsert covers them too; for example MiddleRight equals Derecha and gets the
        ''' far-aligned style.
        ''' </summary>
        Public Enum AlineaciónColumnaEnum
            Izquierda
            Centro
            Derecha
            MiddleLeft = Izquierda : MiddleCenter = Centro : MiddleRight = Derecha ' WhatsApp (007)
            Texto_Izquierda = Izquierda : Texto_Derecha = Derecha ' Inventarios (007)
            Central = Centro ' Ventas Documentos (007)
            Left = Izquierda : Right = Derecha ' Ticket (007)
        End Enum

        Private _Alineación As AlineaciónColumnaEnum = AlineaciónColumnaEnum.Izquierda

        Property Alineación() As AlineaciónColumnaEnum
            Get
                Return _Alineación
            End Get
            Set(ByVal Value As AlineaciónColumnaEnum)
                _Alineación = Value
            End Set
        End Property

        ''' <summary>
        ''' Used only when PermitirDuplicados is False: AddNewRow treats a new row as a duplicate
        ''' when it matches an existing row in every column that has this flag.
        ''' </summary>
        Private _ChecarDuplicados As Boolean
        Property ChecarDuplicados() As Boolean
            Get
                Return _ChecarDuplicados
            End Get
            Set(ByVal Value As Boolean)
                _ChecarDuplicados = Value
            End Set
        End Property

        Private _Formato As String
        Property Formato() As String
            Get
                Return _Formato
            End Get
            Set(ByVal Value As String)
                _Formato = Value
            End Set
        End Property

        Private _Texto As String
        Property Texto() As String
            Get
                Return _Texto
            End Get
            Set(ByVal Value As String)
                _Texto = Value
            End Set
        End Property

        Private _Campo As String
        Property Campo() As String
            Get
                Return _Campo
            End Get
            Set(ByVal Value As String)
                _Campo = Value
            End Set
        End Property

        ''' <summary>
        ''' When False, the header gets zero width and is hidden, and its saved registry settings
        ''' are not read.
        ''' </summary>
        Private _ShowInGrid As Boolean
        Property ShowInGrid() As Boolean
            Get
                Return _ShowInGrid
            End Get
            Set(ByVal Value As Boolean)
                _ShowInGrid = Value
            End Set
        End Property

        ''' <summary>
        ''' For each column with this flag, AddNewRow turns the new cell into a hosted LabelX that
        ''' holds the cell's text.
        ''' </summary>
        Private _UseHostControl As Boolean
        Property UseHostControl() As Boolean
            Get
                Return _UseHostControl
            End Get
            Set(ByVal Value As Boolean)
                _UseHostControl = Value
            End Set
        End Property

        ''' <summary>
        ''' Copied to the header's Editable flag and adds a small edit icon; Me_NodeDoubleClick
        ''' raises EditarCelda only for editable headers.
        ''' </summary>
        Private _Editable As Boolean
        Property Editable() As Boolean
            Get
                Return _Editable
            End Get
            Set(ByVal Value As Boolean)
                _Editable = Value
            End Set
        End Property

        ''' <summary>
        ''' Defaults give a visible, left-aligned, read-only column with no format and no duplicate
        ''' check; UseHostControl keeps its default of False.
        ''' </summary>
        Public Sub New()
            Alineación = AlineaciónColumnaEnum.Izquierda
            ChecarDuplicados = False
            Formato = ""
            Texto = ""
            Campo = ""
            ShowInGrid = True
            Editable = False
        End Sub
    End Class

    ''' <summary>
    ''' Raised after every node insert, after a removal outside DeleteSelectedRows, and once at the
    ''' end of DeleteSelectedRows.
    ''' </summary>
    Public Event ContenidoChanged(ByVal sender As Object)

    'Press Double Click
    Public Event EditarCelda(ByVal sender As Object, ByRef Nodo As Node, ByRef Celda As Cell, ByVal Columna As CaptureGrid.Columna)
    ''' <summary>
    ''' Raised by AddNewRow for an existing row that matches on all flagged columns; if a handler
    ''' sets Cancelar to True, the add stops and AddNewRow returns Nothing.
    ''' </summary>
    Public Event RegistroDuplicado(ByRef Nodo As Node, ByRef Cancelar As Boolean)

    ''' <summary>
    ''' Raised by DeleteSelectedRows before anything is removed; setting Cancelar to True leaves
    ''' every row in place.
    ''' </summary>
    Public Event EliminarNodosBegin(ByRef Cancelar As Boolean)

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Subfolder appended to the application's registry path; inside it the keys are the header
    ''' text plus "_Width" or "_Visible".
    ''' </summary>
    <Category("ZenriTor"), Description("Devuelve o establece la ruta de la carpeta RegEdit para guardar la configuración de las columnas.")>
    Property CarpetaRegEdit() As String = "\Capturas"

    ''' <summary>
    ''' One shared style instance is assigned to StyleNormal of every center-aligned cell, so
    ''' changing its properties changes all of those cells at once.
    ''' </summary>
    <Category("ZenriTor"), Description("Devuelve o establece la ruta de la carpeta RegEdit para guardar la configuración de las columnas.")>
    Property AlineaciónCentro() As New ElementStyle With {.TextAlignment = eStyleTextAlignment.Center}
    <Category("ZenriTor"), Description("Devuelve o establece la ruta de la carpeta RegEdit para guardar la configuración de las columnas.")>
    Property AlineaciónDerecha() As New ElementStyle With {.TextAlignment = eStyleTextAlignment.Far}

    <Category("ZenriTor"), Description("Devuelve o establece la ruta de la carpeta RegEdit para guardar la configuración de las columnas.")>
    Property AlineaciónIzquierda() As New ElementStyle With {.TextAlignment = eStyleTextAlignment.Near}

    <Category("ZenriTor"), Description("Devuelve o establece si puede eliminarse un renglón con la tecla suprimir.")>
    Property CanDeleteWithSuprim() As Boolean = True

    <Category("ZenriTor"), Description("Devuelve o establece si deben buscarse registros duplicados al agregar nuevos renglones")>
    Property PermitirDuplicados() As Boolean = True

    ''' <summary>
    ''' Ordered list of descriptors; index i describes the header and cell at index i.
    ''' InicializaColumnas replaces the list with the caller's own list object.
    ''' </summary>
    Private _Columnas As New List(Of Columna)

#End Region

#Region "Métodos públicos"

    ''' <summary>
    ''' Rebuilds every header from the descriptors. A visible column reads its saved width (default
    ''' 100) and visibility (default True); the registry returns Object, so CInt and CBool convert
    ''' it.
    ''' </summary>
    Public Sub InicializaColumnas(ByVal Columnas As List(Of Columna))
        Me.Columns.Clear()
        _Columnas = Columnas
        For Each C As Columna In _Columnas
            Dim nc As New DevComponents.AdvTree.ColumnHeader With {.SortingEnabled = False, .Editable = C.Editable, .Text = C.Texto, .Tag = C}
            If C.Editable Then nc.Image = Core.Funciones.Imágenes.Resize(My.Resources.SymbolEdit_16, 10, 10)
            If C.ShowInGrid Then
                nc.Width.Absolute = CInt(Core.Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & CarpetaRegEdit, nc.Text & "_Width", 100))
                nc.Visible = CBool(Core.Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & CarpetaRegEdit, nc.Text & "_Visible", True))
            Else
                nc.Width.Absolute = 0
                ' Hidden columns get zero width and are not visible.
                nc.Visible = False
            End If
            Me.Columns.Add(nc)
        Next
    End Sub

    ''' <summary>
    ''' Writes the current width and visibility of every header under keys built from its text, so
    ''' columns that share a header text overwrite each other's settings.
    ''' </summary>
    Public Sub SaveColumnas()
        For Each C As ColumnHeader In Me.Columns
            Core.Funciones.Registro.Windows.Grabar(Aplicación.RegistroWindows.Path & CarpetaRegEdit, C.Text & "_Width", C.Width.Absolute)
            Core.Funciones.Registro.Windows.Grabar(Aplicación.RegistroWindows.Path & CarpetaRegEdit, C.Text & "_Visible", C.Visible)
        Next
    End Sub

    ''' <summary>
    ''' Finds each new cell's descriptor by header text, applies the shared alignment style, and
    ''' applies the descriptor's format.
    ''' </summary>
    Private Sub Me_AfterNodeInsert(sender As Object, e As TreeNodeCollectionEventArgs) Handles Me.AfterNodeInsert
        For Each C As Cell In e.Node.Cells
            For Each X As Columna In _Columnas
                If C.ColumnHeader.Text = X.Texto Then
                    Select Case X.Alineación
                        Case Columna.AlineaciónColumnaEnum.Izquierda
                            C.StyleNormal = Me.AlineaciónIzquierda
                        Case Columna.AlineaciónColumnaEnum.Centro
                            C.StyleNormal = Me.AlineaciónCentro
                        Case Columna.AlineaciónColumnaEnum.Derecha
                            C.StyleNormal = Me.AlineaciónDerecha
                    End Select
                    ' Only formats that start with "N" are applied; for example "N2" sets
                    ' TextDisplayFormat, while "C2" or "" leave the cell's default display.
                    If X.Formato = "" OrElse Not X.Formato.StartsWith("N") Then Exit For
                    C.TextDisplayFormat = X.Formato
                    Exit For
                End If
            Next
        Next
        RaiseEvent ContenidoChanged(Me)
    End Sub

    ''' <summary>
    ''' Bulk deletes raise their own single ContenidoChanged, so removals during DeleteSelectedRows
    ''' are ignored here.
    ''' </summary>
    Private Sub Me_AfterNodeRemove(sender As Object, e As TreeNodeCollectionEventArgs) Handles Me.AfterNodeRemove
        If Not _IsDeleting Then RaiseEvent ContenidoChanged(Me)
    End Sub

    ''' <summary>
    ''' Delete removes the selected rows only when CanDeleteWithSuprim is True; the key press is
    ''' marked handled so the base control does not also process it.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete AndAlso CanDeleteWithSuprim Then
            e.Handled = True
            e.SuppressKeyPress = True
            Call DeleteSelectedRows()
        End If
    End Sub

    ''' <summary>
    ''' Hosted labels do not follow the row selection colors by themselves, so their ForeColor is
    ''' set from the Office 2007 color table: inactive for the old row, selected for the new rows.
    ''' </summary>
    Private Sub CaptureGrid_SelectionChanged(sender As Object, e As EventArgs) Handles Me.SelectionChanged
        If _IsDeleting Then Return
        If Not _LastNodeSelected Is Nothing Then
            For Each c As Cell In _LastNodeSelected.Cells
                If Not c.HostedControl Is Nothing AndAlso TypeOf c.HostedControl Is LabelX Then
                    With CType(c.HostedControl, DevComponents.DotNetBar.LabelX)
                        Dim Renderer As Office2007Renderer = CType(GlobalManager.Renderer, Office2007Renderer)
                        ' With no renderer, the handler leaves early and _LastNodeSelected keeps
                        ' its previous row.
                        If Renderer Is Nothing Then Exit Sub
                        .ForeColor = Renderer.ColorTable.AdvTree.Selection.FullRowSelectInactive.TextColor
                    End With
                End If
            Next
        End If
        If Me.SelectedNodes.Count = 0 Then Exit Sub
        For Each Node As Node In Me.SelectedNodes
            For Each H As Cell In Node.Cells
                If Not H.HostedControl Is Nothing AndAlso TypeOf H.HostedControl Is LabelX Then
                    With CType(H.HostedControl, DevComponents.DotNetBar.LabelX)
                        Dim Renderer As Office2007Renderer = CType(GlobalManager.Renderer, Office2007Renderer)
                        If Renderer Is Nothing Then Exit Sub
                        .ForeColor = Renderer.ColorTable.AdvTree.Selection.FullRowSelect.TextColor
                    End With
                End If
            Next
        Next
        ' Only the first selected node is recorded, and it is the row reset on the next selection
        ' change.
        _LastNodeSelected = Me.SelectedNodes(0)
    End Sub

    ''' <summary>
    ''' Needs exactly one value per header, or it returns Nothing without adding. The first value
    ''' becomes the node text (cell 0) and each later value becomes another cell, all converted with
    ''' CStr.
    ''' </summary>
    Public Function AddNewRow(ByVal ParamArray Datos() As Object) As Node
        Dim Nodo As Node = Nothing
        If Datos.Length <> Me.Columns.Count Then Return Nodo
        If Not PermitirDuplicados Then
            ' Collects the indexes of flagged columns as a comma list; for example, flags on
            ' columns 0 and 2 give "0,2", which is split back into positions.
            Dim ColumnasDuplicado As String = ""
            Dim Ind As Integer = 0
            For Each X As Columna In _Columnas
                If X.ChecarDuplicados Then
                    If ColumnasDuplicado = "" Then
                        ColumnasDuplicado = CStr(Ind)
                    Else
                        ColumnasDuplicado &= "," & Ind
                    End If
                End If
                Ind += 1
            Next
            If ColumnasDuplicado <> "" Then
                Dim Pos() As String = ColumnasDuplicado.Split(","c)
                For Each N As Node In Me.Nodes
                    Dim EsDuplicado As Boolean = True
                    For Each Valor As String In Pos
                        ' Example: a new row ("A1", "x", 5) checked on columns 0 and 2 against a
                        ' row holding "A1", "y", "5" matches on both, so it counts as a duplicate.
                        If GetColumnaValue(N, CInt(Valor)) <> Datos(CInt(Valor)) Then EsDuplicado = False
                        If Not EsDuplicado Then Exit For
                    Next
                    If EsDuplicado Then
                        Dim Cancel As Boolean = False
                        RaiseEvent RegistroDuplicado(N, Cancel)
                        ' If no handler cancels, the scan goes on and the row is still added after
                        ' it.
                        If Cancel Then Return Nodo
                    End If
                Next
            End If
        End If
        Nodo = New Node(CStr(Datos(0)))
        For i As Integer = 1 To Datos.Length - 1
            Nodo.Cells.Add(New Cell(CStr(Datos(i))))
        Next
        ' Adding fires AfterNodeInsert, which styles the cells and raises ContenidoChanged before
        ' any hosted labels exist.
        Me.Nodes.Add(Nodo)
        For Each C As Columna In _Columnas
            If C.UseHostControl Then
                ' NuevoRenglón is False, so the label holds only the cell's existing text instead
                ' of that text repeated on a second line.
                AddComentario(Nodo, C.Texto, GetColumnaValue(Nodo, C.Texto), False)
            End If
        Next
        Return Nodo
    End Function

    ''' <summary>
    ''' Removes every selected row, then selects the row at the last removed position, or the last
    ''' row. Returns the new selection, or Nothing when the grid is empty.
    ''' </summary>
    Public Function DeleteSelectedRows() As Node
        If Me.SelectedNodes.Count = 0 Then Return Nothing
        Dim Cancelar As Boolean = False
        RaiseEvent EliminarNodosBegin(Cancelar)
        If Cancelar Then Return Me.SelectedNodes(0)
        _IsDeleting = True
        Dim Ind As Integer = 0
        Dim Lista As New List(Of Integer)
        ' Indexes are collected first because removing nodes changes both the selection and the
        ' indexes.
        For Each Nodo In Me.SelectedNodes
            Lista.Add(Nodo.index)
        Next
        Dim Offset As Integer = 0
        If Lista.Count > 0 Then
            Lista.Sort()
            For Each Nodo As Integer In Lista
                ' Each removal shifts later rows up by one, so the offset is subtracted; for
                ' example, selected indexes 1 and 3 remove index 1, then index 3 - 1 = 2.
                Ind = Nodo - Offset
                If Ind >= 0 AndAlso Me.Nodes.Count >= Ind Then
                    Me.Nodes.RemoveAt(Ind)
                    Offset += 1
                End If
            Next
        End If
        ' With rows 0 to 4 and rows 1 and 3 deleted, Ind ends at 2 and three rows remain, so
        ' SelectedIndex 2 selects what was row 4.
        If Ind >= 0 Then
            If Me.Nodes.Count > Ind Then
                Me.SelectedIndex = Ind
            Else
                If Me.Nodes.Count > 0 Then Me.SelectedNode = Me.Nodes(Me.Nodes.Count - 1)
            End If
        End If
        _IsDeleting = False
        RaiseEvent ContenidoChanged(Me)
        Return Me.SelectedNode
    End Function

    Public Function SumarColumna(ByVal Columna As Integer) As Double
        Dim Valor As Double = 0
        ' A negative position, such as GetColumna's -1 for an unknown name, gives a total of 0.
        If Columna <= -1 Then Return Valor
        For Each Nodo As Node In Me.Nodes
            ' This reads the value that GetColumnaValue returns, so hosted label text is used.
            ' Non-numeric cells are skipped. For example, "10", "abc" and "2.5" sum to 12.5 when
            ' the culture uses "." as the decimal separator.
            Dim Texto As String = GetColumnaValue(Nodo, Columna)
            If IsNumeric(Texto) Then Valor += CDbl(Texto)
        Next
        Return Valor
    End Function

    ''' <summary>
    ''' Resolves the name to a position with GetColumna and then sums that column.
    ''' </summary>
    Public Function SumarColumna(ByVal Columna As String) As Double
        Dim Pos As Integer = GetColumna(Columna)
        Return SumarColumna(Pos)
    End Function

    Public Function SumarColumnaWhere(ByVal Columna As Integer, ByVal ColumnaFiltro As Integer, ByVal ValorFiltro As String) As Double
        Dim Valor As Double = 0
        If Columna > -1 AndAlso ColumnaFiltro > -1 Then
            For Each Nodo As Node In Me.Nodes
                ' The filter is a plain string comparison, and both columns are read through
                ' GetColumnaValue, so hosted label text is used. If either column is unknown, the
                ' result is 0.
                If GetColumnaValue(Nodo, ColumnaFiltro) = ValorFiltro Then
                    Dim Texto As String = GetColumnaValue(Nodo, Columna)
                    If IsNumeric(Texto) Then Valor += CDbl(Texto)
                End If
            Next
        End If
        Return Valor
    End Function

    ''' <summary>
    ''' Both names are resolved with GetColumna; if either one is not found, the sum is 0.
    ''' </summary>
    Public Function SumarColumnaWhere(ByVal Columna As String, ByVal ColumnaFiltro As String, ByVal ValorFiltro As String) As Double
        Dim Pos As Integer = GetColumna(Columna)
        Dim PosFiltro As Integer = GetColumna(ColumnaFiltro)
        Return SumarColumnaWhere(Pos, PosFiltro, ValorFiltro)
    End Function

    ''' <summary>
    ''' Returns the position of the first descriptor whose Texto equals the name (case-sensitive),
    ''' or -1 when none matches.
    ''' </summary>
    Public Function GetColumna(ByVal Columna As String) As Integer
        Dim Pos As Integer = -1
        Dim Ind As Integer = 0
        For Each C As Columna In Me._Columnas
            If C.Texto = Columna Then
                Pos = Ind
                Exit For
            End If
            Ind += 1
        Next
        Return Pos
    End Function

    ''' <summary>
    ''' A hosted control's text takes priority over the cell text, so a comment label's text is the
    ''' value. Returns "" for a missing node or a negative position.
    ''' </summary>
    Public Function GetColumnaValue(ByVal Nodo As Node, ByVal Columna As Integer) As String
        Dim Ret As String = ""
        If Nodo Is Nothing OrElse Columna <= -1 Then Return Ret
        If Not Nodo.Cells(Columna).HostedControl Is Nothing Then
            Ret = Nodo.Cells(Columna).HostedControl.Text
        Else
            Ret = Nodo.Cells(Columna).Text
        End If
        Return Ret
    End Function

    Public Function GetColumnaValue(ByVal Nodo As Node, ByVal Columna As String) As String
        Dim Pos As Integer = GetColumna(Columna)
        Return GetColumnaValue(Nodo, Pos)
    End Function

    ''' <summary>
    ''' Reads from the selected node; when nothing is selected the result is "".
    ''' </summary>
    Public Function GetColumnaValue(ByVal Columna As String) As String
        Return GetColumnaValue(Me.SelectedNode, Columna)
    End Function

    ''' <summary>
    ''' Returns the first row, in grid order, whose value in the column equals Valor; if none
    ''' matches, it returns Nothing.
    ''' </summary>
    Public Function GetRowWithValue(ByVal Columna As Integer, ByVal Valor As Object) As Node
        For Each Nodo As Node In Me.Nodes
            If GetColumnaValue(Nodo, Columna) = Valor Then Return Nodo
        Next
        Return Nothing
    End Function

    Public Function GetRowWithValue(ByVal Columna As String, ByVal Valor As Object) As Node
        For Each Nodo As Node In Me.Nodes
            If GetColumnaValue(Nodo, Columna) = Valor Then Return Nodo
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A row matches only when every name/value pair matches; arrays of different lengths return
    ''' Nothing at once.
    ''' </summary>
    Public Function GetRowWithValue(ByVal Columnas() As String, ByVal Valores() As Object) As Node
        If Columnas.Length <> Valores.Length Then Return Nothing
        For Each Nodo As Node In Me.Nodes
            Dim EsFila As Boolean = True
            Dim Pos As Integer = 0
            For Each Columna As String In Columnas
                If GetColumnaValue(Nodo, Columna) <> Valores(Pos) Then
                    EsFila = False
                End If
                If Not EsFila Then Exit For
                Pos += 1
            Next
            If EsFila Then Return Nodo
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Works like GetColumnaValue in reverse: it writes to the hosted label if there is one,
    ''' otherwise to the cell text, and does nothing for a missing node or a negative position.
    ''' </summary>
    Public Sub SetColumnaValue(ByVal Nodo As Node, ByVal Columna As Integer, ByVal Valor As Object)
        If Nodo Is Nothing OrElse Columna <= -1 Then Exit Sub
        If Not Nodo.Cells(Columna).HostedControl Is Nothing Then
            Nodo.Cells(Columna).HostedControl.Text = CStr(Valor)
        Else
            Nodo.Cells(Columna).Text = CStr(Valor)
        End If
    End Sub

    Public Sub SetColumnaValue(ByVal Nodo As Node, ByVal Columna As String, ByVal Valor As Object)
        Dim Pos As Integer = GetColumna(Columna)
        SetColumnaValue(Nodo, Pos, Valor)
    End Sub

    ''' <summary>
    ''' Writes to the selected node, so nothing happens when no row is selected.
    ''' </summary>
    Public Sub SetColumnaValue(ByVal Columna As Integer, ByVal Valor As Object)
        SetColumnaValue(Me.SelectedNode, Columna, Valor)
    End Sub

    Public Sub SetColumnaValue(ByVal Columna As String, ByVal Valor As Object)
        SetColumnaValue(Me.SelectedNode, Columna, Valor)
    End Sub

    ''' <summary>
    ''' The first call on a cell replaces it with a LabelX; later calls change that label's text.
    ''' NuevoRenglón adds the comment after the existing text on a new line, and LongitudMáxima
    ''' keeps only the start; for example, "Hola" plus "mundo" with a limit of 6 gives "Hola"
    ''' followed by a line break.
    ''' </summary>
    Public Sub AddComentario(ByVal Nodo As Node, ByVal Columna As Integer, ByVal Comentario As String, Optional ByVal NuevoRenglón As Boolean = True, Optional ByVal LongitudMáxima As Integer = -1)
        If Nodo Is Nothing OrElse Columna <= -1 Then Exit Sub
        Dim Parte As String = Comentario
        If Nodo.Cells(Columna).HostedControl Is Nothing Then
            If NuevoRenglón Then Parte = Nodo.Cells(Columna).Text & vbCrLf & Parte
            If LongitudMáxima >= 0 AndAlso Parte.Length > LongitudMáxima Then Parte = Parte.Substring(0, LongitudMáxima)
            ' The label takes its width from the column at creation time; its Tag holds the node
            ' so a click can select that row.
            Dim Etiqueta As New DevComponents.DotNetBar.LabelX With {.Width = Me.Columns(Columna).Width.Absolute, .WordWrap = True, .AutoSize = True}
            Etiqueta.BackColor = Color.Transparent
            Etiqueta.Dock = DockStyle.Fill
            Etiqueta.Text = Parte
            Etiqueta.Tag = Nodo
            AddHandler Etiqueta.Click, AddressOf HostedControl_Click
            ' From here on, GetColumnaValue, SetColumnaValue and the sums use the label's text
            ' instead of Cell.Text.
            Nodo.Cells(Columna).HostedControl = Etiqueta
        Else
            If NuevoRenglón Then Parte = Nodo.Cells(Columna).HostedControl.Text & vbCrLf & Parte
            If LongitudMáxima >= 0 AndAlso Parte.Length > LongitudMáxima Then Parte = Parte.Substring(0, LongitudMáxima)
            Nodo.Cells(Columna).HostedControl.Text = Parte
        End If
    End Sub

    Public Sub AddComentario(ByVal Nodo As Node, ByVal Columna As String, ByVal Comentario As String, Optional ByVal NuevoRenglón As Boolean = True, Optional ByVal LongitudMáxima As Integer = -1)
        Dim Pos As Integer = GetColumna(Columna)
        AddComentario(Nodo, Pos, Comentario, NuevoRenglón, LongitudMáxima)
    End Sub

    Public Sub AddComentario(ByVal Columna As Integer, ByVal Comentario As String, Optional ByVal NuevoRenglón As Boolean = True, Optional ByVal LongitudMáxima As Integer = -1)
        AddComentario(Me.SelectedNode, Columna, Comentario, NuevoRenglón, LongitudMáxima)
    End Sub

    Public Sub AddComentario(ByVal Columna As String, ByVal Comentario As String, Optional ByVal NuevoRenglón As Boolean = True, Optional ByVal LongitudMáxima As Integer = -1)
        AddComentario(Me.SelectedNode, Columna, Comentario, NuevoRenglón, LongitudMáxima)
    End Sub

#End Region

#Region "Metodos privados"

    ''' <summary>
    ''' A click on a hosted label selects the row stored in its Tag and gives the grid focus, like a
    ''' click on a plain cell. Tag is read with late binding, and any exception is ignored.
    ''' </summary>
    Private Sub HostedControl_Click(sender As Object, e As EventArgs)
        Try
            Me.SelectedNode = sender.tag
            Me.Focus()
        Catch ex As Exception
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Raises EditarCelda only for a cell under an editable header, passing the header's Tag, which
    ''' is the Columna descriptor set by InicializaColumnas.
    ''' </summary>
    Private Sub Me_NodeDoubleClick(sender As Object, e As TreeNodeMouseEventArgs) Handles MyBase.NodeDoubleClick
        Dim Celda As Cell = MyBase.GetCellAt(e.X, e.Y)
        If Celda Is Nothing Then Exit Sub
        If Celda.ColumnHeader.Editable Then
            RaiseEvent EditarCelda(Me, e.Node, Celda, Celda.ColumnHeader.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Releasing the mouse on a header raises EditarCelda for the selected row's cell in that
    ''' column, whether or not the column is editable; the cell is found by matching the header text
    ''' to a descriptor.
    ''' </summary>
    Private Sub Me_ColumnHeaderMouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.ColumnHeaderMouseUp
        Dim Nodo As Node = MyBase.SelectedNode
        If Nodo Is Nothing Then Exit Sub
        Dim Columna As ColumnHeader = CType(sender, ColumnHeader)
        If Columna Is Nothing Then Exit Sub
        Dim Pos As Integer = GetColumna(Columna.Text)
        If Pos = -1 Then Exit Sub
        RaiseEvent EditarCelda(Me, Nodo, Nodo.Cells(Pos), Columna.Tag)
    End Sub

#End Region

End Class

End Namespace
