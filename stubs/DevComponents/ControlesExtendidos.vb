' Stand-in for DevComponents.DotNetBar.Controls (commercial DotNetBar suite): TextBoxX, ComboBoxEx, SwitchButton,
' CheckBoxX, ListViewEx, DataGridViewX, Line, ProgressBarX, RichTextBoxEx, MaskedTextBoxAdv, ReflectionImage,
' CircularProgress, WarningBox, DataNodeEventArgs. Each derives from the nearest WinForms control and adds
' the members the parts call.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports DevComponents.Editors

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A text box with watermark, focus highlight and two custom buttons (ButtonCustom/ButtonCustom2).</summary>
    Public Class TextBoxX
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event ButtonCustomClick As EventHandler
        Public Event ButtonCustom2Click As EventHandler

        Private ReadOnly _Botón1 As BotonesDeEntrada
        Private ReadOnly _Botón2 As BotonesDeEntrada
        Private _BackColorNormal As Color = Color.Empty

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _Botón1 = New BotonesDeEntrada(Me, ButtonCustom, Sub() OnButtonCustomClick(EventArgs.Empty))
            _Botón2 = New BotonesDeEntrada(Me, ButtonCustom2, Sub() OnButtonCustom2Click(EventArgs.Empty))
        End Sub

        Public ReadOnly Property Border As New ElementStyle()
        Public ReadOnly Property BackgroundStyle As ElementStyle
            Get
                Return Border
            End Get
        End Property
        Public ReadOnly Property ButtonCustom As New InputButtonSettings()
        Public ReadOnly Property ButtonCustom2 As New InputButtonSettings()
        ''' <summary>
        ''' This stub stores WatermarkText and WatermarkFont but never draws them, unlike
        ''' DotNetBar's TextBoxX, which paints the watermark while the box is empty.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Property WatermarkFont As Font
        Public Property WatermarkColor As Color = SystemColors.GrayText
        Public Property FocusHighlightEnabled As Boolean
        Public Property FocusHighlightColor As Color = Color.FromArgb(255, 255, 213)
        Public Property DisabledBackColor As Color = Color.Empty
        Public Property PreventEnterBeep As Boolean
        ''' <summary>
        ''' This stub only stores Style, and nothing in the class reads it, whereas DotNetBar
        ''' renders its controls in the chosen visual style.
        ''' </summary>
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property AutoSelectAll As Boolean

        Protected Overridable Sub OnButtonCustomClick(e As EventArgs)
            RaiseEvent ButtonCustomClick(Me, e)
        End Sub
        Protected Overridable Sub OnButtonCustom2Click(e As EventArgs)
            RaiseEvent ButtonCustom2Click(Me, e)
        End Sub
        Public Sub PerformButtonCustomClick()
            OnButtonCustomClick(EventArgs.Empty)
        End Sub
        Public Sub PerformButtonCustom2Click()
            OnButtonCustom2Click(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If _Botón1.Atajo(e.KeyData) OrElse _Botón2.Atajo(e.KeyData) Then
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If e.KeyChar = ChrW(13) AndAlso PreventEnterBeep AndAlso Not Multiline Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If FocusHighlightEnabled AndAlso Not [ReadOnly] Then
                _BackColorNormal = BackColor
                BackColor = FocusHighlightColor
            End If
            If AutoSelectAll Then SelectAll()
            MyBase.OnGotFocus(e)
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            If FocusHighlightEnabled AndAlso Not _BackColorNormal.IsEmpty Then BackColor = _BackColorNormal
            MyBase.OnLostFocus(e)
        End Sub
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Not Enabled AndAlso Not DisabledBackColor.IsEmpty Then BackColor = DisabledBackColor
            If Enabled AndAlso BackColor = DisabledBackColor Then BackColor = SystemColors.Window
        End Sub
    End Class

    ''' <summary>A combo box with watermark and focus highlight; ComboItems show their text.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Private _BackColorNormal As Color = Color.Empty
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' The watermark values are stored but never painted in this stub, unlike DotNetBar's
        ''' ComboBoxEx, which shows the watermark text when nothing is selected or typed.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Property WatermarkFont As Font
        Public Property WatermarkColor As Color = SystemColors.GrayText
        Public Property DisabledBackColor As Color = Color.Empty
        Public Property DisabledForeColor As Color = Color.Empty
        Public Property FocusHighlightEnabled As Boolean
        Public Property FocusHighlightColor As Color = Color.FromArgb(255, 255, 213)
        Public Property AutoExpandOnFocus As Boolean
        Public Property PreventEnterBeep As Boolean
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If FocusHighlightEnabled Then
                _BackColorNormal = BackColor
                BackColor = FocusHighlightColor
            End If
            MyBase.OnGotFocus(e)
            If AutoExpandOnFocus AndAlso Not DroppedDown AndAlso Items.Count > 0 Then DroppedDown = True
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            If FocusHighlightEnabled AndAlso Not _BackColorNormal.IsEmpty Then BackColor = _BackColorNormal
            MyBase.OnLostFocus(e)
        End Sub
        ' Owner-drawn combo boxes (DrawMode set by the designer) draw each item's text.
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Using b As New SolidBrush(e.ForeColor)
                    e.Graphics.DrawString(GetItemText(Items(e.Index)), e.Font, b, e.Bounds)
                End Using
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>An on/off switch: a check box shown as a button, Value and ValueChanged.</summary>
    Public Class SwitchButton
        Inherits CheckBox
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Event ValueChanged As EventHandler
        Private _OnText As String = "ON"
        Private _OffText As String = "OFF"
        Public Sub New()
            ' This stub shows the switch as a WinForms toggle button whose caption swaps between
            ' OnText and OffText, whereas DotNetBar's SwitchButton draws a sliding switch with
            ' both labels.
            Appearance = Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
            MostrarTexto()
        End Sub
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle
        Public Property SwitchBorderColor As Color = Color.Empty
        Public Property IsReadOnly As Boolean
        Public Property OnText As String
            Get
                Return _OnText
            End Get
            Set(value As String)
                _OnText = If(value, "")
                MostrarTexto()
            End Set
        End Property
        Public Property OffText As String
            Get
                Return _OffText
            End Get
            Set(value As String)
                _OffText = If(value, "")
                MostrarTexto()
            End Set
        End Property
        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
        Public Property ValueObject As Object
            Get
                Return Checked
            End Get
            Set(v As Object)
                Checked = v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso If(TypeOf v Is String, CStr(v) = "Y", CBool(v)) ' the designers write "Y"/"N" (DotNetBar's ValueTrue/ValueFalse)
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            If IsReadOnly Then Return
            MyBase.OnClick(e)
        End Sub
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            MostrarTexto()
            RaiseEvent ValueChanged(Me, e)
        End Sub
        Private Sub MostrarTexto()
            MyBase.Text = If(Checked, _OnText, _OffText)
        End Sub
    End Class

    ''' <summary>A check box with CheckValue and CheckValueChanged.</summary>
    Public Class CheckBoxX
        Inherits CheckBox
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Event CheckValueChanged As EventHandler
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle
        Public Property CheckBoxStyle As eCheckBoxStyle
        Public Property FocusCuesEnabled As Boolean = True
        Public Property CheckValueChecked As Object = "Y"
        Public Property CheckValueUnchecked As Object = "N"
        Public Property CheckValueIndeterminate As Object
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
        Public Property CheckValue As Object
            Get
                Select Case CheckState
                    Case CheckState.Checked : Return CheckValueChecked
                    Case CheckState.Unchecked : Return CheckValueUnchecked
                    Case Else : Return CheckValueIndeterminate
                End Select
            End Get
            Set(v As Object)
                If v Is Nothing Then
                    CheckState = CheckState.Indeterminate
                ElseIf TypeOf v Is Boolean Then
                    Checked = CBool(v)
                Else
                    Checked = Object.Equals(v, CheckValueChecked) OrElse v.ToString() = CStr(CheckValueChecked)
                End If
            End Set
        End Property
        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            RaiseEvent CheckValueChanged(Me, e)
        End Sub
        Public Sub RecalcLayout()
            Invalidate()
        End Sub
    End Class

    ''' <summary>A list view with a border style.</summary>
    Public Class ListViewEx
        Inherits ListView
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Public ReadOnly Property Border As New ElementStyle()
        Public Property DisabledBackColor As Color = Color.Empty
        Public Property Style As eDotNetBarStyle
    End Class

    ''' <summary>A data grid view with the suite's styling values.</summary>
    Public Class DataGridViewX
        Inherits DataGridView
        Public Property SelectAllSignVisible As Boolean = True
        Public Property HighlightSelectedColumnHeaders As Boolean = True
    End Class

    ''' <summary>A horizontal or vertical line in the control's fore colour.</summary>
    Public Class Line
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub
        Public Property VerticalLine As Boolean
        Public Property Thickness As Integer = 1
        Public Property DashStyle As System.Drawing.Drawing2D.DashStyle
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using p As New Pen(ForeColor, Thickness) With {.DashStyle = DashStyle}
                If VerticalLine Then
                    e.Graphics.DrawLine(p, Width \ 2, 0, Width \ 2, Height)
                Else
                    e.Graphics.DrawLine(p, 0, Height \ 2, Width, Height \ 2)
                End If
            End Using
        End Sub
    End Class


    ''' <summary>A progress bar with text and colour values.</summary>
    Public Class ProgressBarX
        Inherits ProgressBar
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle
        Public Property ChunkColor As Color = Color.Empty
        Public Property ChunkColor2 As Color = Color.Empty
        Public Property ColorTable As eProgressBarItemColor
        Public Property FocusCuesEnabled As Boolean = True
        ''' <summary>
        ''' TextVisible is only stored, and no code here draws Text over the bar, unlike DotNetBar's
        ''' ProgressBarX, which shows its text on the bar when TextVisible is set.
        ''' </summary>
        Public Property TextVisible As Boolean
        Public Property ProgressType As eProgressItemType
            Get
                Return If(MyBase.Style = ProgressBarStyle.Marquee, eProgressItemType.Marquee, eProgressItemType.Standard)
            End Get
            Set(value As eProgressItemType)
                MyBase.Style = If(value = eProgressItemType.Marquee, ProgressBarStyle.Marquee, ProgressBarStyle.Blocks)
            End Set
        End Property
        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
    End Class

    ''' <summary>A rich text box with the suite's border style.</summary>
    Public Class RichTextBoxEx
        Inherits RichTextBox
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property BackColorRichTextBox As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property
        Public Property Style As eDotNetBarStyle
        Public Property WatermarkText As String = ""
    End Class

    ''' <summary>A masked text box with watermark, focus highlight and a custom button.</summary>
    Public Class MaskedTextBoxAdv
        Inherits MaskedTextBox
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Event ButtonCustomClick As EventHandler
        Private ReadOnly _Botón1 As BotonesDeEntrada
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _Botón1 = New BotonesDeEntrada(Me, ButtonCustom, Sub() RaiseEvent ButtonCustomClick(Me, EventArgs.Empty))
        End Sub
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public ReadOnly Property ButtonCustom As New InputButtonSettings()
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' This stub never paints WatermarkText, unlike DotNetBar's MaskedTextBoxAdv, which shows
        ''' the watermark while the box is empty.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Property WatermarkFont As Font
        Public Property WatermarkColor As Color = SystemColors.GrayText
        Public Property FocusHighlightEnabled As Boolean
        Public Property FocusHighlightColor As Color = Color.FromArgb(255, 255, 213)
        Public Property DisabledBackColor As Color = Color.Empty
        ''' <summary>The input mask; setting the mask it already has keeps the typed text (Mono's setter starts over empty).</summary>
        Public Shadows Property Mask As String
            Get
                Return MyBase.Mask
            End Get
            Set(value As String)
                If value = MyBase.Mask Then Return
                MyBase.Mask = value
            End Set
        End Property
        ''' <summary>How Text gives the masked text (kept here: the WinForms setter does not keep every value under Mono).</summary>
        Public Shadows Property TextMaskFormat As MaskFormat = MaskFormat.IncludeLiterals
        ''' <summary>The text as TextMaskFormat says (with or without prompt and literals).</summary>
        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Dim texto As String = MyBase.Text
                If String.IsNullOrEmpty(Mask) Then Return texto
                Dim conPrompt = (TextMaskFormat And MaskFormat.IncludePrompt) = MaskFormat.IncludePrompt
                Dim conLiterales = (TextMaskFormat And MaskFormat.IncludeLiterals) = MaskFormat.IncludeLiterals
                Dim lits = Literales(Mask)
                Dim r As New System.Text.StringBuilder()
                For Each c In texto
                    If Not conLiterales AndAlso lits.Contains(c) Then Continue For
                    If Not conPrompt AndAlso c = PromptChar Then Continue For
                    r.Append(c)
                Next
                Return If(conPrompt, r.ToString(), r.ToString().TrimEnd())
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
        ''' <summary>The literal characters of a mask (what the user does not type).</summary>
        Private Shared Function Literales(m As String) As HashSet(Of Char)
            Dim l As New HashSet(Of Char)
            Dim i As Integer = 0
            While i < m.Length
                Dim c = m(i)
                If c = "\"c AndAlso i + 1 < m.Length Then
                    l.Add(m(i + 1))
                    i += 2
                    Continue While
                End If
                If "<>|09#L?&CAa".IndexOf(c) < 0 Then l.Add(c)
                i += 1
            End While
            Return l
        End Function
        ''' <summary>The masked text box itself.</summary>
        Public ReadOnly Property MaskedTextBox As MaskedTextBox
            Get
                Return Me
            End Get
        End Property
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If _Botón1.Atajo(e.KeyData) Then
                e.Handled = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ''' <summary>A picture box with the suite's background style.</summary>
    Public Class ReflectionImage
        Inherits PictureBox
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
    End Class

    ''' <summary>A turning progress wheel while IsRunning.</summary>
    Public Class CircularProgress
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Private ReadOnly _Reloj As New Timer With {.Interval = 100}
        Private _Ángulo As Integer
        Private _IsRunning As Boolean
        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.SupportsTransparentBackColor, True)
            AddHandler _Reloj.Tick, Sub()
                                        _Ángulo = (_Ángulo + 30) Mod 360
                                        Invalidate()
                                    End Sub
        End Sub
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle
        Public Property FocusCuesEnabled As Boolean = True
        Public Property ProgressColor As Color = Color.DarkSlateGray
        Public Property ProgressBarType As eCircularProgressType
        Public Property Value As Integer
        Public Property IsRunning As Boolean
            Get
                Return _IsRunning
            End Get
            Set(value As Boolean)
                _IsRunning = value
                _Reloj.Enabled = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' This stub draws only a turning 270-degree arc while IsRunning and reads neither
        ''' ProgressBarType nor Value, whereas DotNetBar's CircularProgress draws the chosen
        ''' progress type and can show Value.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not _IsRunning Then Return
            Dim d As Integer = Math.Min(Width, Height) - 8
            If d <= 0 Then Return
            Using p As New Pen(ProgressColor, 4)
                e.Graphics.DrawArc(p, (Width - d) \ 2, (Height - d) \ 2, d, d, _Ángulo, 270)
            End Using
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _Reloj.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A data grid column whose cells show text as labels.</summary>
    Public Class DataGridViewLabelXColumn
        Inherits DataGridViewTextBoxColumn
    End Class

    ''' <summary>A data grid column of check boxes.</summary>
    Public Class DataGridViewCheckBoxXColumn
        Inherits DataGridViewCheckBoxColumn
    End Class

    ''' <summary>A panel that shows a warning text.</summary>
    Public Class WarningBox
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Raised when a node is made from a data item of a bound AdvTree.</summary>
    Public Class DataNodeEventArgs
        Inherits EventArgs
        Public Sub New(Node As AdvTree.Node, DataItem As Object)
            Me.Node = Node
            Me.DataItem = DataItem
        End Sub
        Public ReadOnly Property Node As AdvTree.Node
        Public ReadOnly Property DataItem As Object
    End Class

End Namespace

Namespace DevComponents.DotNetBar
    ''' <summary>Colour scheme of a progress bar (normal, error, paused).</summary>
    Public Enum eProgressBarItemColor
        Normal
        [Error]
        Paused
    End Enum
End Namespace
