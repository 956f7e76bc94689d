' Stand-in for DevComponents.AdvTree (commercial DotNetBar suite): AdvTree, Node, Cell, ColumnHeader, their
' collections, NodeConnector and the event arguments. The tree is drawn by itself (header, rows with cells,
' indentation of child nodes, check boxes, hosted controls), keeps its nodes and selection, edits cells
' with an editor control and raises the events callers handle.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports DevComponents.Editors

Namespace DevComponents.AdvTree

#Region "Argumentos de eventos"
    Public Class TreeNodeMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(Node As Node, Button As MouseButtons, Clicks As Integer, Delta As Integer, X As Integer, Y As Integer)
            MyBase.New(Button, Clicks, X, Y, Delta)
            Me.Node = Node
        End Sub
        Public ReadOnly Property Node As Node
    End Class
    Public Class TreeNodeCollectionEventArgs
        Inherits EventArgs
        Public Sub New(Action As eTreeAction, Node As Node)
            Me.Action = Action
            Me.Node = Node
        End Sub
        Public ReadOnly Property Action As eTreeAction
        Public ReadOnly Property Node As Node
    End Class
    Public Class AdvTreeNodeEventArgs
        Inherits EventArgs
        Public Sub New(Action As eTreeAction, Node As Node)
            Me.Action = Action
            Me.Node = Node
        End Sub
        Public ReadOnly Property Action As eTreeAction
        Public ReadOnly Property Node As Node
    End Class
    Public Class AdvTreeCellEventArgs
        Inherits EventArgs
        Public Sub New(Action As eTreeAction, Cell As Cell)
            Me.Action = Action
            Me.Cell = Cell
        End Sub
        Public ReadOnly Property Action As eTreeAction
        Public ReadOnly Property Cell As Cell
    End Class
    Public Class AdvTreeCellBeforeCheckEventArgs
        Inherits AdvTreeCellEventArgs
        Public Sub New(Action As eTreeAction, Cell As Cell, NewCheckState As CheckState)
            MyBase.New(Action, Cell)
            Me.NewCheckState = NewCheckState
        End Sub
        Public ReadOnly Property NewCheckState As CheckState
        Public Property Cancel As Boolean
    End Class
    Public Class CellEditEventArgs
        Inherits EventArgs
        Public Sub New(Cell As Cell, Action As eTreeAction, NewText As String)
            Me.Cell = Cell
            Me.Action = Action
            Me.NewText = NewText
        End Sub
        Public ReadOnly Property Cell As Cell
        Public ReadOnly Property Action As eTreeAction
        Public Property NewText As String
        Public Property NewValue As Object
        Public Property Cancel As Boolean
    End Class
    Public Class PrepareCellEditorEventArgs
        Inherits EventArgs
        Public Sub New(EditedCell As Cell, Editor As Object)
            Me.EditedCell = EditedCell
            Me.Editor = Editor
        End Sub
        Public ReadOnly Property EditedCell As Cell
        Public ReadOnly Property Editor As Object
    End Class
