' Draws a control clipped to an ellipse filling its display rectangle, with an optional border
' ring over the base painting; each paint rebuilds the clipping region from the current size.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Controles
Public Class CircularPictureBox

    Private _BorderColor As Color = Color.FromArgb(224, 224, 224)
    Private _BorderWidth As Integer = 5

#Region "  P r o p i e d a d e s    &    E v e n t o s  "
    <Category("ZenriTor"), Description("Devuelve o establece el color del borde.")>
    Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            ' Refresh repaints immediately so the new color takes effect.
            Refresh()
        End Set
    End Property

    <Category("ZenriTor"), Description("Devuelve o establece el ancho del borde.")>
    Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal value As Integer)
            _BorderWidth = value
            Refresh()
        End Set
    End Property
#End Region

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        Dim DisplayArea As Rectangle = Me.DisplayRectangle

        'Draw outer circle border

        If BorderWidth > 0 Then
            ' The stroke straddles the ellipse outline, and the region below clips to that
            ' ellipse, so only its inner half stays visible.
            Using BorderPen As New Pen(BorderColor, BorderWidth)
                e.Graphics.DrawEllipse(BorderPen, DisplayArea)
            End Using
        End If

        'Determine circular area

        Using GraPat As GraphicsPath = New GraphicsPath()
        GraPat.AddEllipse(DisplayArea)

        Dim OldRegion As Region = Me.Region
        Me.Region = New Region(GraPat)
        ' The replaced region is disposed only after the new one is assigned, so the control never
        ' holds a disposed region.
        If OldRegion IsNot Nothing Then OldRegion.Dispose()
        End Using

    End Sub

End Class
End Namespace
