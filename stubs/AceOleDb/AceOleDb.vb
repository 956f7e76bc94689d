' Stand-in for the OLE DB providers of Access files (Microsoft.Jet.OLEDB.4.0, Microsoft.ACE.OLEDB.12.0) and of Excel
' workbooks (ACE with Extended Properties 'Excel 12.0...'), reached through System.Data.OleDb on Windows. Mono has no OLE DB:
' its OleDbConnection throws "OleDb is not implemented", even from the finalizer of a connection never opened, which ends the
' process. The types carry the names the calls write: module ZenriTor.OleDb, so OleDb.OleDbConnection and the bare
' OleDbConnection/OleDbCommand inside namespaces under ZenriTor bind here before System.Data.OleDb; with the members the
' calls use. An Access file (the company list of 008 and 007) is an SQLite database handed on to the engine Mono ships
' (Mono.Data.Sqlite over the system's libsqlite3); of Jet's dialect only SELECT @@IDENTITY needs mapping, to
' last_insert_rowid(). A workbook is read from the .xlsx itself by the query "SELECT * FROM [Hoja$]" and Fill(DataSet, tabla),
' as the provider reads with HDR=YES;IMEX=1: the sheet's first row gives the column names and every other row a row of
' texts (a blank cell is DBNull).
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports Mono.Data.Sqlite

Namespace ZenriTor

Public Module OleDb

    Public Class OleDbConnection
        Implements IDisposable

        ''' <summary>The file's path (the connection string's Data Source).</summary>
        Public ReadOnly Property DataSource As String = ""

        ''' <summary>The engine's connection to an Access file; Nothing for a workbook, which Fill reads itself.</summary>
        Friend ReadOnly Motor As SqliteConnection

        Public Sub New(connectionString As String)
            Dim Contraseña As String = ""
            Dim Libro As Boolean = False
            For Each Parte As String In connectionString.Split(";"c)
                Dim Igual As Integer = Parte.IndexOf("="c)
                If Igual > 0 Then
                    Dim Valor As String = Parte.Substring(Igual + 1).Trim()
                    Select Case Parte.Substring(0, Igual).Trim().ToLowerInvariant()
                        Case "data source" : DataSource = Valor
                        Case "jet oledb:database password" : Contraseña = Valor
                        Case "extended properties" : Libro = Valor.TrimStart("'"c, """"c).StartsWith("Excel", StringComparison.OrdinalIgnoreCase)
                    End Select
                End If
            Next
            ' The engine opens the path itself, so the Windows separators the callers write become this system's.
            If Not Libro Then Motor = New SqliteConnection("Data Source=" & DataSource.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True" & If(Contraseña = "", "", ";Password=" & Contraseña))
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Motor Is Nothing, ConnectionState.Closed, Motor.State)
            End Get
        End Property

        Public Sub Open()
            If Motor IsNot Nothing Then Motor.Open()
        End Sub

        Public Sub Close()
            If Motor IsNot Nothing Then Motor.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

    ''' <summary>A statement on an Access file, run by the engine on the connection's file.</summary>
    Public Class OleDbCommand

        Private ReadOnly Comando As SqliteCommand

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Sub New(cmdText As String, connection As OleDbConnection)
            Comando = New SqliteCommand(connection.Motor)
            Parameters = New OleDbParameterCollection(Comando.Parameters)
            CommandText = cmdText
        End Sub

        Public Property CommandText As String
            Get
                Return Comando.CommandText
            End Get
            Set(value As String)
                Comando.CommandText = Regex.Replace(value, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
            End Set
        End Property

        Public Function ExecuteReader(behavior As CommandBehavior) As DbDataReader
            Return Comando.ExecuteReader(behavior)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Comando.ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Comando.ExecuteScalar()
        End Function

    End Class

    Public Class OleDbParameterCollection

        Private ReadOnly Lista As SqliteParameterCollection

        Friend Sub New(lista As SqliteParameterCollection)
            Me.Lista = lista
        End Sub

        Public Function AddWithValue(parameterName As String, value As Object) As DbParameter
            Return Lista.AddWithValue(parameterName, value)
        End Function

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

End Module

End Namespace
