' Stand-in for Stimulsoft.Report.Export (PDF export settings) and the PDF export itself, as
' ZenriTor.JALRINIX (007) asks for it (IniciaReporte with AutoGenerarPDF): the rendered tables are
' written as a text table (one line per row, columns separated by " | ") on Letter pages in Courier,
' after the first page's watermark text if it is enabled. The settings are kept; with no images in
' the output they change nothing.
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Stimulsoft.Report.Export

    Public Enum StiPdfImageCompressionMethod
        Jpeg
    End Enum

    Public Class StiPdfExportSettings
        Public Property ImageResolution As Single = 100
        Public Property ImageQuality As Single = 0.75
        Public Property ImageCompressionMethod As StiPdfImageCompressionMethod
    End Class

    ''' <summary>Escribe un PDF 1.4 de texto con las tablas generadas del reporte.</summary>
    Friend NotInheritable Class DocumentoPdf
        Private Const RenglonesPorPágina As Integer = 60
        Private Const CaracteresPorRenglón As Integer = 110

        Private Sub New()
        End Sub

        Friend Shared Sub Escribir(Reporte As StiReport, Archivo As String)
            Dim Líneas As New List(Of String)
            Dim Marca = Reporte.Pages(0).Watermark
            If Marca.Enabled AndAlso Not String.IsNullOrEmpty(Marca.Text) Then Líneas.Add("*** " & Marca.Text & " ***") : Líneas.Add("")
            For Each Tabla As DataTable In Reporte.TablasParaMostrar()
                Líneas.Add(Tabla.TableName & " (" & Tabla.Rows.Count & ")")
                Líneas.Add(String.Join(" | ", Tabla.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each Renglón As DataRow In Tabla.Rows
                    Líneas.Add(String.Join(" | ", Renglón.ItemArray.Select(Function(v) Convert.ToString(v, CultureInfo.CurrentCulture))))
                Next
                Líneas.Add("")
            Next
            ' Renglones largos siguen en la línea siguiente.
            Dim Cortadas As New List(Of String)
            For Each Línea As String In Líneas
                Do
                    Cortadas.Add(If(Línea.Length > CaracteresPorRenglón, Línea.Substring(0, CaracteresPorRenglón), Línea))
                    Línea = If(Línea.Length > CaracteresPorRenglón, "  " & Línea.Substring(CaracteresPorRenglón), "")
                Loop While Línea.Length > 0
            Next
            Dim Páginas As New List(Of List(Of String))
            For i As Integer = 0 To Math.Max(0, Cortadas.Count - 1) Step RenglonesPorPágina
                Páginas.Add(Cortadas.Skip(i).Take(RenglonesPorPágina).ToList)
            Next

            ' Objetos: 1 catálogo, 2 páginas, 3 fuente, luego página y contenido por cada página.
            Dim Objetos As New List(Of Byte())
            Dim Hijos As String = String.Join(" ", Enumerable.Range(0, Páginas.Count).Select(Function(i) (4 + i * 2) & " 0 R"))
            Objetos.Add(Latin1("<< /Type /Catalog /Pages 2 0 R >>"))
            Objetos.Add(Latin1("<< /Type /Pages /Kids [" & Hijos & "] /Count " & Páginas.Count & " >>"))
            Objetos.Add(Latin1("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>"))
            For p As Integer = 0 To Páginas.Count - 1
                Dim Contenido As New StringBuilder("BT /F1 8 Tf 10 TL 30 760 Td" & vbLf)
                For Each Línea As String In Páginas(p)
                    Contenido.Append("(" & Línea.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") Tj T*" & vbLf)
                Next
                Contenido.Append("ET")
                Dim Flujo As Byte() = Latin1(Contenido.ToString)
                Objetos.Add(Latin1("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + p * 2) & " 0 R >>"))
                Objetos.Add(Latin1("<< /Length " & Flujo.Length & " >>" & vbLf & "stream" & vbLf).Concat(Flujo).Concat(Latin1(vbLf & "endstream")).ToArray)
            Next

            Using Salida As New MemoryStream
                Dim Agregar = Sub(b As Byte()) Salida.Write(b, 0, b.Length)
                Agregar(Latin1("%PDF-1.4" & vbLf))
                Dim Posiciones As New List(Of Long)
                For i As Integer = 0 To Objetos.Count - 1
                    Posiciones.Add(Salida.Position)
                    Agregar(Latin1((i + 1) & " 0 obj" & vbLf))
                    Agregar(Objetos(i))
                    Agregar(Latin1(vbLf & "endobj" & vbLf))
                Next
                Dim Inicio As Long = Salida.Position
                Dim Tabla As New StringBuilder("xref" & vbLf & "0 " & (Objetos.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each Posición As Long In Posiciones
                    Tabla.Append(Posición.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                Tabla.Append("trailer" & vbLf & "<< /Size " & (Objetos.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & Inicio & vbLf & "%%EOF" & vbLf)
                Agregar(Latin1(Tabla.ToString))
                File.WriteAllBytes(Archivo, Salida.ToArray)
            End Using
        End Sub

        ' WinAnsi coincide con Latin-1 en los acentos del español; lo demás se vuelve "?".
        Private Shared Function Latin1(Texto As String) As Byte()
            Return Texto.Select(Function(c) If(AscW(c) < 256, CByte(AscW(c)), CByte(63))).ToArray
        End Function
    End Class

End Namespace
