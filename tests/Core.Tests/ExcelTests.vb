Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports Xunit
Imports ZenriTor.Core.Office

Public Class ExcelTests

    <Fact>
    Public Sub Exportar_EscribeLibroConLosRenglones()
        Dim Tabla As New DataTable
        Tabla.Columns.Add("Código", GetType(String))
        Tabla.Columns.Add("Saldo", GetType(Decimal))
        Tabla.Rows.Add("A1", 10.5D)
        Tabla.Rows.Add("B2", 3D)
        ' The file has a fixed name in the temp folder, so each run overwrites the same workbook.
        Dim Ruta = IO.Path.Combine(IO.Path.GetTempPath(), "core-tests-exportar.xlsx")
        Dim Avances As New List(Of Integer)
        Dim Exportador As New Excel
        ' The handler records only the progress value of each event; the two data rows are
        ' expected to report 1 and then 2, one event per row.
        AddHandler Exportador.ExportaciónProgressChanged, Sub(s As Object, p As Integer, a As Integer, ByRef c As Boolean) Avances.Add(p)
        Exportador.Exportar(Excel.TipoExportaciónEnum.DataTable, Tabla, "Clientes", Ruta, False)

        Assert.Equal({1, 2}, Avances.ToArray)
        Using Libro = SpreadsheetDocument.Open(Ruta, False)
            Dim Hoja = Libro.WorkbookPart.Workbook.Descendants(Of Sheet).Single
            Assert.Equal("Clientes", Hoja.Name.Value)
            Dim Celdas = DirectCast(Libro.WorkbookPart.GetPartById(Hoja.Id), WorksheetPart).Worksheet.Descendants(Of Cell).Select(Function(c) c.InnerText).ToArray
            ' Cell texts come out in row order with the header first; the decimals are written as
            ' 10.5 and 3, with no trailing zeros and no culture-specific separator.
            Assert.Equal({"Código", "Saldo", "A1", "10.5", "B2", "3"}, Celdas)
        End Using
    End Sub

End Class
