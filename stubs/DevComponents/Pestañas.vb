' Stand-in for DevComponents.DotNetBar's TabControl, TabControlPanel, TabItem and TabStripTabChangedEventArgs
' (commercial DotNetBar suite). A strip of tab buttons over the panels; selecting a tab shows its panel
' and raises SelectedTabChanged.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Class TabStripTabChangedEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Only the newly selected tab is carried; DotNetBar's arguments also give the previously
        ''' selected tab (OldTab) and what caused the change.
        ''' </summary>
        Public Sub New(NewTab As TabItem)
            Me.NewTab = NewTab
        End Sub
        Public ReadOnly Property NewTab As TabItem
    End Class
    ''' <summary>A tab of a TabControl: its text and the panel it shows.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class TabItem
        Inherits Component
        Private _Text As String = ""
        Private _Visible As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Image As Image
        Public Property Icon As Icon
        Public Property Tooltip As String = ""
        Public Property AttachedControl As Control
        Friend Property Parent As TabControl
        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = If(value, "")
                If Parent IsNot Nothing Then Parent.RecalcLayout()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                If Parent IsNot Nothing Then Parent.RecalcLayout()
            End Set
        End Property
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class TabsCollection
        Inherits System.Collections.ObjectModel.Collection(Of TabItem)
        Private ReadOnly _Owner As TabControl
        Public Sub New(Owner As TabControl)
            _Owner = Owner
        End Sub
        Default Public Overloads ReadOnly Property Item(Name As String) As TabItem
            Get
                Return Me.FirstOrDefault(Function(t) t.Name = Name)
            End Get
        End Property
        Public Sub AddRange(tabs As IEnumerable(Of TabItem))
            For Each t In tabs
                Add(t)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As TabItem)
            MyBase.InsertItem(index, item)
            item.Parent = _Owner
            _Owner.TabsChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            _Owner.TabsChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _Owner.TabsChanged()
        End Sub
    End Class

    ''' <summary>The panel a tab shows.</summary>
    Public Class TabControlPanel
        Inherits PanelEx
        Public Property TabItem As TabItem
    End Class

    ''' <summary>Tabs over panels: a button strip; selecting a tab shows its AttachedControl.</summary>
    Public Class TabControl
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event SelectedTabChanged As SelectedTabChangedEventHandler
        Public Delegate Sub SelectedTabChangedEventHandler(sender As Object, e As TabStripTabChangedEventArgs)

        Private ReadOnly _Tira As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 26, .WrapContents = False, .AutoScroll = False, .Padding = New Padding(0)}
        Private _Tabs As TabsCollection
        Private _Selected As TabItem
        Private _TabAlignment As eTabStripAlignment = eTabStripAlignment.Top
        Private _TabsVisible As Boolean = True

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _Tabs = New TabsCollection(Me)
            Controls.Add(_Tira)
        End Sub

        Public ReadOnly Property Tabs As TabsCollection
            Get
                Return _Tabs
            End Get
        End Property
        ''' <summary>
        ''' ColorScheme and Style are kept but never read: the strip's buttons use
        ''' SystemColors.Window for the selected tab and SystemColors.Control for the others, while
        ''' DotNetBar paints its tabs from the scheme and style.
        ''' </summary>
        Public Property ColorScheme As New TabColorScheme()
        Public Property Style As eTabStripStyle
        ''' <summary>
        ''' This value is only stored, so the tab buttons cannot be dragged into a new order; in
        ''' DotNetBar, setting it lets the user drag tabs to reorder them.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabLayoutType As eTabLayoutType
        Public Property TabAlignment As eTabStripAlignment
            Get
                Return _TabAlignment
            End Get
            Set(value As eTabStripAlignment)
                _TabAlignment = value
                Select Case value
                    Case eTabStripAlignment.Bottom : _Tira.Dock = DockStyle.Bottom
                    Case eTabStripAlignment.Left : _Tira.Dock = DockStyle.Left
                    Case eTabStripAlignment.Right : _Tira.Dock = DockStyle.Right
                    Case Else : _Tira.Dock = DockStyle.Top
                End Select
                If value = eTabStripAlignment.Left OrElse value = eTabStripAlignment.Right Then
                    _Tira.FlowDirection = FlowDirection.TopDown
                    _Tira.Width = 120
                Else
                    _Tira.FlowDirection = FlowDirection.LeftToRight
                    _Tira.Height = 26
                End If
            End Set
        End Property
        Public Property TabsVisible As Boolean
            Get
                Return _TabsVisible
            End Get
            Set(value As Boolean)
                _TabsVisible = value
                _Tira.Visible = value
            End Set
        End Property

        Public Property SelectedTab As TabItem
            Get
                Return _Selected
            End Get
            Set(value As TabItem)
                Seleccionar(value)
            End Set
        End Property
        Public Property SelectedTabIndex As Integer
            Get
                Return If(_Selected Is Nothing, -1, _Tabs.IndexOf(_Selected))
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < _Tabs.Count Then Seleccionar(_Tabs(value))
            End Set
        End Property

        Private Sub Seleccionar(t As TabItem)
            If t Is _Selected Then Return
            _Selected = t
            MostrarPanel()
            RaiseEvent SelectedTabChanged(Me, New TabStripTabChangedEventArgs(t))
        End Sub

        Private Sub MostrarPanel()
            For Each tb In _Tabs
                If tb.AttachedControl IsNot Nothing Then tb.AttachedControl.Visible = (tb Is _Selected)
            Next
            If _Selected IsNot Nothing AndAlso _Selected.AttachedControl IsNot Nothing Then _Selected.AttachedControl.BringToFront()
            PintarTira()
        End Sub

        Friend Sub TabsChanged()
            If _Selected Is Nothing OrElse Not _Tabs.Contains(_Selected) Then
                _Selected = _Tabs.FirstOrDefault(Function(t) t.Visible)
            End If
            MostrarPanel()
        End Sub

        Public Sub RecalcLayout()
            PintarTira()
        End Sub

        Private Sub PintarTira()
            _Tira.SuspendLayout()
            _Tira.Controls.Clear()
            For Each t In _Tabs
                If Not t.Visible Then Continue For
                Dim tb2 As TabItem = t
                Dim b As New Button With {.Text = MenuBuilder.QuitarMarcas(t.Text), .AutoSize = True, .Height = 24, .Margin = New Padding(0), .FlatStyle = FlatStyle.Flat, .Tag = t, .TabStop = False}
                b.Font = If(t Is _Selected AndAlso SelectedTabFont IsNot Nothing, SelectedTabFont, Font)
                b.BackColor = If(t Is _Selected, SystemColors.Window, SystemColors.Control)
                AddHandler b.Click, Sub() Seleccionar(tb2)
                _Tira.Controls.Add(b)
            Next
            _Tira.ResumeLayout()
        End Sub

        ' The strip is docked first so that panels docked Fill take the rest.
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot _Tira Then
                _Tira.SendToBack()
                If _Selected IsNot Nothing AndAlso e.Control IsNot _Selected.AttachedControl AndAlso _Tabs.Any(Function(t) t.AttachedControl Is e.Control) Then e.Control.Visible = False
            End If
        End Sub

    End Class

    ''' <summary>A tab control of the newer kind; works as TabControl.</summary>
    Public Class SuperTabControl
        Inherits TabControl
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Symbols
    ''' <summary>Codes of the symbols of the symbol font (Font Awesome code points).</summary>
    Public Enum SymbolDefinition
        Save = &HF0C7
    End Enum
End Namespace
