' Stand-in for the Stimulsoft report viewer (Stimulsoft.Report.Viewer.StiViewerControl) and the
' dashboard viewer (Stimulsoft.Dashboard.Viewer.StiDashboardViewerControl), as ZenriTor.JALRINIX (007)
' uses them: a control holding "panelPages", which holds the list of the report's tables
' "panelForScrollButtons" (StiThumbsControl) and a grid that shows the selected table. It shows the
' rendered tables, or the registered data while the report is not rendered yet, and refreshes itself
' when Render ends (even from another thread). An enabled watermark of the first page shows above.

Namespace Stimulsoft.Report.Viewer

    Public Enum StiPageViewMode
        Continuous
    End Enum

    ''' <summary>Lista de las tablas (páginas) del reporte.</summary>
    Public Class StiThumbsControl
        Inherits ListBox
    End Class

    Public Class StiViewerControl
        Inherits UserControl

        Private ReadOnly Páginas As New Panel With {.Name = "panelPages", .Dock = DockStyle.Fill}
        Private ReadOnly Miniaturas As New StiThumbsControl With {.Name = "panelForScrollButtons", .Dock = DockStyle.Left, .Width = 160, .IntegralHeight = False}
        Private ReadOnly Rejilla As New DataGridView With {.Name = "panelView", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                            .AllowUserToDeleteRows = False, .RowHeadersVisible = False}
        Private ReadOnly MarcaDeAgua As New Label With {.Name = "panelWatermark", .Dock = DockStyle.Top, .Height = 24, .Visible = False,
                                                        .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = Color.Gray}
        Private _Report As StiReport
        Private Tablas As New List(Of DataTable)

        Public Sub New()
            Páginas.Controls.Add(Miniaturas)
            Páginas.Controls.Add(Rejilla)
            Rejilla.BringToFront()
            Controls.Add(Páginas)
            Controls.Add(MarcaDeAgua)
            Páginas.BringToFront()
            AddHandler Miniaturas.SelectedIndexChanged, Sub() MostrarSeleccionada()
        End Sub

        ''' <summary>El reporte que se muestra.</summary>
        Public Property Report As StiReport
            Get
                Return _Report
            End Get
            Set(value As StiReport)
                If _Report IsNot Nothing Then RemoveHandler _Report.Renderizado, AddressOf Reporte_Renderizado
                _Report = value
                If _Report IsNot Nothing Then AddHandler _Report.Renderizado, AddressOf Reporte_Renderizado
                Actualizar()
            End Set
        End Property

        Public Property PageViewMode As StiPageViewMode
        Public Property ShowBookmarksPanel As Boolean
        Public Property ShowDotMatrixModeButton As Boolean
        Public Property ShowFullScreen As Boolean
        Public Property ShowOpen As Boolean
        Public Property ShowPageDelete As Boolean
        Public Property ShowPageDesign As Boolean
        Public Property ShowPageNew As Boolean
        Public Property ShowParametersButton As Boolean
        Public Property ShowResourcesButton As Boolean
        Public Property ShowSendEMail As Boolean
        Public Property ShowSendEMailDocumentFile As Boolean
        Public Property ShowZoom As Boolean = True

        ''' <summary>Ajusta las columnas al ancho de la vista.</summary>
        Public Sub SetZoomPageWidth()
            If InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf SetZoomPageWidth)) : Return
            Rejilla.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End Sub

        Private Sub Reporte_Renderizado(sender As Object, e As EventArgs)
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf Actualizar))
            Else
                Actualizar()
            End If
        End Sub

        Private Sub Actualizar()
            Dim Parámetros = Stimulsoft.Controls.Win.DotNetBar.StyleManager.MetroColorGeneratorParameters
            If Parámetros IsNot Nothing AndAlso Not Parámetros.CanvasColor.IsEmpty Then Rejilla.BackgroundColor = Parámetros.CanvasColor
            Tablas = If(_Report Is Nothing, New List(Of DataTable), _Report.TablasParaMostrar())
            Miniaturas.Items.Clear()
            For Each Tabla As DataTable In Tablas
                Miniaturas.Items.Add(Tabla.TableName & " (" & Tabla.Rows.Count & ")")
            Next
            Dim Marca = If(_Report Is Nothing, Nothing, _Report.Pages(0).Watermark)
            MarcaDeAgua.Visible = Marca IsNot Nothing AndAlso Marca.Enabled AndAlso Not String.IsNullOrEmpty(Marca.Text)
            If MarcaDeAgua.Visible Then MarcaDeAgua.Text = Marca.Text
            If Miniaturas.Items.Count > 0 Then Miniaturas.SelectedIndex = 0 Else MostrarSeleccionada()
        End Sub

        Private Sub MostrarSeleccionada()
            Rejilla.DataSource = If(Miniaturas.SelectedIndex >= 0 AndAlso Miniaturas.SelectedIndex < Tablas.Count, Tablas(Miniaturas.SelectedIndex), Nothing)
        End Sub
    End Class

End Namespace

Namespace Stimulsoft.Dashboard.Viewer

    ''' <summary>Visor de tableros: muestra los datos del reporte como el visor de reportes.</summary>
    Public Class StiDashboardViewerControl
        Inherits Stimulsoft.Report.Viewer.StiViewerControl
    End Class

End Namespace
