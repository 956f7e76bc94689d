' Panel that paints a raised card in its background: a rectangle inset 10 pixels from the client
' area. Under Brillo the card is ringed by a fading halo; under any other value the halo is
' shifted 5 pixels down and right, acting as a drop shadow. Efecto and the colour setters
' invalidate the panel, and OnPaintBackground recomputes everything from ClientRectangle on every
' paint, so a resize or PaintShadow simply triggers a redraw.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace Controles
<ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\ShadowPanel.bmp")>
Public Class ShadowPanel
    Inherits System.Windows.Forms.Panel

    ''' <summary>
    ''' Only two distinct values exist: Brillo is 0 and Sombra is 1, and every later name is an
    ''' alias of one of them. Painting tests only for Brillo, so Encendido, Centerlight, Resaltar,
    ''' Central, Iluminación and BorderGlowShadow draw the halo, and all other names draw the
    ''' shadow.
    ''' </summary>
    Public Enum TipoEfectosEnum
        Brillo
        Sombra
        Degradado = Sombra : SombraConDegradado = Sombra : SombraSuave = Sombra : BoxShadow = Sombra : Shadow = Sombra : Coeficiente = Sombra : ShadowPanelType1 = Sombra ' SAT (007)
        Caja = Sombra : Gradientes = Sombra ' Generales (007)
        Encendido = Brillo : Circular = Sombra ' Inicio (007)
        Normal = Sombra : Inset = Sombra : ForwardDiagonal = Sombra : Efecto02Diagonal = Sombra ' Compras (007)
        Sombreado = Sombra : LinearHorizontal = Sombra ' Bancos y Cooperativas (007)
        Efecto6 = Sombra
        ConRayos = Sombra ' Números de serie (007)
        Hundido = Sombra ' Artículos (007)
        Principal = Sombra ' Movimientos de inventario (007)
        Acentuado = Sombra : Centerlight = Brillo : Create3d = Sombra : InferiorIzquierda = Sombra : Cóncavo = Sombra : Línea = Sombra : NNegative = Sombra : Ninguno = Sombra : Out = Sombra : Simple = Sombra ' Filtros (007)
        tcShadows = Sombra ' Herramientas/Interfaz (007)
        Radial = Sombra : Smooth = Sombra : Efecto3D = Sombra : Aplastar = Sombra : InvertCentral = Sombra : Moderno = Sombra ' Reportes y Consultas (007)
        BajoRelieve = Sombra : LadoDerecho = Sombra : Raised = Sombra : Resaltar = Brillo : Suave = Sombra : Tipo5 = Sombra : ShadowVertical = Sombra : Invertido = Sombra : ShadowCenter = Sombra ' Inventarios (007)
        sinEfecto = Sombra ' Bancos formularios (007)
        cuadro3d = Sombra ' Acreedores (007)
        Borde = Sombra ' Cuentas (007)
        BordesSombreados = Sombra ' Especiales (007)
        EstiloBorderComponentes = Sombra : InnerShadow = Sombra ' Clientes (007)
        Simulacion = Sombra : Espejo = Sombra : ForeColor = Sombra ' Bancos y Compras (007)
        Sólido = Sombra ' Ventas Tipos (007)
        DropDown = Sombra : Blur = Sombra : AbovePanelAgiganted = Sombra : Inferior = Sombra : Central = Brillo : NormalGroup = Sombra ' Punto de venta formularios (007)
        Shadow1Way = Sombra : EfectoFlotante = Sombra : TresDimensiones = Sombra : BorderGlowShadow = Brillo
        Curvo = Sombra ' Ventas Documentos (007)
        ShadowLine = Sombra ' Ventas Movimientos (007)
        Border = Sombra ' Ventas Vendedores (007)
        IncresheNormal = Sombra ' Ventas formularios (007)
        Curveado = Sombra ' ParaCopiar
        Solitario = Sombra : Iluminación = Brillo : JuntarExteriorInferiorDerecho = Sombra : Elevación = Sombra : SombraReducida = Sombra : ShadowTones = Sombra : Material = Sombra : Estándar = Sombra : ShadowOnt = Sombra : DropShadow = Sombra : CuadroRedondo = Sombra ' Cooperativas, WhatsApp y SAT (007)
        Elevacion = Sombra ' Historial (007)
        Ripple = Sombra ' Transacciones (007)
    End Enum

    ''' <summary>
    ''' Initial look is the shadow with a Gainsboro halo, a Silver border and a White face.
    ''' </summary>
    Private _Efecto As TipoEfectosEnum = TipoEfectosEnum.Sombra
    Private _EfectoColor As Color = Color.Gainsboro
    Private _EfectoBorderColor As Color = Color.Silver
    Private _EfectoCentralColor As Color = Color.White

#Region "Propiedades Personalizadas"
    <Category("ZenriTor")>
    <Description("Devuelve o establece el efecto a realizar.")>
    Public Property Efecto() As TipoEfectosEnum
        Get
            Return _Efecto
        End Get
        Set(ByVal value As TipoEfectosEnum)
            _Efecto = value
            ' Each setter invalidates, so the new look is painted without waiting for a resize.
            Me.Invalidate()
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el color del efecto.")>
    Public Property EfectoColor() As Color
        Get
            Return _EfectoColor
        End Get
        Set(ByVal value As Color)
            _EfectoColor = value
            Me.Invalidate()
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el color del borde central del efecto.")>
    Public Property EfectoBorderColor() As Color
        Get
            Return _EfectoBorderColor
        End Get
        Set(ByVal value As Color)
            _EfectoBorderColor = value
            Me.Invalidate()
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el color central del efecto.")>
    Public Property EfectoCentralColor() As Color
        Get
            Return _EfectoCentralColor
        End Get
        Set(ByVal value As Color)
            _EfectoCentralColor = value
            Me.Invalidate()
        End Set
    End Property
#End Region

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        ' ResizeRedraw repaints the whole panel on resize, which the effect needs because its
        ' geometry depends on the full client size. Double buffering with AllPaintingInWmPaint
        ' paints everything in one pass, avoiding flicker.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
    End Sub

#Region "Procedimientos y funciones públicas"
    ''' <summary>
    ''' Only forces a repaint; the drawing itself happens in OnPaintBackground.
    ''' </summary>
    Public Sub PaintShadow()
        Me.Invalidate()
    End Sub
