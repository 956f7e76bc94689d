' Stand-in for the controls of DevComponents.DotNetBar (commercial suite, not served): ButtonX, LabelX,
' PanelEx, ExpandablePanel, Bar, ContextMenuBar, DockSite, DotNetBarManager, Office2007Form, Balloon,
' SuperTooltip, AdvPropertyGrid, ProgressSteps and the event arguments they raise. Each is built on the
' nearest WinForms control; styling members are kept as plain values.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>Keys of the captions the suite shows by itself; LocalizeString lets the program give their text.</summary>
    Public NotInheritable Class LocalizationKeys
        Public Shared Event LocalizeString As DotNetBarManager.LocalizeStringEventHandler
        Public Const MessageBoxAbortButton As String = "messageboxabortbutton"
        Public Const MessageBoxCancelButton As String = "messageboxcancelbutton"
        Public Const MessageBoxCloseButton As String = "messageboxclosebutton"
        Public Const MessageBoxContinueButton As String = "messageboxcontinuebutton"
        Public Const MessageBoxHelpButton As String = "messageboxhelpbutton"
        Public Const MessageBoxIgnoreButton As String = "messageboxignorebutton"
        Public Const MessageBoxNoButton As String = "messageboxnobutton"
        Public Const MessageBoxOkButton As String = "messageboxokbutton"
        Public Const MessageBoxTryAgainButton As String = "messageboxtryagainbutton"
        Public Const MessageBoxYesButton As String = "messageboxyesbutton"
        Public Const MonthCalendarTodayButtonText As String = "monthcalendartodaybuttontext"
        Public Const MonthCalendarClearButtonText As String = "monthcalendarclearbuttontext"
        Public Const ColorPickerCaption As String = "colorpickercaption"
        Public Const ColorPickerDialogBlueLabel As String = "colorpickerdialogbluelabel"
        Public Const ColorPickerDialogCancelButton As String = "colorpickerdialogcancelbutton"
        Public Const ColorPickerDialogColorModelLabel As String = "colorpickerdialogcolormodellabel"
        Public Const ColorPickerDialogCurrentColorLabel As String = "colorpickerdialogcurrentcolorlabel"
        Public Const ColorPickerDialogCustomColorsLabel As String = "colorpickerdialogcustomcolorslabel"
        Public Const ColorPickerDialogGreenLabel As String = "colorpickerdialoggreenlabel"
        Public Const ColorPickerDialogNewColorLabel As String = "colorpickerdialognewcolorlabel"
        Public Const ColorPickerDialogOKButton As String = "colorpickerdialogokbutton"
        Public Const ColorPickerDialogRedLabel As String = "colorpickerdialogredlabel"
        Public Const ColorPickerDialogStandardColorsLabel As String = "colorpickerdialogstandardcolorslabel"
        Public Const ColorPickerMoreColorsMenuItem As String = "colorpickermorecolorsmenuitem"
        Public Const ColorPickerStandardColorsLabel As String = "colorpickerstandardcolorslabel"
        Public Const ColorPickerTabCustom As String = "colorpickertabcustom"
        Public Const ColorPickerTabStandard As String = "colorpickertabstandard"
        Public Const ColorPickerThemeColorsLabel As String = "colorpickerthemecolorslabel"

        ''' <summary>The caption for a key: what a LocalizeString handler gives, else the default.</summary>
        Public Shared Function Texto(Key As String, Predeterminado As String) As String
            Dim e As New LocalizeEventArgs(Key, Predeterminado)
            RaiseEvent LocalizeString(Nothing, e)
            Return If(e.Handled, e.LocalizedValue, Predeterminado)
        End Function
    End Class

    Public Class LocalizeEventArgs
        Inherits EventArgs
        Public Sub New(Key As String, LocalizedValue As String)
            Me.Key = Key
            Me.LocalizedValue = LocalizedValue
        End Sub
        Public ReadOnly Property Key As String
        Public Property LocalizedValue As String
        Public Property Handled As Boolean
    End Class

    Public Class MarkupLinkClickEventArgs
        Inherits EventArgs
        Public Sub New(Name As String, HRef As String)
            Me.Name = Name
            Me.HRef = HRef
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property HRef As String
    End Class

    ''' <summary>A button with symbol, colour table, shortcuts and an optional menu of sub-items.</summary>
    Public Class ButtonX
        Inherits Button
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private _Items As New ButtonItem()
        Private _Form As Form
        Private _Text As String = ""

        Public Sub New()
            _Items.ContainerControl = Me
        End Sub

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' Symbol, SymbolSet, SymbolSize and SymbolColor are only stored in this stub, and no
        ''' symbol is drawn on the button. In DotNetBar, a button with a Symbol draws that glyph
        ''' next to or instead of its image.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolSet As eSymbolSet
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color = Color.Empty
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
        Public Property TextAlignment As eButtonTextAlignment
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property ImagePosition As eImagePosition
        Public Property ImageTextSpacing As Integer
        Public Property FocusCuesEnabled As Boolean = True
        Public Property Tooltip As String = ""
        Public Property PopupSide As ePopupSide
        Public Property AutoExpandOnClick As Boolean
        Public Property SplitButton As Boolean
        Public Property SubItemsExpandWidth As Integer = 14
        Public Property Expanded As Boolean
        Public Property Checked As Boolean
        Public Property AutoCheckOnClick As Boolean
        Public Property OptionGroup As String = ""
        Public Property Shape As Object
        Public ReadOnly Property Shortcuts As New ShortcutsCollection()
        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return _Items.SubItems
            End Get
        End Property

        ''' <summary>The text, with markup; the button draws it with its tags applied.</summary>
        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return If(_Pintando, "", _Text)
            End Get
            Set(value As String)
                _Text = If(value, "")
                MyBase.Text = MenuBuilder.QuitarMarcas(_Text)
            End Set
        End Property
        Private _Pintando As Boolean

        ' The button paints its face and image; the caption is drawn centred over the whole face, so a font
        ' taller than the button's inner margins allow still shows.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            _Pintando = True
            Try
                MyBase.OnPaint(e)
            Finally
                _Pintando = False
            End Try
            Marcas.Dibujar(e.Graphics, _Text, Font, If(Enabled, ForeColor, SystemColors.GrayText), ClientRectangle, StringAlignment.Center, StringAlignment.Center, False)
        End Sub

        ''' <summary>
        ''' A split button here has no separate arrow part. Its sub-items open only when
        ''' AutoExpandOnClick is set, and a click otherwise only raises Click. In DotNetBar, the
        ''' arrow part of a split button opens the sub-items by itself.
        ''' </summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            If AutoCheckOnClick Then Checked = Not Checked
            MyBase.OnClick(e)
            ' A button with sub-items opens them as a menu (AutoExpandOnClick, or a plain menu button).
            If SubItems.Count > 0 AndAlso (AutoExpandOnClick OrElse SplitButton = False) Then MostrarMenú()
        End Sub

        Private Sub MostrarMenú()
            Dim m As ContextMenuStrip = MenuBuilder.BuildMenu(_Items)
            Expanded = True
            AddHandler m.Closed, Sub() Expanded = False
            m.Show(Me, New Point(0, Height))
        End Sub

        ' Shortcut keys of the button work anywhere on its form.
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            EnlazarFormulario()
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            EnlazarFormulario()
        End Sub
        Private Sub EnlazarFormulario()
            If Shortcuts.Count = 0 Then Return
            Dim f As Form = FindForm()
            If f Is _Form Then Return
            If _Form IsNot Nothing Then RemoveHandler _Form.KeyDown, AddressOf Formulario_KeyDown
            _Form = f
            If f IsNot Nothing Then
                f.KeyPreview = True
                AddHandler f.KeyDown, AddressOf Formulario_KeyDown
            End If
        End Sub
        Private Sub Formulario_KeyDown(sender As Object, e As KeyEventArgs)
            If e.Handled OrElse Not Shortcuts.Matches(e.KeyData) Then Return
            If Enabled AndAlso Visible Then
                e.Handled = True
                PerformClick()
            End If
        End Sub
        Public Sub RecalcLayout()
            Invalidate()
        End Sub
    End Class

    ''' <summary>A label with markup text (tags are not shown), symbol and background style.</summary>
    Public Class LabelX
        Inherits Label
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event MarkupLinkClick As MarkupLinkClickEventHandler
        Public Delegate Sub MarkupLinkClickEventHandler(sender As Object, e As MarkupLinkClickEventArgs)

        Private _Text As String = ""
        Private _TextAlignment As StringAlignment = StringAlignment.Near
        Private _TextLineAlignment As StringAlignment = StringAlignment.Center

        Public Sub New()
            MyBase.AutoSize = False
        End Sub

        ''' <summary>
        ''' BackgroundStyle, SingleLineColor and the symbol members are stored but never drawn by
        ''' this stub. DotNetBar's LabelX paints its background, border and symbol from them.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String = ""
        Public Property SymbolSet As eSymbolSet
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color = Color.Empty
        Public Property ImagePosition As eImagePosition
        Public Property WordWrap As Boolean
        Public Property SingleLineColor As Color = Color.Empty
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property Shape As Object

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return If(_Pintando, "", _Text)
            End Get
            Set(value As String)
                _Text = If(value, "")
                MyBase.Text = MenuBuilder.QuitarMarcas(_Text)
            End Set
        End Property
        Private _Pintando As Boolean

        ' The label paints its background and image; the text is drawn with its markup, wrapped at the label's
        ' width when WordWrap is set, or at its MaximumSize width when it sizes itself.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            _Pintando = True
            Try
                MyBase.OnPaint(e)
            Finally
                _Pintando = False
            End Try
            Dim r As New Rectangle(Padding.Left + PaddingLeft, Padding.Top + PaddingTop, Width - Padding.Horizontal - PaddingLeft - PaddingRight, Height - Padding.Vertical - PaddingTop - PaddingBottom)
            Marcas.Dibujar(e.Graphics, _Text, Font, If(Enabled, ForeColor, SystemColors.GrayText), r, _TextAlignment, _TextLineAlignment, WordWrap OrElse (AutoSize AndAlso MaximumSize.Width > 0), UseMnemonic)
        End Sub

        ''' <summary>The size of the text with its markup and line breaks, wrapped at MaximumSize's width if it has one.</summary>
        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Dim márgenes As New Size(Padding.Horizontal + PaddingLeft + PaddingRight + 1, Padding.Vertical + PaddingTop + PaddingBottom + 1)
            Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
                Return Marcas.Medir(g, _Text, Font, If(MaximumSize.Width > 0, MaximumSize.Width - márgenes.Width, 0), UseMnemonic) + márgenes
            End Using
        End Function
        Public Property TextAlignment As StringAlignment
            Get
                Return _TextAlignment
            End Get
            Set(value As StringAlignment)
                _TextAlignment = value
                Alinear()
            End Set
        End Property
        Public Property TextLineAlignment As StringAlignment
            Get
                Return _TextLineAlignment
            End Get
            Set(value As StringAlignment)
                _TextLineAlignment = value
                Alinear()
            End Set
        End Property
        Private Sub Alinear()
            Dim fila As Integer = If(_TextLineAlignment = StringAlignment.Near, 0, If(_TextLineAlignment = StringAlignment.Center, 1, 2))
            Dim col As Integer = If(_TextAlignment = StringAlignment.Near, 0, If(_TextAlignment = StringAlignment.Center, 1, 2))
            Dim valores As ContentAlignment() = {ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight,
                                                 ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight,
                                                 ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight}
            MyBase.TextAlign = valores(fila * 3 + col)
        End Sub

        ''' <summary>A click on a label whose text holds an &lt;a href="..."&gt; raises MarkupLinkClick with it.</summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ' Any click on the label raises MarkupLinkClick, wherever it lands, and the event
            ' always names the first <a> tag in the text. In DotNetBar the event comes only from a
            ' click on a link itself, and it names the link that was clicked.
            Dim m = System.Text.RegularExpressions.Regex.Match(_Text, "<a\s+(?:name=""([^""]*)""\s*)?href=""([^""]*)""", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success Then RaiseEvent MarkupLinkClick(Me, New MarkupLinkClickEventArgs(m.Groups(1).Value, m.Groups(2).Value))
        End Sub

        Public Sub RecalcLayout()
            Invalidate()
        End Sub
    End Class

    ''' <summary>A panel with canvas colour and an item style (back colours, border).</summary>
    Public Class PanelEx
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            AddHandler Style.StyleChanged, Sub() AplicarEstilo()
        End Sub

        Public Property CanvasColor As Color = SystemColors.Control
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color = Color.Empty
        Public Property ScrollBarAppearance As eScrollBarAppearance
        Public Property AntiAlias As Boolean
        Public ReadOnly Property Style As New ItemStyle()
        Public ReadOnly Property StyleMouseOver As New ItemStyle()
        ''' <summary>
        ''' CanvasColor, StyleMouseOver and StyleMouseDown are only stored. The panel keeps its
        ''' normal look under the mouse, whereas DotNetBar's PanelEx switches to those styles on
        ''' hover and press. Of Style itself, this stub applies only an opaque BackColor1, the
        ''' ForeColor and the border lines.
        ''' </summary>
        Public ReadOnly Property StyleMouseDown As New ItemStyle()

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Private Sub AplicarEstilo()
            If Not Style.BackColor1.Color.IsEmpty AndAlso Style.BackColor1.Color.A = 255 Then MyBase.BackColor = Style.BackColor1.Color
            If Not Style.ForeColor.Color.IsEmpty Then MyBase.ForeColor = Style.ForeColor.Color
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Marcas.Dibujar(e.Graphics, Text, Font, ForeColor, ClientRectangle, Style.Alignment, StringAlignment.Center, True, False)
            If Style.Border <> eBorderType.None Then
                Using p As New Pen(Style.BorderColor.GetColor(SystemColors.ControlDark))
                    Dim r As Rectangle = ClientRectangle
                    r.Width -= 1 : r.Height -= 1
                    If (Style.BorderSide And eBorderSide.Top) <> 0 Then e.Graphics.DrawLine(p, r.Left, r.Top, r.Right, r.Top)
                    If (Style.BorderSide And eBorderSide.Bottom) <> 0 Then e.Graphics.DrawLine(p, r.Left, r.Bottom, r.Right, r.Bottom)
                    If (Style.BorderSide And eBorderSide.Left) <> 0 Then e.Graphics.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom)
                    If (Style.BorderSide And eBorderSide.Right) <> 0 Then e.Graphics.DrawLine(p, r.Right, r.Top, r.Right, r.Bottom)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>A panel with a title bar that collapses it (click on the title).</summary>
    Public Class ExpandablePanel
        Inherits PanelEx
        Private ReadOnly _Título As New Label With {.Dock = DockStyle.Top, .Height = 26, .TextAlign = ContentAlignment.MiddleLeft}
        Private _Expanded As Boolean = True
        Private _AlturaExpandida As Integer
        Public Sub New()
            Controls.Add(_Título)
            AddHandler _Título.Click, Sub() Expanded = Not Expanded
        End Sub
        ''' <summary>
        ''' CollapseDirection is only stored. Expanded always collapses the panel by height, down to
        ''' its title bar, whereas DotNetBar collapses it toward the chosen side and narrows it for
        ''' left or right. TitleStyle is never applied to the title label either.
        ''' </summary>
        Public Property CollapseDirection As eCollapseDirection
        Public Property HideControlsWhenCollapsed As Boolean
        Public ReadOnly Property TitleStyle As New ItemStyle()
        Public Property TitleHeight As Integer
            Get
                Return _Título.Height
            End Get
            Set(value As Integer)
                _Título.Height = value
            End Set
        End Property
        Public Property TitleText As String
            Get
                Return _Título.Text
            End Get
            Set(value As String)
                _Título.Text = MenuBuilder.QuitarMarcas(value)
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return _Expanded
            End Get
            Set(value As Boolean)
                If _Expanded = value Then Return
                _Expanded = value
                If Not value Then
                    _AlturaExpandida = Height
                    Height = TitleHeight
                ElseIf _AlturaExpandida > 0 Then
                    Height = _AlturaExpandida
                End If
                If HideControlsWhenCollapsed Then
                    For Each c As Control In Controls
                        If c IsNot _Título Then c.Visible = value
                    Next
                End If
            End Set
        End Property
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            _Título.SendToBack()
        End Sub
    End Class

    ''' <summary>The panel a dock bar shows.</summary>
    Public Class PanelDockContainer
        Inherits PanelEx
    End Class

    ''' <summary>A tool bar, menu bar or status bar showing its items; ItemClick is raised with the clicked item as sender.</summary>
    Public Class Bar
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event ItemClick As EventHandler

        Private ReadOnly _Raíz As New BaseItem()
        Protected ReadOnly Tira As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .CanOverflow = True}
        Private _Pendiente As Boolean

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _Raíz.ContainerControl = Me
            Controls.Add(Tira)
            AddHandler _Raíz.Changed, Sub() Reconstruir()
            AddHandler _Raíz.SubItems.ListChanged, Sub() Reconstruir()
        End Sub
        Public Sub New(Text As String)
            Me.New()
            Me.Text = Text
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return _Raíz.SubItems
            End Get
        End Property

        ''' <summary>
        ''' The docking, floating, auto-hide and tab properties of Bar are only stored in this stub.
        ''' The bar never docks, floats, hides or shows dock tabs. In DotNetBar these settings drive
        ''' how the bar is placed and how it behaves.
        ''' </summary>
        Public Property Style As eDotNetBarStyle
        Public Property AntiAlias As Boolean
        Public Property AutoHide As Boolean
        Public Property AutoSyncBarCaption As Boolean
        Public Property BarType As eBarType
        Public Property CanAutoHide As Boolean
        Public Property CanCustomize As Boolean
        Public Property CanDockBottom As Boolean = True
        Public Property CanDockLeft As Boolean = True
        Public Property CanDockRight As Boolean = True
        Public Property CanDockTab As Boolean = True
        Public Property CanDockTop As Boolean = True
        Public Property CanMaximizeFloating As Boolean
        Public Property CanMove As Boolean
        Public Property CanReorderTabs As Boolean
        Public Property CanUndock As Boolean
        Public Property CloseSingleTab As Boolean
        Public Property DockLine As Integer
        Public Property DockSide As eDockSide
        Public Property DockTabAlignment As eTabStripAlignment
        Public Property EqualButtonSize As Boolean
        Public Property GrabHandleStyle As eGrabHandleStyle
        Public Property IsMaximized As Boolean
        Public Property LayoutType As eLayoutType
        Public Property MenuBar As Boolean
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property RoundCorners As Boolean
        Public Property SelectedDockTab As Integer
        Public Property Stretch As Boolean
        Public Property TabNavigation As Boolean
        Public Property MasterTabControl As TabControl
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public ReadOnly Property ColorScheme As New ColorScheme()

        ' Shortcut keys of the bar's items work anywhere on its form.
        Private _Form As Form
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            Dim f As Form = FindForm()
            If f Is _Form Then Return
            If _Form IsNot Nothing Then RemoveHandler _Form.KeyDown, AddressOf Formulario_KeyDown
            _Form = f
            If f IsNot Nothing Then
                f.KeyPreview = True
                AddHandler f.KeyDown, AddressOf Formulario_KeyDown
            End If
        End Sub
        Private Sub Formulario_KeyDown(sender As Object, e As KeyEventArgs)
            If e.Handled OrElse Not Visible OrElse Not Enabled Then Return
            Dim it = BuscarAtajo(Items, e.KeyData)
            If it Is Nothing Then Return
            e.Handled = True
            it.RaiseClick()
        End Sub
        Private Shared Function BuscarAtajo(items As SubItemsCollection, k As Keys) As BaseItem
            For Each i In items
                If i.Visible AndAlso i.Enabled AndAlso i.Shortcuts.Matches(k) Then Return i
                Dim r = BuscarAtajo(i.SubItems, k)
                If r IsNot Nothing Then Return r
            Next
            Return Nothing
        End Function

        Friend Sub OnItemClick(item As BaseItem)
            RaiseEvent ItemClick(item, EventArgs.Empty)
        End Sub

        Public Sub RecalcLayout()
            Reconstruir()
        End Sub

        ''' <summary>Puts the tool strip's buttons in step with the items.</summary>
        Protected Sub Reconstruir()
            If _Pendiente Then Return
            _Pendiente = True
            Try
                Tira.SuspendLayout()
                Tira.Items.Clear()
                For Each it In Items
                    If Not it.Visible Then Continue For
                    If it.BeginGroup AndAlso Tira.Items.Count > 0 Then Tira.Items.Add(New ToolStripSeparator())
                    Dim ti As ToolStripItem
                    If TypeOf it Is LabelItem Then
                        ti = New ToolStripLabel(MenuBuilder.QuitarMarcas(it.Text)) With {.Image = CType(it, LabelItem).Image}
                    ElseIf it.SubItems.Count > 0 AndAlso TypeOf it Is ButtonItem AndAlso CType(it, ButtonItem).SplitButton Then
                        Dim sb As New ToolStripSplitButton(MenuBuilder.QuitarMarcas(it.Text))
                        MenuBuilder.AddItems(sb.DropDownItems, it.SubItems)
                        Dim item As BaseItem = it
                        AddHandler sb.ButtonClick, Sub() item.RaiseClick()
                        ti = sb
                    ElseIf it.SubItems.Count > 0 Then
                        Dim db As New ToolStripDropDownButton(MenuBuilder.QuitarMarcas(it.Text))
                        MenuBuilder.AddItems(db.DropDownItems, it.SubItems)
                        ti = db
                    Else
                        Dim b As New ToolStripButton(MenuBuilder.QuitarMarcas(it.Text))
                        If TypeOf it Is ButtonItem Then
                            b.Checked = CType(it, ButtonItem).Checked
                            b.Image = CType(it, ButtonItem).Image
                        End If
                        Dim item As BaseItem = it
                        AddHandler b.Click, Sub() item.RaiseClick()
                        ti = b
                    End If
                    ti.Enabled = it.Enabled
                    ti.Name = it.Name
                    ti.Tag = it
                    ti.ToolTipText = it.Tooltip
                    If it.ItemAlignment = eItemAlignment.Far Then ti.Alignment = ToolStripItemAlignment.Right
                    Tira.Items.Add(ti)
                Next
                Tira.ResumeLayout()
            Finally
                _Pendiente = False
            End Try
        End Sub

    End Class

    ''' <summary>Colour scheme of a bar, kept as plain values.</summary>
    Public Class ColorScheme
        Public Property BarBackground As Color = Color.Empty
        Public Property BarBackground2 As Color = Color.Empty
        Public Property ItemText As Color = Color.Empty
    End Class

    ''' <summary>A bar that holds context menus; it is not shown.</summary>
    Public Class ContextMenuBar
        Inherits Bar
        Public Sub New()
            Visible = False
        End Sub
    End Class

    ''' <summary>A docking area of a form (holds bars).</summary>
    Public Class DockSite
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(0, 0)
        End Sub
        Public Property DocumentDockContainer As DocumentDockContainer
    End Class

    ''' <summary>The layout of documents docked in a dock site.</summary>
    Public Class DocumentBaseContainer
        Public Property LayoutBounds As Rectangle
        Public Property Visible As Boolean = True
    End Class
    Public Class DocumentBarContainer
        Inherits DocumentBaseContainer
        Public Sub New()
        End Sub
        Public Sub New(Bar As Bar, Width As Integer, Height As Integer)
            Me.Bar = Bar
            Me.LayoutBounds = New Rectangle(0, 0, Width, Height)
        End Sub
        Public Property Bar As Bar
    End Class
    Public Class DocumentDockContainer
        Inherits DocumentBaseContainer
        Public Sub New()
        End Sub
        Public Sub New(Documents As DocumentBaseContainer(), Orientation As eOrientation)
            Me.Documents.AddRange(Documents)
            Me.Orientation = Orientation
        End Sub
        Public ReadOnly Property Documents As New List(Of DocumentBaseContainer)
        Public Property Orientation As eOrientation
    End Class

    ''' <summary>The manager of a form's bars and dock sites; kept as plain values.</summary>
    Public Class DotNetBarManager
        Inherits Component
        Public Delegate Sub LocalizeStringEventHandler(sender As Object, e As LocalizeEventArgs)
        Public Event ItemClick As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property AllowUserBarCustomize As Boolean
        ''' <summary>
        ''' Nothing in this stub reads AutoDispatchShortcuts, the dock-site properties or UseHook.
        ''' This manager dispatches no shortcuts and lays out no bars, whereas DotNetBar's
        ''' DotNetBarManager handles both for its form.
        ''' </summary>
        Public ReadOnly Property AutoDispatchShortcuts As New ShortcutsCollection()
        Public Property BottomDockSite As DockSite
        Public Property TopDockSite As DockSite
        Public Property LeftDockSite As DockSite
        Public Property RightDockSite As DockSite
        Public Property ToolbarBottomDockSite As DockSite
        Public Property ToolbarTopDockSite As DockSite
        Public Property ToolbarLeftDockSite As DockSite
        Public Property ToolbarRightDockSite As DockSite
        Public Property EnableFullSizeDock As Boolean
        Public Property LicenseKey As String = ""
        Public Property ParentForm As Form
        Public Property Style As eDotNetBarStyle
        Public Property UseHook As Boolean
    End Class

    ''' <summary>The forms' base: a Form with the suite's styling values.</summary>
    Public Class Office2007Form
        Inherits Form
        ''' <summary>
        ''' These styling members are only stored, so the window keeps the standard Windows frame
        ''' and caption. DotNetBar's Office2007Form uses them to draw its own styled frame.
        ''' </summary>
        Public Property EnableGlass As Boolean
        Public Property CaptionFont As Font
        Public Property TitleText As String = ""
        Public Property BottomLeftCornerSize As Integer
        Public Property TopLeftCornerSize As Integer
        Public Property TopRightCornerSize As Integer
        Public Property BottomRightCornerSize As Integer
        Public Property CornerType As eCornerType
    End Class

    ''' <summary>A small pop-up window with a caption, text and an image that closes itself.</summary>
    Public Class Balloon
        Inherits Form
        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            TopMost = True
        End Sub
        Public Property CaptionFont As Font
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColor As Color = Color.Empty
        Public Property Style As eBallonStyle
        Public Property AutoCloseTimeOut As Integer
        Private _Temporizador As Timer
        ''' <summary>Shows the balloon without taking the focus; closes after AutoCloseTimeOut seconds.</summary>
        Public Overloads Sub Show(balloonFocus As Boolean)
            ' The balloonFocus argument is ignored, and Form.Show activates the window, so the
            ' balloon takes the focus either way. In DotNetBar, this argument decides whether the
            ' balloon gets the focus.
            MyBase.Show()
            If AutoCloseTimeOut > 0 Then
                _Temporizador = New Timer With {.Interval = AutoCloseTimeOut * 1000}
                AddHandler _Temporizador.Tick, Sub()
                                                   _Temporizador.Stop()
                                                   Close()
                                               End Sub
                _Temporizador.Start()
            End If
        End Sub
        Public Overloads Sub Show(ReferenceControl As Control, balloonFocus As Boolean)
            If ReferenceControl IsNot Nothing Then Location = ReferenceControl.PointToScreen(New Point(0, ReferenceControl.Height))
            Show(balloonFocus)
        End Sub
    End Class

    ''' <summary>Texts of a super tooltip.</summary>
    Public Class SuperTooltipInfo
        Public Sub New()
        End Sub
        Public Sub New(HeaderText As String, FooterText As String, BodyText As String, BodyImage As Image, FooterImage As Image, Color As eTooltipColor)
            Me.HeaderText = HeaderText
            Me.FooterText = FooterText
            Me.BodyText = BodyText
            Me.BodyImage = BodyImage
            Me.FooterImage = FooterImage
            Me.Color = Color
        End Sub
        Public Sub New(HeaderText As String, FooterText As String, BodyText As String, BodyImage As Image, FooterImage As Image, Color As eTooltipColor, HeaderVisible As Boolean, FooterVisible As Boolean, CustomSize As Size)
            Me.New(HeaderText, FooterText, BodyText, BodyImage, FooterImage, Color)
            Me.HeaderVisible = HeaderVisible
            Me.FooterVisible = FooterVisible
            Me.CustomSize = CustomSize
        End Sub
        Public Property HeaderText As String = ""
        Public Property FooterText As String = ""
        Public Property BodyText As String = ""
        Public Property BodyImage As Image
        Public Property FooterImage As Image
        Public Property Color As eTooltipColor
        Public Property CustomSize As Size
        Public Property HeaderVisible As Boolean = True
        Public Property FooterVisible As Boolean = True
    End Class

    ''' <summary>Tooltips with header and body per control, shown with a WinForms ToolTip.</summary>
    Public Class SuperTooltip
        Inherits Component
        Private ReadOnly _Info As New Dictionary(Of Object, SuperTooltipInfo)
        Private ReadOnly _Tip As New ToolTip()
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property DefaultFont As Font
        Public Property DefaultTooltipSettings As New SuperTooltipInfo()
        Public Property LicenseKey As String = ""
        Public Property PositionBelowControl As Boolean = True
        Public Sub SetSuperTooltip(c As Object, info As SuperTooltipInfo)
            If info Is Nothing Then _Info.Remove(c) Else _Info(c) = info
            ' Only the header, body and footer texts are shown, joined as plain lines. This stub
            ' ignores BodyImage, FooterImage, Color and CustomSize, and it shows a header or
            ' footer even when HeaderVisible or FooterVisible is False. DotNetBar's SuperTooltip
            ' honours all of these.
            If TypeOf c Is Control Then _Tip.SetToolTip(CType(c, Control), If(info Is Nothing, Nothing, Texto(info)))
        End Sub
        Public Function GetSuperTooltip(c As Object) As SuperTooltipInfo
            Dim i As SuperTooltipInfo = Nothing
            _Info.TryGetValue(c, i)
            Return i
        End Function
        Public Sub ShowTooltip(c As Object)
            Dim i = GetSuperTooltip(c)
            If i Is Nothing OrElse Not TypeOf c Is Control Then Return
            Dim ctl = CType(c, Control)
            _Tip.Show(Texto(i), ctl, If(PositionBelowControl, New Point(0, ctl.Height), New Point(0, 0)))
        End Sub
        Public Sub ShowTooltip(c As Object, p As Point)
            Dim i = GetSuperTooltip(c)
            If i Is Nothing OrElse Not TypeOf c Is Control Then Return
            _Tip.Show(Texto(i), CType(c, Control), CType(c, Control).PointToClient(p))
        End Sub
        Public Sub HideTooltip()
            For Each k In _Info.Keys
                If TypeOf k Is Control Then _Tip.Hide(CType(k, Control))
            Next
        End Sub
        Private Shared Function Texto(i As SuperTooltipInfo) As String
            Return MenuBuilder.QuitarMarcas(String.Join(vbCrLf, New String() {i.HeaderText, i.BodyText, i.FooterText}.Where(Function(s) Not String.IsNullOrEmpty(s))))
        End Function
    End Class

    ''' <summary>A property grid (WinForms PropertyGrid) with the suite's texts and help panel values.</summary>
    Public Class AdvPropertyGrid
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Event PropertyValueChanged As PropertyChangedEventHandler
        Private ReadOnly _Grid As New PropertyGrid With {.Dock = DockStyle.Fill}
        Public Sub New()
            Controls.Add(_Grid)
            AddHandler _Grid.PropertyValueChanged, Sub(s, e) RaiseEvent PropertyValueChanged(Me, New PropertyChangedEventArgs(If(e.ChangedItem Is Nothing, "", e.ChangedItem.Label)))
        End Sub
        Public Property SelectedObject As Object
            Get
                Return _Grid.SelectedObject
            End Get
            Set(value As Object)
                _Grid.SelectedObject = value
            End Set
        End Property
        Public Property PropertySort As ePropertySort
            Get
                Return If(_Grid.PropertySort = System.Windows.Forms.PropertySort.Alphabetical, ePropertySort.Alphabetical, ePropertySort.Categorized)
            End Get
            Set(value As ePropertySort)
                _Grid.PropertySort = If(value = ePropertySort.Alphabetical, System.Windows.Forms.PropertySort.Alphabetical, System.Windows.Forms.PropertySort.CategorizedAlphabetical)
            End Set
        End Property
        Public Property ToolbarVisible As Boolean
            Get
                Return _Grid.ToolbarVisible
            End Get
            Set(value As Boolean)
                _Grid.ToolbarVisible = value
            End Set
        End Property
        Public Property HelpType As ePropertyGridHelpType
        Public Property GridLinesColor As Color
        ''' <summary>
        ''' IgnoredProperties, HelpType, GridLinesColor, Appearance, SystemText and HelpPanel are
        ''' only stored in this stub. Every property of SelectedObject stays visible in the grid,
        ''' whereas DotNetBar's AdvPropertyGrid hides the listed properties.
        ''' </summary>
        Public Property IgnoredProperties As String() = {}
        Public ReadOnly Property Appearance As New AdvPropertyGridAppearance()
        Public ReadOnly Property SystemText As New AdvPropertyGridLocalization()
        Public ReadOnly Property HelpPanel As New AdvPropertyGridHelpPanel()
        Public ReadOnly Property HelpExpandableSplitter As New Splitter()
        ''' <summary>
        ''' PropertyTree is a separate tree that is never shown and holds nothing. Changes made to
        ''' it do not reach the displayed grid, unlike DotNetBar, where PropertyTree is the tree
        ''' that shows the properties.
        ''' </summary>
        Public ReadOnly Property PropertyTree As New AdvTree.AdvTree()
        Public Overrides Sub Refresh()
            _Grid.Refresh()
            MyBase.Refresh()
        End Sub
    End Class
    Public Class AdvPropertyGridAppearance
        Public Property SuccessHighlightColor As Color
    End Class
    Public Class AdvPropertyGridLocalization
        Public Property AlphabeticalToolbarTooltip As String = ""
        Public Property CategorizeToolbarTooltip As String = ""
        Public Property ErrorSettingPropertyValueTooltip As String = ""
        Public Property SearchBoxWatermarkText As String = ""
    End Class
    Public Class AdvPropertyGridHelpPanel
        Public Property Font As Font
        Public Property Height As Integer
        Public ReadOnly Property Style As New ElementStyle()
    End Class

    ''' <summary>A row of steps (StepItem) showing each one's text and progress.</summary>
    Public Class ProgressSteps
        Inherits FlowLayoutPanel
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Private ReadOnly _Raíz As New BaseItem()
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            AddHandler _Raíz.Changed, Sub() Mostrar()
            AddHandler _Raíz.SubItems.ListChanged, Sub() Mostrar()
        End Sub
        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return _Raíz.SubItems
            End Get
        End Property
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property LicenseKey As String = ""
        Public Property ContainerControlProcessDialogKey As Boolean
        Private Sub Mostrar()
            SuspendLayout()
            Controls.Clear()
            For Each s In Items
                If Not s.Visible Then Continue For
                Dim v As Integer = If(TypeOf s Is StepItem, CType(s, StepItem).Value, 0)
                Controls.Add(New Label With {.AutoSize = True, .Text = MenuBuilder.QuitarMarcas(s.Text) & If(v > 0, " (" & v & "%)", ""), .Enabled = s.Enabled})
            Next
            ResumeLayout()
        End Sub
    End Class

End Namespace
