' Stand-in for DevComponents.DotNetBar's items (BaseItem, PopupItem, ButtonItem, LabelItem, ComboBoxItem,
' ColorPickerDropDown, CircularProgressItem, DockContainerItem, StepItem, SubItemsCollection) of the
' commercial DotNetBar suite. Items keep their values and sub-items, raise Click/CheckedChanged, and are
' shown by the Bar/ButtonX that holds them.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>An item of a bar or a button's menu: text, tag, sub-items, Click.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class BaseItem
        Inherits Component

        Public Event Click As EventHandler
        Public Event TextChanged As EventHandler
        Public Event VisibleChanged As EventHandler
        Public Event EnabledChanged As EventHandler

        Private _Text As String = ""
        Private _Visible As Boolean = True
        Private _Enabled As Boolean = True
        Private _SubItems As SubItemsCollection

        Public Sub New()
            _SubItems = New SubItemsCollection(Me)
        End Sub
        Public Sub New(Name As String)
            Me.New()
            Me.Name = Name
        End Sub
        Public Sub New(Name As String, Text As String)
            Me.New(Name)
            _Text = Text
        End Sub

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Tooltip As String = ""
        Public Property BeginGroup As Boolean
        Public Property GlobalItem As Boolean = True
        Public Property ItemAlignment As eItemAlignment
        Public Property Stretch As Boolean
        Public Property CanCustomize As Boolean = True
        Public Property Style As eDotNetBarStyle
        Public Property AccessibleRole As AccessibleRole
        Public Property Shortcuts As New ShortcutsCollection()
        Public Property Expanded As Boolean
        Public Property Width As Integer
        Public Property Height As Integer

        ''' <summary>The item or bar that holds this item.</summary>
        Public Property Parent As BaseItem
        ''' <summary>The control (Bar, ButtonX...) that shows this item.</summary>
        Public Property ContainerControl As Object

        Public Overridable Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                If value Is Nothing Then value = ""
                If _Text = value Then Return
                _Text = value
                RaiseEvent TextChanged(Me, EventArgs.Empty)
                Cambió()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                If _Visible = value Then Return
                _Visible = value
                RaiseEvent VisibleChanged(Me, EventArgs.Empty)
                Cambió()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _Enabled
            End Get
            Set(value As Boolean)
                If _Enabled = value Then Return
                _Enabled = value
                RaiseEvent EnabledChanged(Me, EventArgs.Empty)
                Cambió()
            End Set
        End Property
        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return _SubItems
            End Get
        End Property

        ''' <summary>Raised whenever something the holder shows changes.</summary>
        Friend Event Changed As EventHandler
        Protected Friend Sub Cambió()
            RaiseEvent Changed(Me, EventArgs.Empty)
            If Parent IsNot Nothing Then Parent.Cambió()
        End Sub

        ''' <summary>Acts as a user click: raises Click here and ItemClick on the holding bar.</summary>
        Public Overridable Sub RaiseClick()
            If Not Enabled Then Return
            OnClick(EventArgs.Empty)
        End Sub
        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
            Dim holder As Object = GetHolder()
            If TypeOf holder Is Bar Then CType(holder, Bar).OnItemClick(Me)
        End Sub
        Friend Function GetHolder() As Object
            Dim i As BaseItem = Me
            While i IsNot Nothing
                If i.ContainerControl IsNot Nothing Then Return i.ContainerControl
                i = i.Parent
            End While
            Return Nothing
        End Function
        Public Sub PerformClick()
            RaiseClick()
        End Sub
        Public Overridable Sub Refresh()
            Cambió()
        End Sub
        ''' <summary>
        ''' RecalcSize has an empty body in this stub, so no size is measured and Width and Height
        ''' keep whatever was last assigned; DotNetBar's BaseItem.RecalcSize works out the item's
        ''' display size.
        ''' </summary>
        Public Sub RecalcSize()
        End Sub
        Public Sub Expand()
            Expanded = True
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>Shortcut keys of an item or button.</summary>
    Public Class ShortcutsCollection
        Inherits System.Collections.ObjectModel.Collection(Of eShortcut)
        Public Function Matches(k As Keys) As Boolean
            For Each s In Me
                If s <> eShortcut.None AndAlso (CInt(s) And Not &H10000000) = CInt(k) Then Return True
            Next
            Return False
        End Function
    End Class

    ''' <summary>The sub-items of an item, bar or button; keeps each child's Parent.</summary>
    Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)
        Private ReadOnly _Owner As BaseItem
        Friend Event ListChanged As EventHandler
        Public Sub New(Owner As BaseItem)
            _Owner = Owner
        End Sub
        Default Public Overloads ReadOnly Property Item(Name As String) As BaseItem
            Get
                For Each i In Me
                    If i.Name = Name Then Return i
                Next
                Return Nothing
            End Get
        End Property
        Public Sub AddRange(items As IEnumerable(Of BaseItem))
            For Each i In items
                Add(i)
            Next
        End Sub
        Public Overloads Sub Add(item As BaseItem, Index As Integer)
            Insert(Index, item)
        End Sub
        Public Overloads Function Contains(Name As String) As Boolean
            Return Item(Name) IsNot Nothing
        End Function
        Public Overloads Sub Remove(Name As String)
            Dim i = Item(Name)
            If i IsNot Nothing Then Remove(i)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            item.Parent = _Owner
            Avisar()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As BaseItem)
            MyBase.SetItem(index, item)
            item.Parent = _Owner
            Avisar()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            Avisar()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Parent = Nothing
            Next
            MyBase.ClearItems()
            Avisar()
        End Sub
        Private Sub Avisar()
            RaiseEvent ListChanged(Me, EventArgs.Empty)
            If _Owner IsNot Nothing Then _Owner.Cambió()
        End Sub
    End Class

    ''' <summary>Raised when a popup opens; Cancel keeps it closed.</summary>
    Public Class PopupOpenEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    ''' <summary>An item that can open its sub-items as a popup menu.</summary>
    Public Class PopupItem
        Inherits BaseItem
        Public Property PopupSide As ePopupSide
        Public Property AutoExpandOnClick As Boolean
        Public Property AutoCollapseOnClick As Boolean = True
        Public Property ShowSubItems As Boolean = True

        Public Sub New()
        End Sub
        Public Sub New(Name As String)
            MyBase.New(Name)
        End Sub
        Public Sub New(Name As String, Text As String)
            MyBase.New(Name, Text)
        End Sub

        ''' <summary>Shows the sub-items as a context menu at a screen point.</summary>
        Public Sub Popup(p As Point)
            ' The popup here is a plain WinForms ContextMenuStrip built from the visible
            ' sub-items, with markup stripped from their text, rather than DotNetBar's own styled
            ' popup menu.
            Dim m As ContextMenuStrip = MenuBuilder.BuildMenu(Me)
            Expanded = True
            m.Show(p)
        End Sub
        Public Sub Popup(x As Integer, y As Integer)
            Popup(New Point(x, y))
        End Sub
    End Class

    ''' <summary>A button of a bar or menu: symbol, image, check state and option group.</summary>
    Public Class ButtonItem
        Inherits PopupItem

        Public Event CheckedChanged As EventHandler

        Private _Checked As Boolean
        Private _Image As Image

        Public Sub New()
        End Sub
        Public Sub New(Name As String)
            MyBase.New(Name)
        End Sub
        Public Sub New(Name As String, Text As String)
            MyBase.New(Name, Text)
        End Sub

        Public Property Symbol As String = ""
        Public Property SymbolSet As eSymbolSet
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color = Color.Empty
        Public Property ButtonStyle As eButtonStyle
        Public Property ColorTable As eButtonColor
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property ImagePaddingHorizontal As Integer
        Public Property ImagePaddingVertical As Integer
        Public Property ImagePosition As eImagePosition
        Public Property SplitButton As Boolean
        Public Property AutoCheckOnClick As Boolean
        Public Property OptionGroup As String = ""
        Public Property ForeColor As Color = Color.Empty
        Public Property FontBold As Boolean
        Public Property Category As String = ""
        Public Property Image As Image
            Get
                Return _Image
            End Get
            Set(value As Image)
                _Image = value
                Cambió()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _Checked
            End Get
            Set(value As Boolean)
                If _Checked = value Then Return
                _Checked = value
                ' Checking an item of an option group unchecks the others of the same group.
                If value AndAlso OptionGroup <> "" AndAlso Parent IsNot Nothing Then
                    For Each i In Parent.SubItems
                        If i IsNot Me AndAlso TypeOf i Is ButtonItem AndAlso CType(i, ButtonItem).OptionGroup = OptionGroup Then CType(i, ButtonItem).Checked = False
                    Next
                ElseIf value AndAlso OptionGroup <> "" AndAlso TypeOf GetHolder() Is Bar Then
                    For Each i In CType(GetHolder(), Bar).Items
                        If i IsNot Me AndAlso TypeOf i Is ButtonItem AndAlso CType(i, ButtonItem).OptionGroup = OptionGroup Then CType(i, ButtonItem).Checked = False
                    Next
                End If
                OnCheckedChanged(EventArgs.Empty)
                Cambió()
            End Set
        End Property

        Protected Overridable Sub OnCheckedChanged(e As EventArgs)
            RaiseEvent CheckedChanged(Me, e)
        End Sub

        Public Overrides Sub RaiseClick()
            If Not Enabled Then Return
            ' An item of an option group is checked by its click, like a radio button.
            If OptionGroup <> "" Then
                Checked = True
            ElseIf AutoCheckOnClick Then
                Checked = Not Checked
            End If
            MyBase.RaiseClick()
        End Sub
    End Class

    ''' <summary>A text label of a bar or status bar.</summary>
    Public Class LabelItem
        Inherits BaseItem
        Public Sub New()
        End Sub
        Public Sub New(Name As String)
            MyBase.New(Name)
        End Sub
        Public Sub New(Name As String, Text As String)
            MyBase.New(Name, Text)
        End Sub
        Public Property Font As Font
        Public Property FontBold As Boolean
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property Image As Image
        Public Property ImagePosition As eImagePosition
        Public Property ImageTextSpacing As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property BorderSide As eBorderSide
        Public Property BorderColor As Color = Color.Empty
        Public Property TextAlignment As StringAlignment
        Public Property TextLineAlignment As StringAlignment
        Public Property WordWrap As Boolean
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color = Color.Empty
    End Class

    ''' <summary>An item with a name and a text, listed in a combo box (its text is what is shown).</summary>
    Public Class ComboBoxItem
        Inherits BaseItem
        Public Sub New()
        End Sub
        Public Sub New(Name As String)
            MyBase.New(Name)
        End Sub
        Public Sub New(Name As String, Text As String)
            MyBase.New(Name, Text)
        End Sub
    End Class

    ''' <summary>A button that picks a colour from a colour dialog and raises SelectedColorChanged.</summary>
    Public Class ColorPickerDropDown
        Inherits ButtonItem
        Public Event SelectedColorChanged As EventHandler
        Private _SelectedColor As Color = Color.Empty
        Public Property SelectedColor As Color
            Get
                Return _SelectedColor
            End Get
            Set(value As Color)
                If _SelectedColor = value Then Return
                _SelectedColor = value
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ' Each click opens the standard WinForms ColorDialog, starting from black when no
            ' colour is selected yet; DotNetBar's ColorPickerDropDown shows its own colour palette
            ' drop-down instead.
            Using d As New ColorDialog With {.Color = If(_SelectedColor.IsEmpty, Color.Black, _SelectedColor)}
                If d.ShowDialog() = DialogResult.OK Then SelectedColor = d.Color
            End Using
        End Sub
    End Class

    ''' <summary>A progress wheel item of a status bar.</summary>
    Public Class CircularProgressItem
        Inherits BaseItem
        ''' <summary>
        ''' IsRunning is only a stored flag in this stub and nothing animates; setting it on
        ''' DotNetBar's CircularProgressItem starts or stops the progress animation.
        ''' </summary>
        Public Property IsRunning As Boolean
        Public Property Diameter As Integer = 24
        Public Property ProgressColor As Color = Color.Empty
        Public Property ProgressBarType As eCircularProgressType
        Public Property Value As Integer
    End Class

    ''' <summary>An item of a dock bar that holds a panel.</summary>
    Public Class DockContainerItem
        Inherits BaseItem
        Public Sub New()
        End Sub
        Public Sub New(Name As String, Text As String)
            MyBase.New(Name, Text)
        End Sub
        Public Property Control As Control
        Public Property Image As Image
        Public Property MinimumSize As Size
    End Class

    ''' <summary>One step of a ProgressSteps control.</summary>
    Public Class StepItem
        Inherits BaseItem
        Public Sub New()
        End Sub
        Public Sub New(Name As String, Text As String)
            MyBase.New(Name, Text)
        End Sub
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Private _Value As Integer
        Public Property Value As Integer
            Get
                Return _Value
            End Get
            Set(value As Integer)
                _Value = value
                Cambió()
            End Set
        End Property
        Public Property MinimumSize As Size
        Public Property ProgressColors As Color() = {}
        Public Property SymbolSize As Single
        Public Property TextColor As Color = Color.Empty
        Public Property Symbol As String = ""
    End Class

    ''' <summary>Builds WinForms menus out of items, so sub-items show and their clicks reach the items.</summary>
    Friend NotInheritable Class MenuBuilder
        Public Shared Function BuildMenu(owner As BaseItem) As ContextMenuStrip
            Dim m As New ContextMenuStrip()
            AddItems(m.Items, owner.SubItems)
            Return m
        End Function
        Public Shared Sub AddItems(target As ToolStripItemCollection, items As IEnumerable(Of BaseItem))
            For Each it In items
                If Not it.Visible Then Continue For
                If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                Dim mi As New ToolStripMenuItem(QuitarMarcas(it.Text)) With {.Enabled = it.Enabled, .Tag = it, .ToolTipText = it.Tooltip}
                If TypeOf it Is ButtonItem Then
                    mi.Checked = CType(it, ButtonItem).Checked
                    mi.Image = CType(it, ButtonItem).Image
                End If
                If it.SubItems.Count > 0 Then AddItems(mi.DropDownItems, it.SubItems)
                Dim item As BaseItem = it
                AddHandler mi.Click, Sub() If item.SubItems.Count = 0 Then item.RaiseClick()
                target.Add(mi)
            Next
        End Sub
        ''' <summary>The plain text of a text with markup tags (&lt;b&gt;, &lt;font ...&gt;, &lt;br/&gt;).</summary>
        Public Shared Function QuitarMarcas(t As String) As String
            If t Is Nothing Then Return ""
            If t.IndexOf("<"c) < 0 Then Return t
            Dim s = System.Text.RegularExpressions.Regex.Replace(t, "<br\s*/?>", vbCrLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Return System.Text.RegularExpressions.Regex.Replace(s, "</?[a-zA-Z][^<>]*>", "")
        End Function
    End Class
End Namespace
