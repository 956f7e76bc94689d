Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Enumeraciones

Namespace Database

    ''' <summary>Armado y ejecución de consultas de las clases de datos.</summary>
    Public NotInheritable Class Funciones

        ''' <summary>
        ''' Completa la sentencia "SELECT ... FROM ..." con las opciones de Parámetros: DISTINCT del
        ''' Modificador, WHERE, GROUP BY, HAVING, ORDER BY y el límite de renglones (LIMIT, o TOP en
        ''' SQL Server). RangoRegistros, si viene ("desplazamiento,renglones" del control de paginación), es el LIMIT.
        ''' PuntoYComa termina la sentencia con ";".
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Sentencia As String, Optional Parámetros As Parámetros = Nothing,
                                                  Optional Servidor As ServidoresEnum = ServidoresEnum.MySql,
                                                  Optional PuntoYComa As Boolean = False) As String
            ' A null statement is treated as empty, so the result is never null, and surrounding
            ' spaces are dropped before any clause is appended.
            Dim Resultado As String = If(Sentencia, "").Trim
            ' The trailing semicolon is removed so the added clauses land inside the statement,
            ' and PuntoYComa puts it back at the end. For example, "SELECT * FROM t;" with Where
            ' "a=1" gives "SELECT * FROM t WHERE a=1".
            If Resultado.EndsWith(";") Then Resultado = Resultado.Substring(0, Resultado.Length - 1).TrimEnd
            If Parámetros IsNot Nothing Then
                With Parámetros
                    ' Both distinct modifiers produce DISTINCT. InsertarTrasSelect leaves the
                    ' statement unchanged if it already starts with that word after SELECT.
                    If .Modificador = ModificadoresSqlEnum.Distinct OrElse .Modificador = ModificadoresSqlEnum.DistinctTodosMenosActivos Then
                        Resultado = InsertarTrasSelect(Resultado, "DISTINCT ")
                    End If
                    ' TOP is used only on SQL Server and only without an offset. For example,
                    ' NúmeroRegistros 10 and Desplazamiento 0 give "SELECT TOP 10 ...". With an
                    ' offset, the OFFSET/FETCH branch below limits the rows instead.
                    If Servidor = ServidoresEnum.SqlServer AndAlso .NúmeroRegistros > 0 AndAlso .Desplazamiento = 0 Then
                        Resultado = InsertarTrasSelect(Resultado, "TOP " & .NúmeroRegistros & " ")
                    End If
                    ' If the statement already has a WHERE outside parentheses, the new condition
                    ' is joined with AND. For example, "SELECT * FROM t WHERE a=1" with Where
                    ' "b=2" gives "... WHERE a=1 AND b=2".
                    If Not String.IsNullOrWhiteSpace(.Where) Then Resultado &= If(TieneWhere(Resultado), " AND ", " WHERE ") & .Where.Trim
                    ' Clauses are appended in the order SQL requires: GROUP BY, HAVING, ORDER BY,
                    ' then the row limit.
                    If Not String.IsNullOrWhiteSpace(.GroupBy) Then Resultado &= " GROUP BY " & .GroupBy.Trim
                    If Not String.IsNullOrWhiteSpace(.Having) Then Resultado &= " HAVING " & .Having.Trim
                    If Not String.IsNullOrWhiteSpace(.OrderBy) Then Resultado &= " ORDER BY " & .OrderBy.Trim
                    ' A non-blank RangoRegistros wins over NúmeroRegistros and Desplazamiento and
                    ' is always written as LIMIT, whatever the server. For example, "0,10" gives "
                    ' LIMIT 0,10".
                    If Not String.IsNullOrWhiteSpace(.RangoRegistros) Then
                        Resultado &= " LIMIT " & .RangoRegistros.Trim
                    ElseIf Servidor = ServidoresEnum.SqlServer Then
                        ' For example, Desplazamiento 20 and NúmeroRegistros 10 give " OFFSET 20
                        ' ROWS FETCH NEXT 10 ROWS ONLY". SQL Server accepts OFFSET only after an
                        ' ORDER BY, so OrderBy must be set.
                        If .NúmeroRegistros > 0 AndAlso .Desplazamiento > 0 Then
                            Resultado &= " OFFSET " & .Desplazamiento & " ROWS FETCH NEXT " & .NúmeroRegistros & " ROWS ONLY"
                        End If
                    ' For MySQL, Desplazamiento 20 and NúmeroRegistros 10 give " LIMIT 20, 10",
                    ' and without an offset " LIMIT 10". An offset with no row count adds nothing.
                    ElseIf .NúmeroRegistros > 0 Then
                        Resultado &= " LIMIT " & If(.Desplazamiento > 0, .Desplazamiento & ", ", "") & .NúmeroRegistros
                    End If
                End With
            End If
            If PuntoYComa Then Resultado &= ";"
            Return Resultado
        End Function

        ''' <summary>Pone en el comando los Valores de Parámetros (nada si no hay Parámetros).</summary>
        Public Shared Sub AgregarValores(Comando As System.Data.Common.DbCommand, Parámetros As Parámetros)
            If Parámetros Is Nothing Then Return
            ' Each Valores entry becomes a provider-specific parameter made by the command itself.
            ' Its key must match the placeholder in the statement text, for example "@id".
            For Each Valor In Parámetros.Valores
                Dim Parámetro = Comando.CreateParameter()
                Parámetro.ParameterName = Valor.Key
                Parámetro.Value = Valor.Value
                Comando.Parameters.Add(Parámetro)
            Next
        End Sub

        ''' <summary>Indica si el lector trae una columna con ese nombre (sin distinguir mayúsculas).</summary>
        Public Shared Function ExisteColumna(Lector As System.Data.IDataRecord, Columna As String) As Boolean
            ' Columns are checked one by one and the first case-insensitive name match ends the
            ' search. A record with no columns gives False.
            For i As Integer = 0 To Lector.FieldCount - 1
                If String.Equals(Lector.GetName(i), Columna, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        ''' <summary>Indica si la sentencia ya trae su propio WHERE fuera de paréntesis (las condiciones se unen con AND).</summary>
        Private Shared Function TieneWhere(Sentencia As String) As Boolean
            ' Nivel tracks the parenthesis depth, so a WHERE inside a subquery is ignored.
            Dim Nivel As Integer = 0
            ' The loop stops at Length - 5 so the five-character comparison stays in range.
            ' Statements shorter than five characters give False.
            For i As Integer = 0 To Sentencia.Length - 5
                Select Case Sentencia(i)
                    Case "("c : Nivel += 1
                    Case ")"c : Nivel -= 1
                    Case Else
                        ' The match must be a whole word: it must have the start of the text or
                        ' whitespace before it, and the end of the text or whitespace after it.
                        ' "NOWHERE" and "WHERE(" do not count.
                        If Nivel = 0 AndAlso String.Compare(Sentencia, i, "WHERE", 0, 5, StringComparison.OrdinalIgnoreCase) = 0 AndAlso
                           (i = 0 OrElse Char.IsWhiteSpace(Sentencia(i - 1))) AndAlso (i + 5 = Sentencia.Length OrElse Char.IsWhiteSpace(Sentencia(i + 5))) Then Return True
                End Select
            Next
            Return False
        End Function

        Private Shared Function InsertarTrasSelect(Sentencia As String, Texto As String) As String
            ' Text goes in only when the statement starts with "SELECT " and the text is not
            ' already there. Extra spaces after SELECT are collapsed, for example "SELECT   a"
            ' becomes "SELECT DISTINCT a".
            If Sentencia.StartsWith("SELECT ", StringComparison.OrdinalIgnoreCase) AndAlso
               Not Sentencia.Substring(7).TrimStart.StartsWith(Texto.Trim, StringComparison.OrdinalIgnoreCase) Then
                Return Sentencia.Substring(0, 7) & Texto & Sentencia.Substring(7).TrimStart
            End If
            Return Sentencia
        End Function

        ''' <summary>Ejecuta una consulta con los Valores de Parámetros y devuelve sus renglones; los errores del servidor se lanzan.</summary>
        Public Shared Function EjecutarConsulta(CadenaConexión As String, Sentencia As String,
                                                Optional Servidor As ServidoresEnum = ServidoresEnum.MySql,
                                                Optional Parámetros As Parámetros = Nothing) As DataTable
            Dim Tabla As New DataTable
            ' SqlServer uses SqlClient. Every other server value goes through the MySQL connector.
            If Servidor = ServidoresEnum.SqlServer Then
                ' Fill opens and closes the connection itself, and Using disposes the connection
                ' and the adapter even when the server error is thrown.
                Using Conexión As New SqlConnection(CadenaConexión), Adaptador As New SqlDataAdapter(Sentencia, Conexión)
                    AgregarValores(Adaptador.SelectCommand, Parámetros)
                    Adaptador.Fill(Tabla)
                End Using
            Else
                Using Conexión As New MySqlConnection(CadenaConexión), Adaptador As New MySqlDataAdapter(Sentencia, Conexión)
                    AgregarValores(Adaptador.SelectCommand, Parámetros)
                    Adaptador.Fill(Tabla)
                End Using
            End If
            Return Tabla
        End Function

        ''' <summary>
        ''' The connection string comes from MySqlConexión.ToString, so the query runs on a new
        ''' connection and not on the object's own one.
        ''' </summary>
        Public Shared Function EjecutarConsulta(Conexión As MySqlConexión, Sentencia As String,
                                                Optional Servidor As ServidoresEnum = ServidoresEnum.MySql,
                                                Optional Parámetros As Parámetros = Nothing) As DataTable
            Return EjecutarConsulta(Conexión.ToString, Sentencia, Servidor, Parámetros)
        End Function

    End Class

End Namespace
