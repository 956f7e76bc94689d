Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Namespace Office

    ''' <summary>
    ''' Exporta renglones a un libro de Excel (.xlsx) escrito con DocumentFormat.OpenXml; no se
    ''' necesita Excel instalado. Avisa el avance renglón por renglón y al terminar.
    ''' </summary>
    Public Class Excel

        Public Enum TipoExportaciónEnum
            Excel
            Datos
            PlantillaBase
            DataTable
        End Enum

        Public Event ExportaciónProgressChanged(sender As Object, Progreso As Integer, Alcance As Integer, ByRef Cancelar As Boolean)
        Public Event ExportaciónFinalizada(sender As Object)

        ''' <summary>Archivo escrito por la última exportación.</summary>
        Public Property ArchivoGenerado As String

        ''' <summary>
        ''' Escribe Datos (DataTable, DataView o DataSet) en una hoja llamada Hoja. Archivo es la ruta
        ''' del .xlsx; si no termina en .xlsx el libro va a la carpeta temporal con el nombre de la
        ''' hoja. Abrir lo abre con el programa del sistema, si hay uno. Devuelve la ruta escrita.
        ''' </summary>
        Public Function Exportar(Tipo As TipoExportaciónEnum, Datos As Object, Hoja As String, Archivo As String, Abrir As Boolean) As String
            Dim Tabla As System.Data.DataTable = Nothing
            If TypeOf Datos Is System.Data.DataTable Then
                Tabla = DirectCast(Datos, System.Data.DataTable)
            ElseIf TypeOf Datos Is System.Data.DataView Then
                Tabla = DirectCast(Datos, System.Data.DataView).ToTable()
            ElseIf TypeOf Datos Is System.Data.DataSet AndAlso DirectCast(Datos, System.Data.DataSet).Tables.Count > 0 Then
                Tabla = DirectCast(Datos, System.Data.DataSet).Tables(0)
            Else
                Throw New ArgumentException("Los datos a exportar deben ser un DataTable, DataView o DataSet.", NameOf(Datos))
            End If
            Dim NombreHoja As String = If(String.IsNullOrWhiteSpace(Hoja), "Hoja1", Hoja)
            If NombreHoja.Length > 31 Then NombreHoja = NombreHoja.Substring(0, 31)
            Dim Ruta As String = Archivo
            If String.IsNullOrWhiteSpace(Ruta) OrElse Not Ruta.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase) Then
                Ruta = IO.Path.Combine(IO.Path.GetTempPath(), String.Join("_", NombreHoja.Split(IO.Path.GetInvalidFileNameChars())) & ".xlsx")
            End If

            Using Libro As SpreadsheetDocument = SpreadsheetDocument.Create(Ruta, SpreadsheetDocumentType.Workbook)
                Dim ParteLibro As WorkbookPart = Libro.AddWorkbookPart()
                ParteLibro.Workbook = New Workbook()
                Dim ParteHoja As WorksheetPart = ParteLibro.AddNewPart(Of WorksheetPart)()
                Dim Renglones As New SheetData()
                ParteHoja.Worksheet = New Worksheet(Renglones)
                ParteLibro.Workbook.AppendChild(New Sheets()).Append(New Sheet() With {.Id = ParteLibro.GetIdOfPart(ParteHoja), .SheetId = 1UI, .Name = NombreHoja})

                Dim Encabezado As New Row()
                For Each Columna As System.Data.DataColumn In Tabla.Columns
                    Encabezado.Append(Celda(Columna.ColumnName))
                Next
                Renglones.Append(Encabezado)

                Dim Alcance As Integer = Tabla.Rows.Count
                For Índice As Integer = 0 To Alcance - 1
                    Dim Renglón As New Row()
                    For Each Valor In Tabla.Rows(Índice).ItemArray
                        Renglón.Append(Celda(Valor))
                    Next
                    Renglones.Append(Renglón)
                    Dim Cancelar As Boolean = False
                    RaiseEvent ExportaciónProgressChanged(Me, Índice + 1, Alcance, Cancelar)
                    If Cancelar Then Exit For
                Next
                ParteLibro.Workbook.Save()
            End Using

            Me.ArchivoGenerado = Ruta
            RaiseEvent ExportaciónFinalizada(Me)
            If Abrir Then
                Try
                    Process.Start(New ProcessStartInfo(Ruta) With {.UseShellExecute = True})
                Catch ex As System.ComponentModel.Win32Exception
                    ' Sin programa asociado al .xlsx no se abre, pero el libro ya está escrito: se devuelve su ruta.
                End Try
            End If
            Return Ruta
        End Function

        Private Shared Function Celda(Valor As Object) As Cell
            If Valor Is Nothing OrElse TypeOf Valor Is DBNull Then Return New Cell()
            If TypeOf Valor Is Byte OrElse TypeOf Valor Is Short OrElse TypeOf Valor Is Integer OrElse TypeOf Valor Is Long OrElse
               TypeOf Valor Is Single OrElse TypeOf Valor Is Double OrElse TypeOf Valor Is Decimal Then
                Return New Cell() With {.DataType = CellValues.Number, .CellValue = New CellValue(Convert.ToString(Valor, Globalization.CultureInfo.InvariantCulture))}
            End If
            Dim Texto As String = If(TypeOf Valor Is Date, CDate(Valor).ToString("yyyy-MM-dd HH:mm:ss"), Valor.ToString)
            Return New Cell(New InlineString(New Text(Texto))) With {.DataType = CellValues.InlineString}
        End Function

    End Class

End Namespace
