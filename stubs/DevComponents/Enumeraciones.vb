' Stand-in for the enumerations of DevComponents DotNetBar, AdvTree and Editors (commercial suite, not served).
' Only the members the parts name; styling values are kept as plain values by the controls.
Namespace DevComponents.DotNetBar
    ''' <summary>
    ''' DotNetBar's eDotNetBarStyle also has an Office2000 member, which this stub leaves out, so
    ''' converting these members to or from integers need not give the library's numbers.
    ''' </summary>
    Public Enum eDotNetBarStyle
        OfficeXP
        Office2003
        VS2005
        Office2007
        Vista
        Windows7
        Office2010
        VS2010
        Metro
        Office2013
        VisualStudio2012Light
        StyleManagerControlled
    End Enum
    Public Enum eStyle
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2007VistaGlass
        Office2010Silver
        Office2010Blue
        Office2010Black
        Windows7Blue
        VisualStudio2010Blue
        Metro
        Office2013
        VisualStudio2012Light
        VisualStudio2012Dark
        OfficeMobile2014
        Office2016
    End Enum
    Public Enum eBackgroundImagePosition
        Stretch
        Center
        Tile
        TopLeft
        TopRight
        BottomLeft
        BottomRight
    End Enum
    Public Enum eBallonStyle
        Balloon
        Alert
        Office2007Alert
    End Enum
    Public Enum eBarType
        Toolbar
        MenuBar
        StatusBar
        DockWindow
    End Enum
    <Flags()> Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
        All = 15
    End Enum
    Public Enum eBorderType
        None
        SingleLine
        DoubleLine
        Etched
        Bump
        Raised
        Sunken
        RaisedInner
        RaisedOuter
        ColorSchemePart
    End Enum
    Public Enum eButtonColor
        None
        Flat
        BlueOrb
        BlueWithBackground
        Green
        Magenta
        MagentaWithBackground
        Office2007WithBackground
        Office2010
        Office2010BlueWithBackground
        Orange
        OrangeWithBackground
        Red
    End Enum
    Public Enum eButtonStyle
        [Default]
        TextOnlyAlways
        ImageAndText
    End Enum
    Public Enum eButtonTextAlignment
        Center
        Left
        Right
    End Enum
    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum
    Public Enum eCircularProgressType
        Line
        Dot
        Donut
        Spoke
        Pie
    End Enum
    Public Enum eCollapseDirection
        LeftToRight
        RightToLeft
        TopToBottom
        BottomToTop
    End Enum
    Public Enum eColorSchemePart
        None
        BarBackground
        BarBackground2
        BarDockedBorder
        BarDockedText
        BarItemBorder
        BarItemText
        BarText
        Border
        DockSitePanelText
        ItemBorder
        ItemPressedBackground
        ItemPressedBackground2
        ItemPressedBorder
        ItemPressedText
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
        ProgressBarText
        TabBackground
        TabBackground2
    End Enum
    Public Enum eCornerType
        Inherit
        Square
        Rounded
        Diagonal
    End Enum
    Public Enum eDockSide
        None
        Left
        Right
        Top
        Bottom
        Document
    End Enum
    Public Enum eGrabHandleStyle
        None
        [Single]
        [Double]
        Caption
        ResizeHandle
    End Enum
    Public Enum eHotTrackingStyle
        [Default]
        None
        Color
        Image
    End Enum
    Public Enum eImagePosition
        Left
        Right
        Top
        Bottom
    End Enum
    Public Enum eItemAlignment
        Near
        Center
        Far
    End Enum
    Public Enum eLayoutType
        Toolbar
        TaskList
        DockContainer
    End Enum
    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum
    Public Enum ePopupSide
        [Default]
        Left
        Right
        Top
        Bottom
    End Enum
    Public Enum eProgressItemType
        Standard
        Marquee
    End Enum
    Public Enum ePropertyGridHelpType
        None
        Panel
        SuperTooltip
    End Enum
    Public Enum ePropertySort
        NoSort
        Alphabetical
        Categorized
        CategorizedAlphabetical
    End Enum
    Public Enum eScrollBarAppearance
        [Default]
        ApplicationScroll
    End Enum
    Public Enum eStyleBackgroundImage
        Stretch
        Center
        Tile
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum
    Public Enum eStyleBorderType
        None
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
        [Double]
        Etched
    End Enum
    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum
    Public Enum eSymbolSet
        Awesome
        Material
    End Enum
    Public Enum eTabLayoutType
        FitContainer
        MultilineNoNavigationBox
        MultilineWithNavigationBox
        FixedWithNavigationBox
    End Enum
    Public Enum eTabStripAlignment
        Top
        Bottom
        Left
        Right
    End Enum
    Public Enum eTabStripStyle
        Flat
        Office2003
        OneNote
        VS2005
        VS2005Document
        VS2005Dock
        Office2007Document
        Office2007Dock
        SimulatedTheme
        Metro
        Office2010Mail
        Office2010Backstage
        Office2010BackstageNavigationPane
        VS2010
        Classic
        FlatAction
    End Enum
    Public Enum eTooltipColor
        [Default]
        Blue
        Yellow
        Green
        Red
        Gray
        System
    End Enum
    ''' <summary>Keyboard shortcuts: each value is the System.Windows.Forms.Keys combination it stands for.</summary>
    Public Enum eShortcut
        None = 0
        F1 = Keys.F1
        F2 = Keys.F2
        F3 = Keys.F3
        F4 = Keys.F4
        F5 = Keys.F5
        F6 = Keys.F6
        F7 = Keys.F7
        F8 = Keys.F8
        F9 = Keys.F9
        F10 = Keys.F10
        F11 = Keys.F11
        F12 = Keys.F12
        Del = Keys.Delete
        Ins = Keys.Insert
        AltDown = Keys.Alt Or Keys.Down
        AltDownArrow = Keys.Alt Or Keys.Down Or &H10000000
        CtrlA = Keys.Control Or Keys.A
        CtrlB = Keys.Control Or Keys.B
        CtrlC = Keys.Control Or Keys.C
        CtrlD = Keys.Control Or Keys.D
        CtrlE = Keys.Control Or Keys.E
        CtrlF = Keys.Control Or Keys.F
        CtrlH = Keys.Control Or Keys.H
        CtrlM = Keys.Control Or Keys.M
        CtrlP = Keys.Control Or Keys.P
        CtrlQ = Keys.Control Or Keys.Q
        CtrlR = Keys.Control Or Keys.R
        CtrlS = Keys.Control Or Keys.S
        CtrlV = Keys.Control Or Keys.V
        CtrlX = Keys.Control Or Keys.X
        CtrlY = Keys.Control Or Keys.Y
        CtrlZ = Keys.Control Or Keys.Z
        CtrlF4 = Keys.Control Or Keys.F4
    End Enum
End Namespace

Namespace DevComponents.AdvTree
    Public Enum eSelectionStyle
        HighlightCells
        FullRowSelect
        NodeMarker
        None
    End Enum
    Public Enum eExpandButtonType
        Ellipse
        Rectangle
        Image
        Triangle
        TriangleFilled
        PlusMinus
        Glyph
    End Enum
    Public Enum eSortDirection
        None
        Ascending
        Descending
    End Enum
    Public Enum eCellEditorType
        [Default]
        Custom
        CheckBox
        ComboBox
        ComboBoxList
        DoubleInput
        MaskedDoubleInput
        NumericDouble
        NumericEditor
        NumericInteger
    End Enum
    Public Enum eTreeAction
        Code
        Mouse
        Keyboard
        Expand
        Collapse
    End Enum
End Namespace

Namespace DevComponents.Editors
    Public Enum eHorizontalAlignment
        Left
        Center
        Right
        Near = Left
    End Enum
    Public Enum eDateTimePickerFormat
        [Long]
        [Short]
        Time
        Custom
    End Enum
End Namespace
