' Stand-in for Stimulsoft.Report.Components (pages of a report and their watermark) and
' Stimulsoft.Dashboard.Components (a dashboard page), as ZenriTor.JALRINIX (007) uses them: the paper
' size, the demo watermark, IsDashboard and the dashboard style. They are kept in the report
' definition (see Report.vb); the viewer shows an enabled watermark's text and the PDF export prints it.
Imports System.Drawing.Printing

Namespace Stimulsoft.Report.Components

    ''' <summary>Una página del reporte.</summary>
    Public Class StiPage
        Public Property Name As String
        Public Property PaperSize As PaperKind = PaperKind.Letter
        Public ReadOnly Property Watermark As New StiWatermark
        ''' <summary>True en las páginas de tablero (StiDashboard).</summary>
        Public Overridable ReadOnly Property IsDashboard As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>Marca de agua de una página.</summary>
    Public Class StiWatermark
        Public Property Angle As Single
        Public Property Font As New Font("Arial", 100)
        Public Property Text As String = ""
        Public Property Enabled As Boolean
    End Class

End Namespace

Namespace Stimulsoft.Dashboard.Components

    ''' <summary>Una página de tablero.</summary>
    Public Class StiDashboard
        Inherits Stimulsoft.Report.Components.StiPage
        ''' <summary>Estilo de los elementos del tablero.</summary>
        Public Property Style As Integer
        Public Overrides ReadOnly Property IsDashboard As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

End Namespace
