' Stand-in for DevComponents.DotNetBar's style objects (ElementStyle, ItemStyle, ColorEx, BackgroundColorBlend,
' TabColorScheme, StyleManager, GlobalManager/Rendering colour tables) of the commercial DotNetBar suite.
' Styling values are kept as plain values; the controls read the few that change what is seen
' (back colours, text colour, font, text alignment).
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace DevComponents.DotNetBar

    ''' <summary>Visual style of an element: colours, borders, alignment, kept as plain values.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ElementStyle
        Inherits Component

        ''' <summary>Names of the style's properties, as the style editors refer to them.</summary>
        Public NotInheritable Class PropertyNames
            Public Class Nombre
                Public ReadOnly Property FullName As String
                Public Sub New(n As String)
                    FullName = n
                End Sub
                Public Overrides Function ToString() As String
                    Return FullName
                End Function
            End Class
            Public Shared ReadOnly BackColor As New Nombre("BackColor")
            Public Shared ReadOnly BackColor2 As New Nombre("BackColor2")
            Public Shared ReadOnly TextColor As New Nombre("TextColor")
            Public Shared ReadOnly BorderColor As New Nombre("BorderColor")
        End Class

        ''' <summary>
        ''' Only the BackColor, TextColor and Font setters raise this event here, so the other
        ''' properties (borders, gradient, padding, alignment) change silently; DotNetBar's
        ''' ElementStyle raises StyleChanged for those visual properties as well.
        ''' </summary>
        Public Event StyleChanged As EventHandler

        Public Sub New()
        End Sub
        Public Sub New(BackColor As Color)
            Me.BackColor = BackColor
        End Sub
        Public Sub New(TextColor As Color, BackColor As Color)
            Me.TextColor = TextColor
            Me.BackColor = BackColor
        End Sub

        Private _BackColor As Color = Color.Empty
        Private _TextColor As Color = Color.Empty
        Private _Font As Font

        Public Property Name As String = ""
        Public Property [Class] As String = ""
        Public Property Description As String = ""
        Public Property BackColor As Color
            Get
                Return _BackColor
            End Get
            Set(value As Color)
                _BackColor = value
                OnStyleChanged()
            End Set
        End Property
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorGradientAngle As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackgroundImage As Image
        Public Property BackgroundImageAlpha As Byte = 255
        Public Property BackgroundImagePosition As eStyleBackgroundImage
        Public Property TextColor As Color
            Get
                Return _TextColor
            End Get
            Set(value As Color)
                _TextColor = value
                OnStyleChanged()
            End Set
        End Property
        Public Property Font As Font
            Get
                Return _Font
            End Get
            Set(value As Font)
                _Font = value
                OnStyleChanged()
            End Set
        End Property
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property WordWrap As Boolean
        Public Property CornerType As eCornerType
        Public Property Border As eStyleBorderType
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopColor As Color = Color.Empty
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderTopWidth As Integer
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRight As eStyleBorderType
        Public Property BorderRightWidth As Integer
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property Size As Size = New Size(0, 20)

        Protected Overridable Sub OnStyleChanged()
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub

        Public Function Copy() As ElementStyle
            Return CType(Me.MemberwiseClone(), ElementStyle)
        End Function

    End Class

    ''' <summary>Colour of an item style, given as a colour or as a part of the colour scheme.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ColorEx
        Public Event ColorChanged As EventHandler
        Private _Color As Color = Color.Empty
        Public Property Color As Color
            Get
                Return _Color
            End Get
            Set(value As Color)
                _Color = value
                RaiseEvent ColorChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property ColorSchemePart As eColorSchemePart
        Public Property Alpha As Integer = 255
        ''' <summary>The colour to paint with: the plain colour, else the scheme part's colour.</summary>
        Public Function GetColor(Optional Predeterminado As Color = Nothing) As Color
            If Not _Color.IsEmpty Then Return If(Alpha < 255, Color.FromArgb(Math.Max(0, Alpha), _Color), _Color)
            Select Case ColorSchemePart
                Case eColorSchemePart.PanelBackground, eColorSchemePart.PanelBackground2, eColorSchemePart.BarBackground, eColorSchemePart.BarBackground2
                    Return SystemColors.Control
                Case eColorSchemePart.PanelText, eColorSchemePart.ItemText, eColorSchemePart.BarText, eColorSchemePart.BarItemText
                    Return SystemColors.ControlText
                Case eColorSchemePart.PanelBorder, eColorSchemePart.BarDockedBorder, eColorSchemePart.Border, eColorSchemePart.ItemBorder
                    Return SystemColors.ControlDark
            End Select
            Return Predeterminado
        End Function
    End Class

    ''' <summary>Style of a panel or a title: back colours, border and text alignment.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ItemStyle
        Public Event StyleChanged As EventHandler
        Public Sub New()
            AddHandler BackColor1.ColorChanged, AddressOf Cambió
            AddHandler ForeColor.ColorChanged, AddressOf Cambió
            AddHandler BorderColor.ColorChanged, AddressOf Cambió
        End Sub
        Private Sub Cambió(sender As Object, e As EventArgs)
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
        Public Property Alignment As StringAlignment
        Public Property LineAlignment As StringAlignment = StringAlignment.Center
        Public ReadOnly Property BackColor1 As New ColorEx()
        Public ReadOnly Property BackColor2 As New ColorEx()
        Public ReadOnly Property ForeColor As New ColorEx()
        Public ReadOnly Property BorderColor As New ColorEx()
        Public Property BackColor As Color
            Get
                Return BackColor1.Color
            End Get
            Set(value As Color)
                BackColor1.Color = value
            End Set
        End Property
        Public Property BackgroundImage As Image
        Public Property BackgroundImageAlpha As Byte = 255
        Public Property BackgroundImagePosition As eBackgroundImagePosition
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide = eBorderSide.All
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As DashStyle
        Public Property CornerType As eCornerType
        Public Property GradientAngle As Integer
        Public Property Font As Font
        Public Property WordWrap As Boolean
        Public Property TextLineAlignment As StringAlignment
    End Class

    ''' <summary>One stop of a background colour blend (colour at a position 0..1).</summary>
    Public Class BackgroundColorBlend
        Public Property Color As Color
        Public Property Position As Single
        Public Sub New()
        End Sub
        Public Sub New(Color As Color, Position As Single)
            Me.Color = Color
            Me.Position = Position
        End Sub
    End Class

    Public Class BackgroundColorBlendCollection
        Inherits System.Collections.ObjectModel.Collection(Of BackgroundColorBlend)
        Public Sub AddRange(items As IEnumerable(Of BackgroundColorBlend))
            For Each b In items
                Add(b)
            Next
        End Sub
    End Class

    ''' <summary>Colours of a tab strip, kept as plain values; the strip paints with the ones it knows.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class TabColorScheme
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The style argument is ignored, so every colour stays Color.Empty and every blend
        ''' collection starts empty; DotNetBar's constructor fills the scheme with the colours of
        ''' the given tab strip style.
        ''' </summary>
        Public Sub New(Style As eTabStripStyle)
        End Sub
        Public Property TabBackground As Color = Color.Empty
        Public Property TabBackground2 As Color = Color.Empty
        Public Property TabBorder As Color = Color.Empty
        Public Property TabPanelBorder As Color = Color.Empty
        Public Property TabItemText As Color = Color.Empty
        Public Property TabItemHotText As Color = Color.Empty
        Public Property TabItemSelectedText As Color = Color.Empty
        Public Property TabItemSelectedBorder As Color = Color.Empty
        Public ReadOnly Property TabItemBackgroundColorBlend As New BackgroundColorBlendCollection()
        Public ReadOnly Property TabItemHotBackgroundColorBlend As New BackgroundColorBlendCollection()
        Public ReadOnly Property TabItemSelectedBackgroundColorBlend As New BackgroundColorBlendCollection()
    End Class

    ''' <summary>The application-wide style of the suite: style, tint and Metro colours, kept as values.</summary>
    Public Class StyleManager
        Inherits Component
        Public Shared Event StyleChanged As EventHandler
        Private Shared _Style As eStyle = eStyle.Office2007Blue
        ''' <summary>
        ''' Setting the style here only stores the value and raises the shared StyleChanged event,
        ''' with Nothing as the sender; DotNetBar's StyleManager also restyles the suite's open
        ''' controls to the new look.
        ''' </summary>
        Public Shared Property Style As eStyle
            Get
                Return _Style
            End Get
            Set(value As eStyle)
                _Style = value
                RaiseEvent StyleChanged(Nothing, EventArgs.Empty)
            End Set
        End Property
        Public Shared Property ColorTint As Color = Color.Empty
        Public Shared Property MetroColorGeneratorParameters As Metro.ColorTables.MetroColorGeneratorParameters =
            New Metro.ColorTables.MetroColorGeneratorParameters(Color.White, Color.FromArgb(43, 87, 154))
    End Class

    ''' <summary>Holds the renderer that the suite paints with.</summary>
    Public NotInheritable Class GlobalManager
        Public Shared Property Renderer As Rendering.BaseRenderer = New Rendering.Office2007Renderer()
    End Class

    ''' <summary>Colour table of the Office 2007 look.</summary>
    Public Class Office2007ColorTable
        Public ReadOnly Property AdvTree As New Rendering.AdvTreeColorTable()
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
    ''' <summary>The two colours Metro colour tables are built from.</summary>
    Public Structure MetroColorGeneratorParameters
        Public Property CanvasColor As Color
        Public Property BaseColor As Color
        Public Sub New(CanvasColor As Color, BaseColor As Color)
            Me.CanvasColor = CanvasColor
            Me.BaseColor = BaseColor
        End Sub
    End Structure
End Namespace

Namespace DevComponents.DotNetBar.Rendering
    Public Class BaseRenderer
    End Class
    ''' <summary>The renderer of the Office 2007 look: its colour table.</summary>
    Public Class Office2007Renderer
        Inherits BaseRenderer
        Public Property ColorTable As New Office2007ColorTable()
    End Class
    Public Class AdvTreeColorTable
        Public ReadOnly Property Selection As New AdvTreeSelectionColorTable()
    End Class
    Public Class AdvTreeSelectionColorTable
        ''' <summary>
        ''' The selection colours are fixed system colours whatever style or tint is set; in
        ''' DotNetBar the Office 2007 colour table takes these colours from the current colour
        ''' scheme.
        ''' </summary>
        Public ReadOnly Property FullRowSelect As New SelectionColorTable With {.TextColor = SystemColors.HighlightText, .FillColor = SystemColors.Highlight}
        Public ReadOnly Property FullRowSelectInactive As New SelectionColorTable With {.TextColor = SystemColors.ControlText, .FillColor = SystemColors.ControlLight}
    End Class
    Public Class SelectionColorTable
        Public Property TextColor As Color
        Public Property FillColor As Color
    End Class
End Namespace