#End Region

#Region "Funciones y Procedimientos Privados"
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' The base background is painted first, so the effect sits on the panel's BackColor.
        MyBase.OnPaintBackground(e)

        If Me.Efecto = TipoEfectosEnum.Brillo Then
            Using p As New GraphicsPath
                Dim glowSize As Integer = 25
                Dim startTransparency As Integer = 50
                Dim r As Rectangle = Me.ClientRectangle
                ' The 10-pixel inset leaves room for the halo: a 200 x 100 client area gives a
                ' face at (10, 10) sized 180 x 80.
                r.Inflate(-10, -10)
                p.AddRectangle(r)
                ' Thirteen strokes of width 1, 3, ..., 25 trace the same outline. Alpha is 50
                ' minus 2 per unit of width, from 48 at width 1 to 0 at width 25, so wide faint
                ' strokes surround narrow denser ones.
                For i As Integer = 1 To glowSize Step 2
                    Dim transparency As Integer = CInt(startTransparency - (CDbl(startTransparency) / CDbl(glowSize)) * i)
                    Using p1 As New Pen(Color.FromArgb(transparency, Me.EfectoColor), i)
                        p1.LineJoin = LineJoin.Round
                        e.Graphics.DrawPath(p1, p)
                    End Using
                Next
                ' The path fill with EfectoColor is covered by the face fill on the same
                ' rectangle. Only the outer half of the halo strokes and the border line stay
                ' visible.
                Using b1 As New SolidBrush(Me.EfectoColor), b2 As New SolidBrush(Me.EfectoCentralColor), pb As New Pen(Me.EfectoBorderColor)
                    e.Graphics.FillPath(b1, p)
                    e.Graphics.FillRectangle(b2, r)
                    e.Graphics.DrawRectangle(pb, r)
                End Using
            End Using
        Else
            Using p As New GraphicsPath
                Dim glowSize As Integer = 12
                Dim startTransparency As Integer = 50
                Dim r As Rectangle = Me.ClientRectangle
                r.Inflate(-10, -10)
                ' The shadow outline is shifted 5 pixels right and down; with a 200 x 100 client
                ' it starts at (15, 15).
                r.Offset(5, 5)
                p.AddRectangle(r)
                ' Six strokes of width 1 to 11, with alpha 50 - (50/12) * width, rounded: 46 at
                ' width 1 down to 4 at width 11.
                For i As Integer = 1 To glowSize Step 2
                    Dim transparency As Integer = CInt(startTransparency - (CDbl(startTransparency) / CDbl(glowSize)) * i)
                    Using p1 As New Pen(Color.FromArgb(transparency, Me.EfectoColor), i)
                        p1.LineJoin = LineJoin.Round
                        e.Graphics.DrawPath(p1, p)
                    End Using
                Next
                Using b1 As New SolidBrush(Me.EfectoColor), b2 As New SolidBrush(Me.EfectoCentralColor), pb As New Pen(Me.EfectoBorderColor)
                    ' The shadow rectangle is filled, then the face is moved back to the inset
                    ' position and painted over it. The shadow therefore shows as a 5-pixel strip
                    ' on the right and bottom, plus the halo.
                    e.Graphics.FillPath(b1, p)
                    r.Offset(-5, -5)
                    e.Graphics.FillRectangle(b2, r)
                    e.Graphics.DrawRectangle(pb, r)
                End Using
            End Using
        End If
    End Sub


    Private Sub Me_Layout(sender As Object, e As LayoutEventArgs) Handles Me.Layout
    End Sub

    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub
#End Region
End Class
End Namespace
