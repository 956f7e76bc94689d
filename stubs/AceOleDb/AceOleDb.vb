' Stand-in for the OLE DB provider of Excel workbooks (Microsoft.ACE.OLEDB.12.0) that 007's Herramientas/Interfaz reads its
' edited workbooks with through System.Data.OleDb on Windows. Mono has no OLE DB: its OleDbConnection throws "OleDb is not
' implemented", even from the finalizer of a connection never opened, which ends the process. The types carry the names the
' calls write (OleDb.OleDbConnection, OleDb.OleDbDataAdapter inside namespace ZenriTor.JALRINIX.Formularios.Herramientas bind
' here before System.Data.OleDb), with the members the calls use: the connection string's Data Source, the query
' "SELECT * FROM [Hoja$]" and Fill(DataSet, tabla), read as the provider reads with HDR=YES;IMEX=1: the sheet's first row gives
' the column names and every other row a row of texts (a blank cell is DBNull).
Imports System.Data
Imports System.Text.RegularExpressions
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Namespace ZenriTor.JALRINIX.Formularios.Herramientas.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        ''' <summary>The workbook's path (the connection string's Data Source).</summary>
        Public ReadOnly Property DataSource As String = ""

        Public Sub New(connectionString As String)
            For Each Parte As String In connectionString.Split(";"c)
                Dim Igual As Integer = Parte.IndexOf("="c)
                If Igual > 0 AndAlso Parte.Substring(0, Igual).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    DataSource = Parte.Substring(Igual + 1).Trim()
                End If
            Next
        End Sub

        ''' <summary>The workbook is opened only while a Fill reads it: nothing stays open.</summary>
        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

    Public Class OleDbDataAdapter

        Private ReadOnly Consulta As String
        Private ReadOnly Conexión As OleDbConnection

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Consulta = selectCommandText
            Conexión = selectConnection
        End Sub

        ''' <summary>Adds the sheet's rows to the table srcTable of dataSet (made with text columns if missing); returns how many.</summary>
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Dim Forma As Match = Regex.Match(Consulta, "^\s*SELECT\s+\*\s+FROM\s+\[([^\]]+)\$\]\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not Forma.Success Then Throw New NotSupportedException("Consulta no admitida sobre el libro: " & Consulta)
            Dim NombreHoja As String = Forma.Groups(1).Value
            If Not IO.File.Exists(Conexión.DataSource) Then Throw New IO.FileNotFoundException("No se encontró el libro.", Conexión.DataSource)
            Dim Tabla As DataTable = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
            Dim Agregados As Integer = 0
            Using Libro As SpreadsheetDocument = SpreadsheetDocument.Open(Conexión.DataSource, False)
                Dim Parte As WorkbookPart = Libro.WorkbookPart
                Dim Hoja As Sheet = Parte.Workbook.Descendants(Of Sheet)().FirstOrDefault(Function(S) String.Equals(S.Name?.Value, NombreHoja, StringComparison.OrdinalIgnoreCase))
                If Hoja Is Nothing Then Throw New InvalidOperationException("'" & NombreHoja & "$' no es un nombre válido de hoja en el libro.")
                Dim Compartidos As SharedStringTable = Parte.SharedStringTablePart?.SharedStringTable
                Dim Renglones = CType(Parte.GetPartById(Hoja.Id.Value), WorksheetPart).Worksheet.Descendants(Of Row)().ToList()
                If Renglones.Count = 0 Then Return 0
                Dim Encabezados As List(Of String) = Textos(Renglones(0), Compartidos)
                For i As Integer = 0 To Encabezados.Count - 1
                    Dim Nombre As String = If(String.IsNullOrWhiteSpace(Encabezados(i)), "F" & (i + 1), Encabezados(i).Trim())
                    If Not Tabla.Columns.Contains(Nombre) Then Tabla.Columns.Add(Nombre, GetType(String))
                    Encabezados(i) = Nombre
                Next
                For Each Renglón As Row In Renglones.Skip(1)
                    Dim Valores As List(Of String) = Textos(Renglón, Compartidos)
                    Dim Fila As DataRow = Tabla.NewRow()
                    For i As Integer = 0 To Math.Min(Valores.Count, Encabezados.Count) - 1
                        If Valores(i) <> "" Then Fila(Encabezados(i)) = Valores(i)
                    Next
                    Tabla.Rows.Add(Fila)
                    Agregados += 1
                Next
            End Using
            Return Agregados
        End Function

        ''' <summary>The row's cells as texts, each in its column (by its reference, or by place when it has none).</summary>
        Private Shared Function Textos(Renglón As Row, Compartidos As SharedStringTable) As List(Of String)
            Dim Lista As New List(Of String)
            For Each Celda As Cell In Renglón.Elements(Of Cell)()
                Dim Columna As Integer = Lista.Count
                If Celda.CellReference IsNot Nothing AndAlso Celda.CellReference.HasValue Then
                    Columna = 0
                    For Each Letra As Char In Celda.CellReference.Value.TakeWhile(Function(C) Char.IsLetter(C))
                        Columna = Columna * 26 + (AscW(Char.ToUpperInvariant(Letra)) - AscW("A"c) + 1)
                    Next
                    Columna -= 1
                End If
                While Lista.Count < Columna
                    Lista.Add("")
                End While
                Lista.Add(Texto(Celda, Compartidos))
            Next
            Return Lista
        End Function

        Private Shared Function Texto(Celda As Cell, Compartidos As SharedStringTable) As String
            Dim Tipo As CellValues = If(Celda.DataType IsNot Nothing AndAlso Celda.DataType.HasValue, Celda.DataType.Value, CellValues.Number)
            Dim Valor As String = If(Celda.CellValue IsNot Nothing, Celda.CellValue.Text, "")
            Select Case Tipo
                Case CellValues.SharedString
                    Return If(Compartidos IsNot Nothing AndAlso Valor <> "", Compartidos.ElementAt(CInt(Valor)).InnerText, "")
                Case CellValues.InlineString
                    Return If(Celda.InlineString IsNot Nothing, Celda.InlineString.InnerText, Valor)
                Case CellValues.Boolean
                    Return If(Valor = "1", "True", "False")
                Case Else
                    Return Valor
            End Select
        End Function

    End Class

End Namespace
