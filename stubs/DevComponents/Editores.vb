' Stand-in for DevComponents.Editors (commercial DotNetBar suite): InputButtonSettings, ComboItem, IntegerInput,
' DoubleInput and DevComponents.Editors.DateTimeAdv.DateTimeInput. Inputs hold a typed Value, raise
' ValueChanged when it changes, show ButtonCustom/ButtonCustom2 as real buttons that raise
' ButtonCustomClick/ButtonCustom2Click, and answer those buttons' shortcut keys.
Imports System.ComponentModel
Imports System.Globalization
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors

    ''' <summary>Settings of a button shown inside an input: visible, enabled, image, shortcut.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class InputButtonSettings
        Friend Event Changed As EventHandler
        Private _Visible As Boolean
        Private _Enabled As Boolean = True
        Private _Image As Image
        Private _Text As String = ""
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _Enabled
            End Get
            Set(value As Boolean)
                _Enabled = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _Image
            End Get
            Set(value As Image)
                _Image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = If(value, "")
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Shortcut As eShortcut
        Public Property Tooltip As String = ""
        Public Property Checked As Boolean
        Public Property Symbol As String = ""
    End Class

    ''' <summary>Puts the custom buttons of an input inside its host control, as docked buttons.</summary>
    Friend Class BotonesDeEntrada
        Private ReadOnly _Host As Control
        Private ReadOnly _Ajustes As InputButtonSettings
        Private ReadOnly _Acción As Action
        Private _Botón As Button
        Public Sub New(Host As Control, Ajustes As InputButtonSettings, Acción As Action)
            _Host = Host
            _Ajustes = Ajustes
            _Acción = Acción
            AddHandler Ajustes.Changed, Sub() Actualizar()
        End Sub
        Private Sub Actualizar()
            If _Ajustes.Visible AndAlso _Botón Is Nothing Then
                _Botón = New Button With {.Dock = DockStyle.Right, .Width = 20, .Cursor = Cursors.Default, .TabStop = False, .FlatStyle = FlatStyle.Flat, .Text = If(_Ajustes.Image Is Nothing, If(_Ajustes.Text = "", "…", _Ajustes.Text), "")}
                _Botón.FlatAppearance.BorderSize = 0
                AddHandler _Botón.Click, Sub() If _Ajustes.Enabled AndAlso _Host.Enabled Then _Acción()
                _Host.Controls.Add(_Botón)
            End If
            If _Botón IsNot Nothing Then
                _Botón.Visible = _Ajustes.Visible
                _Botón.Enabled = _Ajustes.Enabled
                _Botón.Image = _Ajustes.Image
                If _Ajustes.Image IsNot Nothing Then _Botón.Text = ""
            End If
        End Sub
        ''' <summary>True when the key is the button's shortcut and the button acted.</summary>
        Public Function Atajo(k As Keys) As Boolean
            If _Ajustes.Shortcut = eShortcut.None OrElse Not _Ajustes.Visible OrElse Not _Ajustes.Enabled Then Return False
            If (CInt(_Ajustes.Shortcut) And Not &H10000000) <> CInt(k) Then Return False
            _Acción()
            Return True
        End Function
    End Class

    ''' <summary>An item of a combo box: text, value, image; shows its text.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class ComboItem
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(Text As String)
            Me.Text = Text
        End Sub
        Public Sub New(Text As String, Value As Object)
            Me.Text = Text
            Me.Value = Value
        End Sub
        Public Property Text As String = ""
        Public Property Value As Object
        Public Property Tag As Object
        Public Property Image As Image
        Public Property Symbol As String = ""
        Public Property ForeColor As Color = Color.Empty
        Public Property FontStyle As FontStyle
        Public Property TextAlignment As StringAlignment
        Public Property TextLineAlignment As StringAlignment
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>Common part of the numeric inputs: a TextBox that keeps a number, formats it and raises ValueChanged.</summary>
    Public MustInherit Class NumericInputBase
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event ValueChanged As EventHandler
        Public Event ButtonCustomClick As EventHandler
        Public Event ButtonCustom2Click As EventHandler

        Protected _Cambiando As Boolean
        Private _Vacío As Boolean
        Private _FocusHighlightEnabled As Boolean
        Private _BackColorNormal As Color = Color.Empty
        Private ReadOnly _Botón1 As BotonesDeEntrada
        Private ReadOnly _Botón2 As BotonesDeEntrada
        Private _DisplayFormat As String = ""

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            TextAlign = HorizontalAlignment.Right
            _Botón1 = New BotonesDeEntrada(Me, ButtonCustom, Sub() OnButtonCustomClick(EventArgs.Empty))
            _Botón2 = New BotonesDeEntrada(Me, ButtonCustom2, Sub() OnButtonCustom2Click(EventArgs.Empty))
        End Sub

        Public ReadOnly Property ButtonCustom As New InputButtonSettings()
        Public ReadOnly Property ButtonCustom2 As New InputButtonSettings()
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings()
        ''' <summary>
        ''' The style object is only kept in this stub and nothing applies it to the control's look,
        ''' unlike DotNetBar, where the background and border settings of the ElementStyle are
        ''' painted on the input.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public ReadOnly Property Border As ElementStyle
            Get
                Return BackgroundStyle
            End Get
        End Property
        Public Property Style As eDotNetBarStyle
        Public Property AllowEmptyState As Boolean = True
        Public Property AutoSelectAll As Boolean
        Public Property IsInputReadOnly As Boolean
            Get
                Return [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = value
            End Set
        End Property
        ''' <summary>
        ''' WatermarkText, WatermarkFont and WatermarkColor are only stored here and nothing draws
        ''' them, while DotNetBar shows the watermark text inside the input when it is empty.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Property WatermarkFont As Font
        Public Property WatermarkColor As Color = SystemColors.GrayText
        Public Property FocusHighlightColor As Color = Color.FromArgb(255, 255, 213)
        Public Property DisabledBackColor As Color = Color.Empty
        Public Property DisabledForeColor As Color = Color.Empty
        Public Property PreventEnterBeep As Boolean
        Public Property InputHorizontalAlignment As eHorizontalAlignment
            Get
                Return If(TextAlign = HorizontalAlignment.Left, eHorizontalAlignment.Left, If(TextAlign = HorizontalAlignment.Center, eHorizontalAlignment.Center, eHorizontalAlignment.Right))
            End Get
            Set(value As eHorizontalAlignment)
                TextAlign = If(value = eHorizontalAlignment.Left, HorizontalAlignment.Left, If(value = eHorizontalAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Right))
            End Set
        End Property
        Public Property FocusHighlightEnabled As Boolean
            Get
                Return _FocusHighlightEnabled
            End Get
            Set(value As Boolean)
                _FocusHighlightEnabled = value
            End Set
        End Property
        Public Property DisplayFormat As String
            Get
                Return _DisplayFormat
            End Get
            Set(value As String)
                _DisplayFormat = If(value, "")
                MostrarValor()
            End Set
        End Property

        ''' <summary>True when the input holds no value (AllowEmptyState).</summary>
        Public Property IsEmpty As Boolean
            Get
                Return _Vacío
            End Get
            Set(value As Boolean)
                _Vacío = value
                MostrarValor()
            End Set
        End Property

        Protected MustOverride Function ValorComoDouble() As Double
        Protected MustOverride Sub AsignarDesdeTexto(t As String)
        Protected MustOverride Function TextoDelValor() As String

        Protected Sub MostrarValor()
            _Cambiando = True
            Try
                MyBase.Text = If(_Vacío, "", TextoDelValor())
            Finally
                _Cambiando = False
            End Try
        End Sub

        Protected Sub AvisarCambio(anterior As Double)
            _Vacío = False
            MostrarValor()
            If anterior <> ValorComoDouble() Then OnValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnValueChanged(e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub
        Protected Overridable Sub OnButtonCustomClick(e As EventArgs)
            RaiseEvent ButtonCustomClick(Me, e)
        End Sub
        Protected Overridable Sub OnButtonCustom2Click(e As EventArgs)
            RaiseEvent ButtonCustom2Click(Me, e)
        End Sub
        Public Sub PerformButtonCustomClick()
            OnButtonCustomClick(EventArgs.Empty)
        End Sub

        ' Typing: the number is taken when the user leaves the input or presses Enter.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso Not "-.,".Contains(e.KeyChar) Then e.Handled = True
            If e.KeyChar = ChrW(13) AndAlso PreventEnterBeep Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If _Botón1.Atajo(e.KeyData) OrElse _Botón2.Atajo(e.KeyData) Then
                e.Handled = True
                Return
            End If
            If e.KeyCode = Keys.Enter Then Confirmar()
            MyBase.OnKeyDown(e)
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If _FocusHighlightEnabled Then
                _BackColorNormal = BackColor
                BackColor = FocusHighlightColor
            End If
            If Not _Vacío Then
                _Cambiando = True
                MyBase.Text = TextoEditable()
                _Cambiando = False
            End If
            If AutoSelectAll Then SelectAll()
            MyBase.OnGotFocus(e)
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            If _FocusHighlightEnabled AndAlso Not _BackColorNormal.IsEmpty Then BackColor = _BackColorNormal
            Confirmar()
            MyBase.OnLostFocus(e)
        End Sub
        Protected Overridable Function TextoEditable() As String
            Return ValorComoDouble().ToString(CultureInfo.CurrentCulture)
        End Function
        Private Sub Confirmar()
            If _Cambiando Then Return
            Dim t As String = MyBase.Text.Trim()
            If t = "" Then
                If AllowEmptyState Then
                    Dim antes As Double = ValorComoDouble()
                    _Vacío = True
                    AsignarDesdeTexto("0")
                    MostrarValor()
                    If antes <> 0 Then OnValueChanged(EventArgs.Empty)
                Else
                    MostrarValor()
                End If
            Else
                AsignarDesdeTexto(t)
            End If
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Not Enabled AndAlso Not DisabledBackColor.IsEmpty Then BackColor = DisabledBackColor
            If Enabled AndAlso BackColor = DisabledBackColor Then BackColor = SystemColors.Window
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
        End Sub

        Protected Shared Function LeerNúmero(t As String, ByRef n As Double) As Boolean
            Return Double.TryParse(t, NumberStyles.Any, CultureInfo.CurrentCulture, n) OrElse Double.TryParse(t, NumberStyles.Any, CultureInfo.InvariantCulture, n)
        End Function
    End Class

    ''' <summary>An integer input with MinValue/MaxValue, Value and ValueChanged.</summary>
    Public Class IntegerInput
        Inherits NumericInputBase
        Private _Value As Integer
        Public Property MinValue As Integer = Integer.MinValue
        Public Property MaxValue As Integer = Integer.MaxValue
        Public Property Increment As Integer = 1
        Public Property Value As Integer
            Get
                Return _Value
            End Get
            Set(value As Integer)
                Dim antes As Double = _Value
                _Value = Math.Max(MinValue, Math.Min(MaxValue, value))
                AvisarCambio(antes)
            End Set
        End Property
        Public Property ValueObject As Object
            Get
                If IsEmpty Then Return Nothing
                Return _Value
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then
                    IsEmpty = True
                Else
                    Value = CInt(v)
                End If
            End Set
        End Property
        Protected Overrides Function ValorComoDouble() As Double
            Return _Value
        End Function
        Protected Overrides Sub AsignarDesdeTexto(t As String)
            Dim n As Double
            If LeerNúmero(t, n) Then Value = CInt(Math.Round(Math.Max(Integer.MinValue, Math.Min(Integer.MaxValue, n)))) Else MostrarValor()
        End Sub
        Protected Overrides Function TextoDelValor() As String
            Return If(DisplayFormat = "", _Value.ToString(CultureInfo.CurrentCulture), _Value.ToString(DisplayFormat, CultureInfo.CurrentCulture))
        End Function
        <Browsable(False)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                If _Cambiando Then
                    MyBase.Text = value
                Else
                    AsignarDesdeTexto(If(value, ""))
                End If
            End Set
        End Property
    End Class

    ''' <summary>A decimal number input with MinValue/MaxValue, DisplayFormat, Value and ValueChanged.</summary>
    Public Class DoubleInput
        Inherits NumericInputBase
        Private _Value As Double
        Public Property MinValue As Double = Double.MinValue
        Public Property MaxValue As Double = Double.MaxValue
        Public Property Increment As Double = 1
        Public Property Value As Double
            Get
                Return _Value
            End Get
            Set(value As Double)
                Dim antes As Double = _Value
                _Value = Math.Max(MinValue, Math.Min(MaxValue, value))
                AvisarCambio(antes)
            End Set
        End Property
        Public Property ValueObject As Object
            Get
                If IsEmpty Then Return Nothing
                Return _Value
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then
                    IsEmpty = True
                Else
                    Value = CDbl(v)
                End If
            End Set
        End Property
        Protected Overrides Function ValorComoDouble() As Double
            Return _Value
        End Function
        Protected Overrides Sub AsignarDesdeTexto(t As String)
            Dim n As Double
            If LeerNúmero(t, n) Then Value = n Else MostrarValor()
        End Sub
        Protected Overrides Function TextoDelValor() As String
            Return If(DisplayFormat = "", _Value.ToString(CultureInfo.CurrentCulture), _Value.ToString(DisplayFormat, CultureInfo.CurrentCulture))
        End Function
        <Browsable(False)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                If _Cambiando Then
                    MyBase.Text = value
                Else
                    AsignarDesdeTexto(If(value, ""))
                End If
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>Settings of the drop-down calendar of a DateTimeInput, kept as plain values.</summary>
    Public Class MonthCalendarAdv
        ''' <summary>
        ''' These settings are plain values that nothing in this stub passes to the DateTimePicker's
        ''' own drop-down calendar, unlike DotNetBar, where MonthCalendarAdv is the popup calendar
        ''' itself and these properties change what it shows, such as its clear and today buttons.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public ReadOnly Property CommandsBackgroundStyle As New ElementStyle()
        Public ReadOnly Property NavigationBackgroundStyle As New ElementStyle()
        Public Property CalendarDimensions As Size = New Size(1, 1)
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date = Date.Today
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
    End Class

    ''' <summary>A date input on a DateTimePicker: Value, MinDate/MaxDate, formats, ValueChanged;
    ''' a value before the picker's first date is held as the empty value.</summary>
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>Designer initialisation bracket (nothing to defer).</summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event ButtonCustomClick As EventHandler
        Public Event ButtonCustom2Click As EventHandler

        Private _Vacío As Boolean
        Private _Format As eDateTimePickerFormat = eDateTimePickerFormat.Short

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            MyBase.Format = DateTimePickerFormat.Short
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        ''' <summary>
        ''' ButtonCustom and ButtonCustom2 get no visible button on the date input in this stub.
        ''' ButtonCustomClick is raised only by ButtonCustom's shortcut key or by
        ''' PerformButtonCustomClick, and ButtonCustom2Click is never raised. DotNetBar instead
        ''' shows these buttons in the input and raises their click events when they are pressed.
        ''' </summary>
        Public ReadOnly Property ButtonCustom As New InputButtonSettings()
        Public ReadOnly Property ButtonCustom2 As New InputButtonSettings()
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings() With {.Visible = True}
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings()
        Public ReadOnly Property MonthCalendar As New MonthCalendarAdv()
        Public Property Style As eDotNetBarStyle
        Public Property AutoAdvance As Boolean
        Public Property AllowEmptyState As Boolean = True
        Public Property IsPopupCalendarOpen As Boolean
        Public Property WatermarkText As String = ""
        Public Property WatermarkFont As Font
        ''' <summary>
        ''' In the date input FocusHighlightEnabled and FocusHighlightColor are only stored, so
        ''' focus never changes the back colour, unlike the numeric inputs of this stub and unlike
        ''' DotNetBar, which paints the highlight colour while the input has focus.
        ''' </summary>
        Public Property FocusHighlightEnabled As Boolean
        Public Property FocusHighlightColor As Color = Color.FromArgb(255, 255, 213)
        ''' <summary>
        ''' DisabledBackColor and DisabledForeColor are only stored on the date input and have no
        ''' effect when it is disabled, unlike DotNetBar, which uses them to colour a disabled
        ''' input.
        ''' </summary>
        Public Property DisabledBackColor As Color = Color.Empty
        Public Property DisabledForeColor As Color = Color.Empty
        ''' <summary>
        ''' InputHorizontalAlignment is only stored on the date input and does not move the text,
        ''' unlike DotNetBar, where it sets the alignment of the date text.
        ''' </summary>
        Public Property InputHorizontalAlignment As eHorizontalAlignment
        Public Property ShowCheckBox As Boolean

        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Return _Format
            End Get
            Set(value As eDateTimePickerFormat)
                _Format = value
                Select Case value
                    Case eDateTimePickerFormat.Long : MyBase.Format = DateTimePickerFormat.Long
                    Case eDateTimePickerFormat.Time : MyBase.Format = DateTimePickerFormat.Time
                    Case eDateTimePickerFormat.Custom : MyBase.Format = DateTimePickerFormat.Custom
                    Case Else : MyBase.Format = DateTimePickerFormat.Short
                End Select
            End Set
        End Property

        ''' <summary>The date; Date.MinValue (or any date before the first the picker takes) stands for empty.</summary>
        Public Shadows Property Value As Date
            Get
                Return If(_Vacío, Date.MinValue, MyBase.Value)
            End Get
            Set(value As Date)
                If value < MyBase.MinDate OrElse value < DateTimePicker.MinimumDateTime Then
                    If Not _Vacío Then
                        _Vacío = True
                        OnValueChanged(EventArgs.Empty)
                    End If
                    Return
                End If
                If value > MyBase.MaxDate Then value = MyBase.MaxDate
                Dim eraVacío As Boolean = _Vacío
                _Vacío = False
                If MyBase.Value = value AndAlso eraVacío Then
                    OnValueChanged(EventArgs.Empty)
                Else
                    MyBase.Value = value
                End If
            End Set
        End Property
        Public Property ValueObject As Object
            Get
                Return If(_Vacío, Nothing, CObj(MyBase.Value))
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then Value = Date.MinValue Else Value = CDate(v)
            End Set
        End Property
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return _Vacío
            End Get
        End Property
        Public Shadows Property MinDate As Date
            Get
                Return MyBase.MinDate
            End Get
            Set(value As Date)
                If value < DateTimePicker.MinimumDateTime Then value = DateTimePicker.MinimumDateTime
                If value > MyBase.MaxDate Then MyBase.MaxDate = value
                MyBase.MinDate = value
            End Set
        End Property
        Public Shadows Property MaxDate As Date
            Get
                Return MyBase.MaxDate
            End Get
            Set(value As Date)
                If value > DateTimePicker.MaximumDateTime Then value = DateTimePicker.MaximumDateTime
                If value < MyBase.MinDate Then MyBase.MinDate = value
                MyBase.MaxDate = value
            End Set
        End Property

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If ButtonCustom.Visible AndAlso ButtonCustom.Shortcut <> eShortcut.None AndAlso CInt(ButtonCustom.Shortcut) = CInt(e.KeyData) Then
                e.Handled = True
                RaiseEvent ButtonCustomClick(Me, EventArgs.Empty)
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub
        Public Sub PerformButtonCustomClick()
            RaiseEvent ButtonCustomClick(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