#End Region

    ''' <summary>Line drawn between nodes, kept as plain values.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class NodeConnector
        Inherits Component
        Public Sub New()
        End Sub
        ''' <summary>
        ''' LineStyle is ignored, and the tree draws no connector lines from any of these values,
        ''' whereas DotNetBar's AdvTree draws lines between parent and child nodes as NodesConnector
        ''' sets them.
        ''' </summary>
        Public Sub New(LineWidth As Integer, LineStyle As Object)
            Me.LineWidth = LineWidth
        End Sub
        Public Property LineColor As Color = SystemColors.ControlText
        Public Property LineWidth As Integer = 1
        Public Property DashStyle As System.Drawing.Drawing2D.DashStyle
    End Class

    ''' <summary>Width of a column (Absolute pixels; Relative percent when Absolute is 0).</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ColumnWidth
        Friend Event Changed As EventHandler
        Private _Absolute As Integer
        Private _Relative As Integer
        Public Property Absolute As Integer
            Get
                Return _Absolute
            End Get
            Set(value As Integer)
                _Absolute = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Relative As Integer
            Get
                Return _Relative
            End Get
            Set(value As Integer)
                _Relative = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>
        ''' AutoSize is only stored: this stub never fits a column to its content, unlike DotNetBar,
        ''' which sizes such a column to its widest text.
        ''' </summary>
        Public Property AutoSize As Boolean
        Public Shared Widening Operator CType(Ancho As Integer) As ColumnWidth
            Return New ColumnWidth With {._Absolute = Ancho}
        End Operator
        Public Shared Widening Operator CType(Ancho As ColumnWidth) As Integer
            Return If(Ancho Is Nothing, 0, Ancho.Absolute)
        End Operator
    End Class

    ''' <summary>A column of the tree: header text, width, editing and sorting settings.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class ColumnHeader
        Inherits Component
        Private _Width As New ColumnWidth()
        Private _Visible As Boolean = True
        Private _Text As String = ""
        Public Sub New()
            AddHandler _Width.Changed, AddressOf Cambió
        End Sub
        Public Sub New(Text As String)
            Me.New()
            _Text = If(Text, "")
        End Sub
        Friend Property Parent As ColumnHeaderCollection
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Image As Image
        Public Property Editable As Boolean = True
        Public Property EditorType As eCellEditorType
        Public Property MaxInputLength As Integer
        Public Property SortDirection As eSortDirection
        Public Property SortingEnabled As Boolean = True
        Public Property StretchToFill As Boolean
        Public Property DoubleClickAutoSize As Boolean = True
        Public Property TextAlign As HorizontalAlignment
        Public Property Tooltip As String = ""
        Public Property DataFieldName As String = ""
        Public ReadOnly Property StyleNormal As New ElementStyle()
        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = If(value, "")
                Cambió(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                Cambió(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Width As ColumnWidth
            Get
                Return _Width
            End Get
            Set(value As ColumnWidth)
                If value Is Nothing Then Return
                _Width.Relative = value.Relative
                _Width.Absolute = value.Absolute
            End Set
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Parent Is Nothing, -1, Parent.IndexOf(Me))
            End Get
        End Property
        Private Sub Cambió(sender As Object, e As EventArgs)
            If Parent IsNot Nothing AndAlso Parent.Owner IsNot Nothing Then Parent.Owner.Redibujar()
        End Sub
        Public Sub Sort()
            If Parent IsNot Nothing AndAlso Parent.Owner IsNot Nothing Then Parent.Owner.OrdenarPor(Me, If(SortDirection = eSortDirection.Descending, eSortDirection.Ascending, eSortDirection.Descending))
        End Sub
        Public Sub Sort(Descending As Boolean)
            If Parent IsNot Nothing AndAlso Parent.Owner IsNot Nothing Then Parent.Owner.OrdenarPor(Me, If(Descending, eSortDirection.Descending, eSortDirection.Ascending))
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class ColumnHeaderCollection
        Inherits System.Collections.ObjectModel.Collection(Of ColumnHeader)
        Friend Property Owner As AdvTree
        Public Sub New()
        End Sub
        Friend Sub New(Owner As AdvTree)
            Me.Owner = Owner
        End Sub
        Default Public Overloads ReadOnly Property Item(Name As String) As ColumnHeader
            Get
                Return Me.FirstOrDefault(Function(c) c.Name = Name)
            End Get
        End Property
        Public Sub AddRange(cols As IEnumerable(Of ColumnHeader))
            For Each c In cols
                Add(c)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As ColumnHeader)
            MyBase.InsertItem(index, item)
            item.Parent = Me
            If Owner IsNot Nothing Then Owner.Redibujar()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Redibujar()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Redibujar()
        End Sub
    End Class

    ''' <summary>A cell of a node: text, value, check box, hosted control, style.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class Cell
        Inherits Component
        Private _Text As String = ""
        Private _Checked As Boolean
        Private _HostedControl As Control
        Public Sub New()
        End Sub
        Public Sub New(Text As String)
            _Text = If(Text, "")
        End Sub
        Public Sub New(Text As String, Style As ElementStyle)
            Me.New(Text)
            StyleNormal = Style
        End Sub
        Public Sub New(Text As String, Style As ElementStyle, Optional Extra As Object = Nothing)
            Me.New(Text, Style)
        End Sub
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Value As Object
        Public Property Images As New CellImages()
        Public Property Editable As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property CheckBoxVisible As Boolean
        Public Property CheckBoxStyle As eCheckBoxStyle
        Public Property StyleNormal As ElementStyle
        Public Property TextDisplayFormat As String = ""
        Public Property Tooltip As String = ""
        Public Property WordWrap As Boolean
        Public Property Parent As Node
        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = If(value, "")
                Redibujar()
            End Set
        End Property
        Public Property Checked As Boolean
            Get
                Return _Checked
            End Get
            Set(value As Boolean)
                _Checked = value
                Redibujar()
            End Set
        End Property
        ''' <summary>
        ''' Only Checked and Unchecked exist here, so setting Indeterminate gives Unchecked, whereas
        ''' a DotNetBar cell keeps the three-state Indeterminate value.
        ''' </summary>
        Public Property CheckState As CheckState
            Get
                Return If(_Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = (value = CheckState.Checked)
            End Set
        End Property
        ''' <summary>A control shown in the cell's place (the tree keeps it over the cell).</summary>
        Public Property HostedControl As Control
            Get
                Return _HostedControl
            End Get
            Set(value As Control)
                Dim t = Tree
                If _HostedControl IsNot Nothing AndAlso t IsNot Nothing Then t.QuitarHospedado(_HostedControl)
                _HostedControl = value
                If value IsNot Nothing Then value.Dock = DockStyle.None
                Redibujar()
            End Set
        End Property
        ''' <summary>The text shown: numeric texts go through TextDisplayFormat.</summary>
        Friend ReadOnly Property DisplayText As String
            Get
                If TextDisplayFormat <> "" AndAlso IsNumeric(_Text) Then Return CDbl(_Text).ToString(TextDisplayFormat)
                Return _Text
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Parent Is Nothing, -1, Parent.Cells.IndexOf(Me))
            End Get
        End Property
        ''' <summary>The column of this cell: same position among the columns of the node's level.</summary>
        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                If Parent Is Nothing Then Return Nothing
                Dim cols As ColumnHeaderCollection = Nothing
                If Parent.Parent IsNot Nothing AndAlso Parent.Parent.NodesColumns.Count > 0 Then
                    cols = Parent.Parent.NodesColumns
                ElseIf Parent.TreeControl IsNot Nothing Then
                    cols = Parent.TreeControl.Columns
                End If
                If cols Is Nothing Then Return Nothing
                Dim i = Index
                Return If(i >= 0 AndAlso i < cols.Count, cols(i), Nothing)
            End Get
        End Property
        Friend ReadOnly Property Tree As AdvTree
            Get
                Return If(Parent Is Nothing, Nothing, Parent.TreeControl)
            End Get
        End Property
        Private Sub Redibujar()
            Dim t = Tree
            If t IsNot Nothing Then t.Redibujar()
        End Sub
        Public Function Copy() As Cell
            Return New Cell(_Text, StyleNormal) With {.Tag = Tag, .Value = Value, .Checked = _Checked, .CheckBoxVisible = CheckBoxVisible, .TextDisplayFormat = TextDisplayFormat, .Editable = Editable}
        End Function
        Public Overrides Function ToString() As String
            Return _Text
        End Function
    End Class

    Public Class CellImages
        Public Property Image As Image
    End Class

    Public Class CellCollection
        Inherits System.Collections.ObjectModel.Collection(Of Cell)
        Private ReadOnly _Owner As Node
        Public Sub New(Owner As Node)
            _Owner = Owner
        End Sub
        Default Public Overloads ReadOnly Property Item(Name As String) As Cell
            Get
                Return Me.FirstOrDefault(Function(c) c.Name = Name)
            End Get
        End Property
        Public Sub AddRange(cells As IEnumerable(Of Cell))
            For Each c In cells
                Add(c)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Cell)
            MyBase.InsertItem(index, item)
            item.Parent = _Owner
            If _Owner.TreeControl IsNot Nothing Then _Owner.TreeControl.Redibujar()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim t = _Owner.TreeControl
            If t IsNot Nothing AndAlso Me(index).HostedControl IsNot Nothing Then t.QuitarHospedado(Me(index).HostedControl)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            If t IsNot Nothing Then t.Redibujar()
        End Sub
    End Class

    ''' <summary>A row of the tree: its cells (the first holds the node's text), child nodes, check state.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class Node
        Inherits Component
        Private _Cells As CellCollection
        Private _Nodes As NodeCollection
        Private _Expanded As Boolean
        Public Sub New()
            _Cells = New CellCollection(Me)
            _Nodes = New NodeCollection(Me)
            _Cells.Add(New Cell())
        End Sub
        Public Sub New(Text As String)
            Me.New()
            Me.Text = Text
        End Sub
        ''' <summary>A node with its text and its style (the node's Style, also its first cell's).</summary>
        Public Sub New(Text As String, Style As ElementStyle)
            Me.New(Text)
            Me.Style = Style
            _Cells(0).StyleNormal = Style
        End Sub
        Public Sub New(Text As String, Style As ElementStyle, Optional Extra As Object = Nothing)
            Me.New(Text, Style)
        End Sub

        Public Property Name As String = ""
        Public Property Tag As Object
        Friend Property DataKey As Object
        Public Property Image As Image
        ''' <summary>
        ''' Tooltip, like the Tooltip of cells and columns, is never shown by this stub, whereas
        ''' DotNetBar's AdvTree shows it while the mouse rests over the item.
        ''' </summary>
        Public Property Tooltip As String = ""
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Editable As Boolean = True
        Public Property Style As ElementStyle
        Public Property TextColor As Color = Color.Empty
        Public Property ProgressColors As Color() = {}
        Public Property CheckBoxStyle As eCheckBoxStyle
        Public Property Value As Object
        ''' <summary>
        ''' NodesColumns serve here only to find a child cell's ColumnHeader when editing. They are
        ''' never drawn, and child rows use the tree's own column widths, whereas DotNetBar draws a
        ''' separate header with these columns above a node's children.
        ''' </summary>
        Public ReadOnly Property NodesColumns As New ColumnHeaderCollection()
        Public Property Parent As Node
        Friend Property Árbol As AdvTree

        Public ReadOnly Property Cells As CellCollection
            Get
                Return _Cells
            End Get
        End Property
        Public ReadOnly Property Nodes As NodeCollection
            Get
                Return _Nodes
            End Get
        End Property
        Public ReadOnly Property HasChildNodes As Boolean
            Get
                Return _Nodes.Count > 0
            End Get
        End Property
        Public Property Text As String
            Get
                Return _Cells(0).Text
            End Get
            Set(value As String)
                _Cells(0).Text = value
            End Set
        End Property
        Public Property Checked As Boolean
            Get
                Return _Cells(0).Checked
            End Get
            Set(value As Boolean)
                _Cells(0).Checked = value
            End Set
        End Property
        Public Property CheckState As CheckState
            Get
                Return _Cells(0).CheckState
            End Get
            Set(value As CheckState)
                _Cells(0).CheckState = value
            End Set
        End Property
        Public Property CheckBoxVisible As Boolean
            Get
                Return _Cells(0).CheckBoxVisible
            End Get
            Set(value As Boolean)
                _Cells(0).CheckBoxVisible = value
                If TreeControl IsNot Nothing Then TreeControl.Redibujar()
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return _Expanded
            End Get
            Set(value As Boolean)
                _Expanded = value
                If TreeControl IsNot Nothing Then TreeControl.Redibujar()
            End Set
        End Property
        ''' <summary>The tree that shows this node (through its parents).</summary>
        Friend ReadOnly Property TreeControl As AdvTree
            Get
                Dim n As Node = Me
                While n.Parent IsNot Nothing
                    n = n.Parent
                End While
                Return n.Árbol
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                If Parent IsNot Nothing Then Return Parent.Nodes.IndexOf(Me)
                If Árbol IsNot Nothing Then Return Árbol.Nodes.IndexOf(Me)
                Return -1
            End Get
        End Property
        Friend ReadOnly Property Level As Integer
            Get
                Return If(Parent Is Nothing, 0, Parent.Level + 1)
            End Get
        End Property
        Public Sub Expand()
            Expanded = True
        End Sub
        Public Sub ExpandAll()
            _Expanded = True
            For Each n In _Nodes
                n.ExpandAll()
            Next
            If TreeControl IsNot Nothing Then TreeControl.Redibujar()
        End Sub
        Public Sub EnsureVisible()
            Dim p = Parent
            While p IsNot Nothing
                p._Expanded = True
                p = p.Parent
            End While
            If TreeControl IsNot Nothing Then TreeControl.Mostrar(Me)
        End Sub
        Public Sub Remove()
            If Parent IsNot Nothing Then
                Parent.Nodes.Remove(Me)
            ElseIf Árbol IsNot Nothing Then
                Árbol.Nodes.Remove(Me)
            End If
        End Sub
        Public Sub BeginEdit()
            BeginEdit(0)
        End Sub
        Public Sub BeginEdit(CellIndex As Integer)
            If TreeControl IsNot Nothing AndAlso CellIndex >= 0 AndAlso CellIndex < _Cells.Count Then TreeControl.EditarCelda(_Cells(CellIndex))
        End Sub
        Public Sub EndEdit(Cancel As Boolean)
            If TreeControl IsNot Nothing Then TreeControl.TerminarEdición(Cancel)
        End Sub
        Public Function GetCellAt(x As Integer, y As Integer) As Cell
            If TreeControl Is Nothing Then Return Nothing
            Return TreeControl.GetCellAt(x, y)
        End Function
        Public Function Copy() As Node
            Dim n As New Node()
            n._Cells.Clear()
            For Each c In _Cells
                n._Cells.Add(c.Copy())
            Next
            n.Tag = Tag
            n.Name = Name
            n.Image = Image
            n.Style = Style
            n.DataKey = DataKey
            Return n
        End Function
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The nodes of a tree or of a node; tells the tree of inserts and removals.</summary>
    Public Class NodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Node)
        Private ReadOnly _Padre As Node
        Private ReadOnly _Árbol As AdvTree
        Public Sub New()
        End Sub
        Friend Sub New(Padre As Node)
            _Padre = Padre
        End Sub
        Friend Sub New(Árbol As AdvTree)
            _Árbol = Árbol
        End Sub
        Private ReadOnly Property Tree As AdvTree
            Get
                Return If(_Árbol, If(_Padre Is Nothing, Nothing, _Padre.TreeControl))
            End Get
        End Property
        Default Public Overloads ReadOnly Property Item(Name As String) As Node
            Get
                Return Me.FirstOrDefault(Function(n) n.Name = Name)
            End Get
        End Property
        Public Overloads Function Add(Node As Node) As Integer
            MyBase.Add(Node)
            Return Count - 1
        End Function
        ''' <summary>
        ''' The action is ignored, so AfterNodeInsert always reports eTreeAction.Code, whereas
        ''' DotNetBar passes the given action on to the event.
        ''' </summary>
        Public Overloads Function Add(Node As Node, Action As eTreeAction) As Integer
            Return Add(Node)
        End Function
        Public Sub AddRange(nodes As IEnumerable(Of Node))
            For Each n In nodes.ToList()
                Add(n)
            Next
        End Sub
        ''' <summary>
        ''' The action is ignored, so AfterNodeRemove always reports eTreeAction.Code, unlike
        ''' DotNetBar, which reports the given action.
        ''' </summary>
        Public Overloads Sub Remove(Node As Node, Action As eTreeAction)
            Remove(Node)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Node)
            If item.Parent IsNot Nothing OrElse item.Árbol IsNot Nothing Then item.Remove()
            MyBase.InsertItem(index, item)
            item.Parent = _Padre
            item.Árbol = _Árbol
            Dim t = Tree
            If t IsNot Nothing Then t.NodoInsertado(item, _Padre)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            Dim t = Tree
            MyBase.RemoveItem(index)
            item.Parent = Nothing
            item.Árbol = Nothing
            If t IsNot Nothing Then t.NodoQuitado(item, _Padre)
        End Sub
        Protected Overrides Sub ClearItems()
            Dim t = Tree
            Dim copia = Me.ToList()
            MyBase.ClearItems()
            For Each nd In copia
                nd.Parent = Nothing
                nd.Árbol = Nothing
            Next
            If t IsNot Nothing Then
                For Each nd In copia
                    t.NodoQuitado(nd, _Padre)
                Next
            End If
        End Sub
        Public Sub Sort()
            Dim l = Me.OrderBy(Function(n) n.Text, StringComparer.CurrentCulture).ToList()
            Ordenar(l)
        End Sub
        Friend Sub Ordenar(l As List(Of Node))
            Items.Clear()
            For Each n In l
                Items.Add(n)
            Next
            Dim t = Tree
            If t IsNot Nothing Then t.Redibujar()
        End Sub
    End Class

    Public Class ElementStyleCollection
        Inherits System.Collections.ObjectModel.Collection(Of ElementStyle)
        Default Public Overloads ReadOnly Property Item(Name As String) As ElementStyle
            Get
                Return Me.FirstOrDefault(Function(s) s.Name = Name)
            End Get
        End Property
    End Class

    ''' <summary>A tree / grid of nodes with columns, drawn by itself.</summary>
    Public Class AdvTree
        Inherits ScrollableControl
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event AfterNodeInsert As TreeNodeCollectionEventHandler
        Public Event AfterNodeRemove As TreeNodeCollectionEventHandler
        Public Event AfterNodeSelect As AdvTreeNodeEventHandler
        Public Event NodeClick As TreeNodeMouseEventHandler
        Public Event NodeDoubleClick As TreeNodeMouseEventHandler
        Public Event NodeMouseDown As TreeNodeMouseEventHandler
        Public Event SelectionChanged As EventHandler
        Public Event SelectedIndexChanged As EventHandler
        Public Event BeforeCheck As AdvTreeCellBeforeCheckEventHandler
        Public Event AfterCheck As AdvTreeCellEventHandler
        Public Event CellEditEnding As CellEditEventHandler
        Public Event AfterCellEdit As CellEditEventHandler
        Public Event PrepareCellEditorControl As PrepareCellEditorEventHandler
        Public Event ColumnHeaderMouseUp As MouseEventHandler
        Public Event DataNodeCreated As DataNodeEventHandler
        Public Event DataSourceChanged As EventHandler

        Public Delegate Sub TreeNodeCollectionEventHandler(sender As Object, e As TreeNodeCollectionEventArgs)
        Public Delegate Sub AdvTreeNodeEventHandler(sender As Object, e As AdvTreeNodeEventArgs)
        Public Delegate Sub TreeNodeMouseEventHandler(sender As Object, e As TreeNodeMouseEventArgs)
        Public Delegate Sub AdvTreeCellBeforeCheckEventHandler(sender As Object, e As AdvTreeCellBeforeCheckEventArgs)
        Public Delegate Sub AdvTreeCellEventHandler(sender As Object, e As AdvTreeCellEventArgs)
        Public Delegate Sub CellEditEventHandler(sender As Object, e As CellEditEventArgs)
        Public Delegate Sub PrepareCellEditorEventHandler(sender As Object, e As PrepareCellEditorEventArgs)
        Public Delegate Sub DataNodeEventHandler(sender As Object, e As DotNetBar.Controls.DataNodeEventArgs)

        Private ReadOnly _Nodes As NodeCollection
        Private ReadOnly _Columns As ColumnHeaderCollection
        Private ReadOnly _Selección As New List(Of Node)
        Private ReadOnly _Barra As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
        Private _Actualizando As Integer
        Private _Editor As Control
        Private _CeldaEditada As Cell
        Private _DataSource As Object
        Private _DisplayMembers As String = ""
        Private ReadOnly _Hospedados As New HashSet(Of Control)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _Nodes = New NodeCollection(Me)
            _Columns = New ColumnHeaderCollection(Me)
            SetStyle(ControlStyles.Selectable Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            TabStop = True
            Controls.Add(_Barra)
            AddHandler _Barra.ValueChanged, Sub() Redibujar()
        End Sub

#Region "Propiedades"
        Public ReadOnly Property Nodes As NodeCollection
            Get
                Return _Nodes
            End Get
        End Property
        Public ReadOnly Property Columns As ColumnHeaderCollection
            Get
                Return _Columns
            End Get
        End Property
        Public ReadOnly Property Styles As New ElementStyleCollection()
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property NodeStyle As ElementStyle
        Public Property NodesConnector As NodeConnector
        Public Property LicenseKey As String = ""
        Public Property AllowExternalDrop As Boolean
        ''' <summary>
        ''' AllowUserToResizeColumns and each column's DoubleClickAutoSize are only stored: this
        ''' stub has no dragging of column edges and no double-click fitting, both of which
        ''' DotNetBar's AdvTree offers in its header.
        ''' </summary>
        Public Property AllowUserToResizeColumns As Boolean = True
        Public Property CellEdit As Boolean
        Public Property ColumnsVisible As Boolean = True
        Public Property DoubleClickTogglesNode As Boolean = True
        ''' <summary>
        ''' DragDropEnabled, DragDropNodeCopyEnabled and AllowExternalDrop are only stored, so nodes
        ''' cannot be dragged in this stub, whereas DotNetBar's AdvTree moves or copies nodes by
        ''' drag and drop when these are set.
        ''' </summary>
        Public Property DragDropEnabled As Boolean
        Public Property DragDropNodeCopyEnabled As Boolean
        Public Property ExpandButtonSize As Size = New Size(8, 8)
        Public Property ExpandButtonType As eExpandButtonType
        Public Property ExpandWidth As Integer = 14
        Public Property GridColumnLines As Boolean = True
        Public Property GridColumnLineResizeEnabled As Boolean
        Public Property GridRowLines As Boolean
        Public Property GridLinesColor As Color = SystemColors.ControlLight
        ''' <summary>
        ''' There is never a horizontal scroll bar here: columns wider than the control are cut off
        ''' at its edge, whereas DotNetBar's AdvTree scrolls sideways while HScrollBarVisible is
        ''' True.
        ''' </summary>
        Public Property HScrollBarVisible As Boolean = True
        Public Property HideSelection As Boolean
        Public Property Indent As Integer = 16
        Public Property MultiSelect As Boolean
        Public Property PathSeparator As String = ";"
        Public Property SelectionBoxStyle As eSelectionStyle = eSelectionStyle.FullRowSelect
        Public Property ValueMember As String = ""
        Public Property View As Object
        Public ReadOnly Property IsCellEditing As Boolean
            Get
                Return _CeldaEditada IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property SelectedNodes As List(Of Node)
            Get
                Return _Selección
            End Get
        End Property
        Public Property SelectedNode As Node
            Get
                Return If(_Selección.Count > 0, _Selección(0), Nothing)
            End Get
            Set(value As Node)
                Seleccionar(value, False, eTreeAction.Code)
            End Set
        End Property
        ''' <summary>Position of the selected node among the tree's top nodes (-1 when none).</summary>
        Public Property SelectedIndex As Integer
            Get
                Dim n = SelectedNode
                Return If(n Is Nothing, -1, _Nodes.IndexOf(n))
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= _Nodes.Count Then
                    Seleccionar(Nothing, False, eTreeAction.Code)
                Else
                    Seleccionar(_Nodes(value), False, eTreeAction.Code)
                End If
            End Set
        End Property
        Public ReadOnly Property SelectedValue As Object
            Get
                Dim n = SelectedNode
                If n Is Nothing Then Return Nothing
                If ValueMember <> "" AndAlso n.DataKey IsNot Nothing Then Return LeerCampo(n.DataKey, ValueMember)
                Return If(n.DataKey, n.Tag)
            End Get
        End Property
#End Region

#Region "Datos"
        ''' <summary>Rows of a DataTable/DataView/list become nodes; DisplayMembers (comma list) picks the columns.</summary>
        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value
                CargarDatos()
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property DisplayMembers As String
            Get
                Return _DisplayMembers
            End Get
            Set(value As String)
                _DisplayMembers = If(value, "")
                If _DataSource IsNot Nothing Then CargarDatos()
            End Set
        End Property
        Private Sub CargarDatos()
            BeginUpdate()
            Try
                _Selección.Clear()
                _Nodes.Clear()
                If _DataSource Is Nothing Then Return
                Dim filas As IEnumerable
                Dim campos As New List(Of String)
                If TypeOf _DataSource Is DataSet AndAlso CType(_DataSource, DataSet).Tables.Count > 0 Then _DataSource = CType(_DataSource, DataSet).Tables(0)
                If TypeOf _DataSource Is DataTable Then
                    Dim dt = CType(_DataSource, DataTable)
                    filas = dt.DefaultView
                    For Each c As DataColumn In dt.Columns
                        campos.Add(c.ColumnName)
                    Next
                ElseIf TypeOf _DataSource Is DataView Then
                    Dim dv = CType(_DataSource, DataView)
                    filas = dv
                    For Each c As DataColumn In dv.Table.Columns
                        campos.Add(c.ColumnName)
                    Next
                ElseIf TypeOf _DataSource Is IEnumerable Then
                    filas = CType(_DataSource, IEnumerable)
                Else
                    Return
                End If
                If _DisplayMembers <> "" Then campos = _DisplayMembers.Split(","c).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
                If _Columns.Count = 0 Then
                    For Each c In campos
                        _Columns.Add(New ColumnHeader(c) With {.Name = c, .DataFieldName = c, .Width = New ColumnWidth With {.Absolute = 100}})
                    Next
                End If
                For Each fila In filas
                    Dim n As New Node()
                    Dim primero As Boolean = True
                    If campos.Count = 0 Then
                        n.Text = fila.ToString()
                    End If
                    For Each c In campos
                        Dim v = LeerCampo(fila, c)
                        Dim t As String = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
                        If primero Then
                            n.Text = t
                            primero = False
                        Else
                            n.Cells.Add(New Cell(t))
                        End If
                    Next
                    n.DataKey = fila
                    n.Tag = fila
                    _Nodes.Add(n)
                    RaiseEvent DataNodeCreated(Me, New DotNetBar.Controls.DataNodeEventArgs(n, fila))
                Next
            Finally
                EndUpdate()
            End Try
        End Sub
        Private Shared Function LeerCampo(fila As Object, campo As String) As Object
            If TypeOf fila Is DataRowView Then
                Dim r = CType(fila, DataRowView)
                Return If(r.Row.Table.Columns.Contains(campo), r(campo), Nothing)
            End If
            If TypeOf fila Is DataRow Then
                Dim r = CType(fila, DataRow)
                Return If(r.Table.Columns.Contains(campo), r(campo), Nothing)
            End If
            Dim p = TypeDescriptor.GetProperties(fila).Find(campo, True)
            Return If(p Is Nothing, Nothing, p.GetValue(fila))
        End Function
#End Region

#Region "Nodos"
        Public Sub BeginUpdate()
            _Actualizando += 1
        End Sub
        Public Sub EndUpdate()
            EndUpdate(True)
        End Sub
        ''' <summary>
        ''' PerformLayout is ignored, so the tree is always redrawn when the last update bracket
        ''' closes, unlike DotNetBar, which skips the layout and refresh when the flag is False.
        ''' </summary>
        Public Sub EndUpdate(PerformLayout As Boolean)
            If _Actualizando > 0 Then _Actualizando -= 1
            If _Actualizando = 0 Then Redibujar()
        End Sub
        Public Sub RecalcLayout()
            Redibujar()
        End Sub
        Public Sub ExpandAll()
            For Each n In _Nodes
                n.ExpandAll()
            Next
            Redibujar()
        End Sub
        Public Sub CollapseAll()
            For Each n In Todos()
                n.Expanded = False
            Next
        End Sub

        Friend Sub NodoInsertado(n As Node, padre As Node)
            Redibujar()
            RaiseEvent AfterNodeInsert(Me, New TreeNodeCollectionEventArgs(eTreeAction.Code, n))
        End Sub
        Friend Sub NodoQuitado(n As Node, padre As Node)
            For Each c In n.Cells
                If c.HostedControl IsNot Nothing Then QuitarHospedado(c.HostedControl)
            Next
            If _CeldaEditada IsNot Nothing AndAlso _CeldaEditada.Parent Is n Then TerminarEdición(True)
            Dim estaba As Boolean = _Selección.Remove(n)
            Redibujar()
            RaiseEvent AfterNodeRemove(Me, New TreeNodeCollectionEventArgs(eTreeAction.Code, n))
            If estaba Then
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>All nodes, depth first.</summary>
        Public Function Todos() As List(Of Node)
            Dim l As New List(Of Node)
            Recorrer(_Nodes, l, False)
            Return l
        End Function
        ''' <summary>The nodes shown, in order (children of expanded nodes only).</summary>
        Private Function Visibles() As List(Of Node)
            Dim l As New List(Of Node)
            Recorrer(_Nodes, l, True)
            Return l
        End Function
        Private Shared Sub Recorrer(col As NodeCollection, l As List(Of Node), soloVisibles As Boolean)
            For Each n In col
                If soloVisibles AndAlso Not n.Visible Then Continue For
                l.Add(n)
                If Not soloVisibles OrElse n.Expanded Then Recorrer(n.Nodes, l, soloVisibles)
            Next
        End Sub

        Public Function FindNodeByCellText(Text As String) As Node
            For Each n In Todos()
                For Each c In n.Cells
                    If c.Text = Text Then Return n
                Next
            Next
            Return Nothing
        End Function

        Private Sub Seleccionar(n As Node, agregar As Boolean, acción As eTreeAction)
            If _CeldaEditada IsNot Nothing Then TerminarEdición(False)
            If n Is Nothing Then
                If _Selección.Count = 0 Then Return
                _Selección.Clear()
            ElseIf agregar AndAlso MultiSelect Then
                If _Selección.Contains(n) Then _Selección.Remove(n) Else _Selección.Add(n)
            Else
                If _Selección.Count = 1 AndAlso _Selección(0) Is n Then Return
                _Selección.Clear()
                _Selección.Add(n)
            End If
            If n IsNot Nothing Then Mostrar(n)
            Redibujar()
            RaiseEvent AfterNodeSelect(Me, New AdvTreeNodeEventArgs(acción, n))
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub
#End Region

#Region "Dibujo y posiciones"
        Private ReadOnly Property AltoFila As Integer
            Get
                Dim h As Integer = Font.Height + 6
                If NodeStyle IsNot Nothing AndAlso NodeStyle.Font IsNot Nothing Then h = Math.Max(h, NodeStyle.Font.Height + 6)
                Return h
            End Get
        End Property
        Private ReadOnly Property AltoEncabezado As Integer
            Get
                Return If(ColumnsVisible AndAlso _Columns.Count > 0, Font.Height + 8, 0)
            End Get
        End Property
        Private ReadOnly Property AnchoÚtil As Integer
            Get
                Return ClientSize.Width - If(_Barra.Visible, _Barra.Width, 0)
            End Get
        End Property

        ''' <summary>Left and width of each column as drawn (hidden columns get width 0).</summary>
        Private Function Anchos() As List(Of Rectangle)
            Dim l As New List(Of Rectangle)
            Dim x As Integer = 0
            If _Columns.Count = 0 Then
                l.Add(New Rectangle(0, 0, AnchoÚtil, 0))
                Return l
            End If
            Dim fijos As Integer = 0
            Dim estirar As ColumnHeader = Nothing
            For Each c In _Columns
                If c.Visible Then fijos += AnchoDe(c)
                If c.Visible AndAlso c.StretchToFill Then estirar = c
            Next
            For Each c In _Columns
                Dim w As Integer = If(c.Visible, AnchoDe(c), 0)
                If c Is estirar AndAlso fijos < AnchoÚtil Then w += AnchoÚtil - fijos
                l.Add(New Rectangle(x, 0, w, 0))
                x += w
            Next
            Return l
        End Function
        Private Function AnchoDe(c As ColumnHeader) As Integer
            If c.Width.Absolute > 0 Then Return c.Width.Absolute
            If c.Width.Relative > 0 Then Return AnchoÚtil * c.Width.Relative \ 100
            Return If(c.Width.Absolute = 0 AndAlso c.Width.Relative = 0 AndAlso Not c.StretchToFill, 0, 60)
        End Function

        Friend Sub Redibujar()
            If _Actualizando > 0 Then Return
            AjustarBarra()
            ColocarHospedados()
            Invalidate()
        End Sub

        Private Sub AjustarBarra()
            Dim filas = Visibles().Count
            Dim caben = Math.Max(1, (ClientSize.Height - AltoEncabezado) \ AltoFila)
            If filas > caben Then
                _Barra.Visible = True
                _Barra.Minimum = 0
                _Barra.Maximum = filas - 1
                _Barra.LargeChange = caben
                If _Barra.Value > filas - caben Then _Barra.Value = Math.Max(0, filas - caben)
            Else
                _Barra.Value = 0
                _Barra.Visible = False
            End If
        End Sub

        ''' <summary>Bounds of a row (by position among the shown rows), or empty when it is scrolled away.</summary>
        Private Function RectFila(pos As Integer) As Rectangle
            Dim y = AltoEncabezado + (pos - _Barra.Value) * AltoFila
            If pos < _Barra.Value OrElse y > ClientSize.Height Then Return Rectangle.Empty
            Return New Rectangle(0, y, AnchoÚtil, AltoFila)
        End Function

        Private Function GetCellBounds(c As Cell) As Rectangle
            If c Is Nothing OrElse c.Parent Is Nothing Then Return Rectangle.Empty
            Dim pos = Visibles().IndexOf(c.Parent)
            If pos < 0 Then Return Rectangle.Empty
            Dim fila = RectFila(pos)
            If fila.IsEmpty Then Return Rectangle.Empty
            Dim a = Anchos()
            Dim i = c.Index
            If i >= a.Count Then Return Rectangle.Empty
            Dim x = a(i).X
            Dim w = a(i).Width
            If i = 0 Then
                Dim sangría = c.Parent.Level * Indent
                x += sangría
                w -= sangría
            End If
            Return New Rectangle(x, fila.Y, Math.Max(0, w), fila.Height)
        End Function

        Private Sub ColocarHospedados()
            ' Desde otro hilo (un BackgroundWorker que llena el árbol) el acomodo pasa al hilo del árbol: la ventana de
            ' un control hospedado es del hilo que la crea, y sólo ese hilo atiende su dibujo y su ratón.
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf ColocarHospedados))
                Return
            End If
            Dim vivos As New HashSet(Of Control)
            For Each n In Todos()
                For Each c In n.Cells
                    If c.HostedControl Is Nothing Then Continue For
                    Dim h = c.HostedControl
                    vivos.Add(h)
                    If Not Controls.Contains(h) Then Controls.Add(h)
                    _Hospedados.Add(h)
                    Dim r = GetCellBounds(c)
                    If r.IsEmpty OrElse r.Width = 0 Then
                        h.Visible = False
                    Else
                        h.Bounds = Rectangle.Inflate(r, -1, -1)
                        h.Visible = True
                    End If
                Next
            Next
            For Each h In _Hospedados.ToList()
                If Not vivos.Contains(h) Then QuitarHospedado(h)
            Next
        End Sub
        Friend Sub QuitarHospedado(h As Control)
            _Hospedados.Remove(h)
            If Controls.Contains(h) Then Controls.Remove(h)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Redibujar()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim a = Anchos()
            Dim alto = AltoEncabezado
            If alto > 0 Then
                g.FillRectangle(SystemBrushes.Control, 0, 0, AnchoÚtil, alto)
                For i As Integer = 0 To _Columns.Count - 1
                    If a(i).Width = 0 Then Continue For
                    Dim r As New Rectangle(a(i).X, 0, a(i).Width, alto)
                    ' Only the header text is drawn, always left-aligned: the column's Image and
                    ' StyleNormal are not used, unlike DotNetBar's column headers, which show
                    ' both.
                    TextRenderer.DrawText(g, _Columns(i).Text, Font, Rectangle.Inflate(r, -3, 0), SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.Left)
                    g.DrawLine(SystemPens.ControlDark, r.Right - 1, 0, r.Right - 1, alto)
                Next
                g.DrawLine(SystemPens.ControlDark, 0, alto - 1, AnchoÚtil, alto - 1)
            End If
            Dim vis = Visibles()
            For pos As Integer = _Barra.Value To vis.Count - 1
                Dim fila = RectFila(pos)
                If fila.IsEmpty Then Exit For
                Dim n = vis(pos)
                Dim sel As Boolean = _Selección.Contains(n) AndAlso SelectionBoxStyle <> eSelectionStyle.None
                ' Of a node's Style only TextColor and BackColor are read here, whereas DotNetBar
                ' also applies the style's gradient background, border and font.
                Dim colorTexto As Color = If(Not n.TextColor.IsEmpty, n.TextColor, If(n.Style IsNot Nothing AndAlso Not n.Style.TextColor.IsEmpty, n.Style.TextColor, ForeColor))
                If sel AndAlso (Focused OrElse Not HideSelection) Then
                    g.FillRectangle(If(Focused, SystemBrushes.Highlight, SystemBrushes.ControlLight), fila)
                    If Focused Then colorTexto = SystemColors.HighlightText
                ElseIf n.Style IsNot Nothing AndAlso Not n.Style.BackColor.IsEmpty Then
                    Using b As New SolidBrush(n.Style.BackColor)
                        g.FillRectangle(b, fila)
                    End Using
                End If
                Dim sangría = n.Level * Indent
                If n.Nodes.Count > 0 Then
                    ' The expand button is always a text triangle, since ExpandButtonType and
                    ' ExpandButtonSize are not read, unlike DotNetBar, which draws the button in
                    ' the chosen type and size.
                    TextRenderer.DrawText(g, If(n.Expanded, "▾", "▸"), Font, New Rectangle(sangría - Indent + 2, fila.Y, Indent, fila.Height), colorTexto, TextFormatFlags.VerticalCenter)
                End If
                For i As Integer = 0 To n.Cells.Count - 1
                    Dim c = n.Cells(i)
                    Dim r = GetCellBounds(c)
                    If r.IsEmpty OrElse r.Width <= 0 OrElse c.HostedControl IsNot Nothing Then Continue For
                    Dim x As Integer = r.X + 2
                    If c.CheckBoxVisible Then
                        ' The check box is always drawn as a flat square, since CheckBoxStyle is
                        ' not read, whereas DotNetBar draws a radio button when the style is
                        ' RadioButton.
                        ControlPaint.DrawCheckBox(g, x, r.Y + (r.Height - 13) \ 2, 13, 13, If(c.Checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                        x += 16
                    End If
                    If i = 0 AndAlso n.Image IsNot Nothing Then
                        g.DrawImage(n.Image, x, r.Y + (r.Height - Math.Min(16, n.Image.Height)) \ 2, Math.Min(16, n.Image.Width), Math.Min(16, n.Image.Height))
                        x += 18
                    End If
                    ' SingleLine keeps every cell on one line, because Cell.WordWrap is not read
                    ' here, whereas DotNetBar wraps a cell's text when WordWrap is set.
                    Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine
                    Dim estilo = c.StyleNormal
                    If estilo IsNot Nothing AndAlso estilo.TextAlignment = eStyleTextAlignment.Far Then
                        flags = flags Or TextFormatFlags.Right
                    ElseIf estilo IsNot Nothing AndAlso estilo.TextAlignment = eStyleTextAlignment.Center Then
                        flags = flags Or TextFormatFlags.HorizontalCenter
                    End If
                    Dim ct As Color = If(Not sel AndAlso estilo IsNot Nothing AndAlso Not estilo.TextColor.IsEmpty, estilo.TextColor, colorTexto)
                    TextRenderer.DrawText(g, MenuBuilderTexto(c.DisplayText), If(estilo IsNot Nothing AndAlso estilo.Font IsNot Nothing, estilo.Font, Font), New Rectangle(x, r.Y, r.Right - x - 2, r.Height), ct, flags)
                Next
                If GridRowLines Then
                    Using p As New Pen(GridLinesColor)
                        g.DrawLine(p, 0, fila.Bottom - 1, fila.Right, fila.Bottom - 1)
                    End Using
                End If
            Next
            If GridColumnLines AndAlso _Columns.Count > 1 Then
                Using p As New Pen(GridLinesColor)
                    For i As Integer = 0 To a.Count - 2
                        If a(i).Width > 0 Then g.DrawLine(p, a(i).Right - 1, alto, a(i).Right - 1, ClientSize.Height)
                    Next
                End Using
            End If
        End Sub
        ''' <summary>
        ''' Text-markup tags are stripped and the rest is drawn as plain text, whereas DotNetBar
        ''' renders its markup (bold, italic, color and font tags) inside cells.
        ''' </summary>
        Private Shared Function MenuBuilderTexto(t As String) As String
            Return System.Text.RegularExpressions.Regex.Replace(If(t, ""), "</?[a-zA-Z][^<>]*>", "").Replace(vbCrLf, " ")
        End Function

        ''' <summary>The node shown at a height (client coordinates), or Nothing.</summary>
        Private Function GetNodeAt(y As Integer) As Node
            If y < AltoEncabezado Then Return Nothing
            Dim pos = _Barra.Value + (y - AltoEncabezado) \ AltoFila
            Dim vis = Visibles()
            Return If(pos >= 0 AndAlso pos < vis.Count, vis(pos), Nothing)
        End Function
        ''' <summary>The cell at a point (client coordinates), or Nothing.</summary>
        Public Function GetCellAt(x As Integer, y As Integer) As Cell
            Dim n = GetNodeAt(y)
            If n Is Nothing Then Return Nothing
            For Each c In n.Cells
                Dim r = GetCellBounds(c)
                If Not r.IsEmpty AndAlso x >= r.Left AndAlso x < r.Right Then Return c
            Next
            Return Nothing
        End Function
        Private Function GetColumnAt(x As Integer) As ColumnHeader
            Dim a = Anchos()
            For i As Integer = 0 To _Columns.Count - 1
                If x >= a(i).Left AndAlso x < a(i).Right Then Return _Columns(i)
            Next
            Return Nothing
        End Function

        Friend Sub Mostrar(n As Node)
            If _Actualizando > 0 Then Return
            AjustarBarra()
            Dim pos = Visibles().IndexOf(n)
            If pos < 0 OrElse Not _Barra.Visible Then Return
            Dim caben = Math.Max(1, (ClientSize.Height - AltoEncabezado) \ AltoFila)
            If pos < _Barra.Value Then
                _Barra.Value = pos
            ElseIf pos >= _Barra.Value + caben Then
                _Barra.Value = Math.Min(_Barra.Maximum, pos - caben + 1)
            End If
        End Sub
#End Region

#Region "Ratón y teclado"
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not Focused Then Focus()
            If e.Y < AltoEncabezado Then Return
            Dim n = GetNodeAt(e.Y)
            If n Is Nothing Then Return
            Dim sangría = n.Level * Indent
            If n.Nodes.Count > 0 AndAlso e.X < sangría AndAlso e.X >= sangría - Indent Then
                n.Expanded = Not n.Expanded
                Return
            End If
            Dim c = GetCellAt(e.X, e.Y)
            If c IsNot Nothing AndAlso c.CheckBoxVisible Then
                Dim r = GetCellBounds(c)
                If e.X < r.X + 18 Then CambiarCheck(c, eTreeAction.Mouse)
            End If
            ' Only Ctrl adds a node to the selection or removes it; Shift selects no range here,
            ' as it does in DotNetBar's AdvTree when MultiSelect is on.
            If n.Enabled Then Seleccionar(n, (ModifierKeys And Keys.Control) = Keys.Control, eTreeAction.Mouse)
            RaiseEvent NodeMouseDown(Me, New TreeNodeMouseEventArgs(n, e.Button, e.Clicks, e.Delta, e.X, e.Y))
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Y < AltoEncabezado Then
                Dim col = GetColumnAt(e.X)
                If col Is Nothing Then Return
                RaiseEvent ColumnHeaderMouseUp(col, e)
                If col.SortingEnabled AndAlso e.Button = MouseButtons.Left Then OrdenarPor(col, If(col.SortDirection = eSortDirection.Ascending, eSortDirection.Descending, eSortDirection.Ascending))
                Return
            End If
            Dim n = GetNodeAt(e.Y)
            If n Is Nothing Then Return
            RaiseEvent NodeClick(Me, New TreeNodeMouseEventArgs(n, e.Button, e.Clicks, e.Delta, e.X, e.Y))
        End Sub
        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim n = GetNodeAt(e.Y)
            If n Is Nothing Then Return
            RaiseEvent NodeDoubleClick(Me, New TreeNodeMouseEventArgs(n, e.Button, e.Clicks, e.Delta, e.X, e.Y))
            If DoubleClickTogglesNode AndAlso n.Nodes.Count > 0 Then n.Expanded = Not n.Expanded
            If CellEdit Then
                Dim c = GetCellAt(e.X, e.Y)
                If c IsNot Nothing Then EditarCelda(c)
            End If
        End Sub
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If Not _Barra.Visible Then Return
            _Barra.Value = Math.Max(0, Math.Min(_Barra.Maximum - _Barra.LargeChange + 1, _Barra.Value - Math.Sign(e.Delta) * 3))
        End Sub
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim vis = Visibles()
            If vis.Count = 0 Then Return
            Dim pos = If(SelectedNode Is Nothing, -1, vis.IndexOf(SelectedNode))
            Select Case e.KeyCode
                Case Keys.Down : pos = Math.Min(vis.Count - 1, pos + 1)
                Case Keys.Up : pos = Math.Max(0, pos - 1)
                Case Keys.Home : pos = 0
                Case Keys.End : pos = vis.Count - 1
                Case Keys.PageDown : pos = Math.Min(vis.Count - 1, pos + 10)
                Case Keys.PageUp : pos = Math.Max(0, pos - 10)
                Case Keys.Right
                    If SelectedNode IsNot Nothing Then SelectedNode.Expanded = True
                    Return
                Case Keys.Left
                    If SelectedNode IsNot Nothing Then SelectedNode.Expanded = False
                    Return
                Case Keys.Space
                    If SelectedNode IsNot Nothing AndAlso SelectedNode.CheckBoxVisible Then CambiarCheck(SelectedNode.Cells(0), eTreeAction.Keyboard)
                    Return
                Case Keys.F2
                    If CellEdit AndAlso SelectedNode IsNot Nothing Then
                        Dim c = SelectedNode.Cells.FirstOrDefault(Function(x) x.ColumnHeader IsNot Nothing AndAlso x.ColumnHeader.Editable)
                        If c IsNot Nothing Then EditarCelda(c)
                    End If
                    Return
                Case Else
                    Return
            End Select
            If pos >= 0 Then Seleccionar(vis(pos), False, eTreeAction.Keyboard)
            e.Handled = True
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Private Sub CambiarCheck(c As Cell, acción As eTreeAction)
            Dim antes As New AdvTreeCellBeforeCheckEventArgs(acción, c, If(c.Checked, CheckState.Unchecked, CheckState.Checked))
            RaiseEvent BeforeCheck(Me, antes)
            If antes.Cancel Then Return
            c.Checked = Not c.Checked
            RaiseEvent AfterCheck(Me, New AdvTreeCellEventArgs(acción, c))
        End Sub

        Friend Sub OrdenarPor(col As ColumnHeader, dirección As eSortDirection)
            Dim i = _Columns.IndexOf(col)
            If i < 0 Then Return
            Dim clave = Function(n As Node) As String
                            Return If(i < n.Cells.Count, n.Cells(i).Text, "")
                        End Function
            Dim todosNúmeros = _Nodes.All(Function(n) IsNumeric(clave(n)) OrElse clave(n) = "")
            Dim l As List(Of Node)
            If todosNúmeros Then
                l = _Nodes.OrderBy(Function(n) If(clave(n) = "", 0, CDbl(clave(n)))).ToList()
            Else
                l = _Nodes.OrderBy(Function(n) clave(n), StringComparer.CurrentCulture).ToList()
            End If
            If dirección = eSortDirection.Descending Then l.Reverse()
            For Each c In _Columns
                c.SortDirection = eSortDirection.None
            Next
            col.SortDirection = dirección
            _Nodes.Ordenar(l)
        End Sub
#End Region

#Region "Edición de celdas"
        ''' <summary>Opens the editor of the column's type over the cell.</summary>
        Friend Sub EditarCelda(c As Cell)
            If _CeldaEditada IsNot Nothing Then TerminarEdición(False)
            Dim col = c.ColumnHeader
            If Not CellEdit OrElse Not c.Editable OrElse (col IsNot Nothing AndAlso Not col.Editable) OrElse c.HostedControl IsNot Nothing Then Return
            Dim tipo = If(col Is Nothing, eCellEditorType.Default, col.EditorType)
            Dim ed As Control
            Select Case tipo
                Case eCellEditorType.DoubleInput, eCellEditorType.MaskedDoubleInput, eCellEditorType.NumericDouble, eCellEditorType.NumericEditor
                    Dim d As New DoubleInput()
                    Dim v As Double
                    If Double.TryParse(c.Text, v) Then d.Value = v
                    ed = d
                Case eCellEditorType.NumericInteger
                    Dim d As New IntegerInput()
                    Dim v As Integer
                    If Integer.TryParse(c.Text, v) Then d.Value = v
                    ed = d
                Case eCellEditorType.ComboBox, eCellEditorType.ComboBoxList
                    ed = New ComboBox With {.Text = c.Text, .DropDownStyle = If(tipo = eCellEditorType.ComboBoxList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)}
                Case Else
                    ed = New TextBox With {.Text = c.Text, .MaxLength = If(col IsNot Nothing AndAlso col.MaxInputLength > 0, col.MaxInputLength, 32767)}
            End Select
            _CeldaEditada = c
            _Editor = ed
            RaiseEvent PrepareCellEditorControl(Me, New PrepareCellEditorEventArgs(c, ed))
            Dim r = GetCellBounds(c)
            ed.Bounds = r
            Controls.Add(ed)
            ed.BringToFront()
            AddHandler ed.KeyDown, AddressOf Editor_KeyDown
            AddHandler ed.Leave, AddressOf Editor_Leave
            ed.Focus()
        End Sub
        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                e.SuppressKeyPress = True
                TerminarEdición(False)
                Focus()
            ElseIf e.KeyCode = Keys.Escape Then
                e.Handled = True
                e.SuppressKeyPress = True
                TerminarEdición(True)
                Focus()
            End If
        End Sub
        Private Sub Editor_Leave(sender As Object, e As EventArgs)
            TerminarEdición(False)
        End Sub
        ''' <summary>Closes the editor; unless cancelled, CellEditEnding may change or refuse the new text.</summary>
        Friend Sub TerminarEdición(Cancelar As Boolean)
            Dim c = _CeldaEditada
            Dim ed = _Editor
            If c Is Nothing Then Return
            _CeldaEditada = Nothing
            _Editor = Nothing
            RemoveHandler ed.KeyDown, AddressOf Editor_KeyDown
            RemoveHandler ed.Leave, AddressOf Editor_Leave
            Dim texto As String
            If TypeOf ed Is DoubleInput Then
                texto = CType(ed, DoubleInput).Value.ToString()
            ElseIf TypeOf ed Is IntegerInput Then
                texto = CType(ed, IntegerInput).Value.ToString()
            Else
                texto = ed.Text
            End If
            If Not Cancelar Then
                Dim args As New CellEditEventArgs(c, eTreeAction.Code, texto)
                RaiseEvent CellEditEnding(Me, args)
                If Not args.Cancel Then
                    c.Text = args.NewText
                    RaiseEvent AfterCellEdit(Me, args)
                End If
            End If
            Controls.Remove(ed)
            ed.Dispose()
            Redibujar()
        End Sub
#End Region
    End Class

End Namespace
