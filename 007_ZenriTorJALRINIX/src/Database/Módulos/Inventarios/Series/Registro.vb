' Maps one inventory serial-number row (article, serial and branch) to and from MySQL. Each
' Registro keeps a copy of itself in RegistroOriginal, retaken by InicializaRegistro after each
' row read and after each successful insert or update. GetSentenciaUpdate compares the live fields
' with that copy so it only writes the columns that changed. The shared GetSentencia functions
' only build SQL text. The instance methods open their own connection, report progress through
' EstatusChanged, and rethrow any error after reporting it.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Inventarios.Series
	Public Class Registro : Inherits Estructura

#Region "Eventos"

		''' <summary>
		''' Raised with the operation's status text when FillRecord, AddRecord, UpdateRecord or
		''' DeleteRecord starts. It is raised with HanOcurridoErrores just before an error is
		''' rethrown, and with an empty string after a successful finish.
		''' </summary>
		Public Event EstatusChanged(Estatus As String)

#End Region

#Region "Propiedades"

		''' <summary>
		''' Copy of the field values as last loaded or saved. GetSentenciaUpdate and UpdateRecord
		''' read it, so InicializaRegistro must have run before either of them.
		''' </summary>
		Public Property RegistroOriginal As Registro

#End Region

#Region "Métodos"

		Public Sub New()
			' Empty strings mean a fresh record compares and binds as empty text rather than
			' Nothing.
			Artículo = "" : Serie = "" : EnSucursal = ""
		End Sub

		''' <summary>
		''' Because Destino is ByRef, the new copy replaces the caller's variable. When the argument
		''' is a property, as in InicializaRegistro, Visual Basic writes the object back through the
		''' setter. Only the three fields are copied, and the copy's own RegistroOriginal stays
		''' Nothing.
		''' </summary>
		Public Sub Clonar(ByRef Destino As Registro)
			Destino = New Registro()
			With Destino
				.Artículo = Artículo : .Serie = Serie : .EnSucursal = EnSucursal
			End With
		End Sub

		Public Sub InicializaRegistro()
			Clonar(RegistroOriginal)
		End Sub

		''' <summary>
		''' The record-search grid gets a single column: the serial number, left aligned and
		''' unformatted.
		''' </summary>
		Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
			Dim Columnas As New List(Of Columna) From {
				New Columna With {.Texto = "No. Serie", .Campo = Campos.Serie, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""}
			}
			Return (Columnas)
		End Function

		''' <summary>
		''' The suffix lets one command carry two sets of the same three values. UpdateRecord binds
		''' the copy with Comunes.Sufijos.Original and the live values with no suffix.
		''' </summary>
		Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
			With Objeto
				MySqlComando.Parameters.AddWithValue(Campos.ParámetroArtículo & Sufijo, .Artículo)
				MySqlComando.Parameters.AddWithValue(Campos.ParámetroSerie & Sufijo, .Serie)
				MySqlComando.Parameters.AddWithValue(Campos.ParámetroEnSucursal & Sufijo, .EnSucursal)
			End With
		End Sub

		''' <summary>
		''' Joins the table prefix, the column list and FinSentencia, then lets
		''' Funciones.GetSentenciaSelect apply the filter parameters for MySQL. The default list
		''' reads all three columns.
		''' </summary>
		Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "iser_art,iser_ser,iser_suc", Optional Parámetros As Parámetros = Nothing) As String
			Return (Funciones.GetSentenciaSelect(Tablas.Series & ListaCampos & FinSentencia, Parámetros, ServidoresEnum.MySql, True))
		End Function

		Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "iser_ser AS Serie", Optional Parámetros As Parámetros = Nothing) As String
			Return (Funciones.GetSentenciaSelect(Tablas.Series & ListaCamposForFindRecord & FinSentencia, Parámetros, ServidoresEnum.MySql, True))
		End Function

		Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
			Return (Funciones.GetSentenciaSelect(SentenciasSistema.SelectInventarioSeries, Parámetros, ServidoresEnum.MySql, True))
		End Function

		Public Shared Function GetSentenciaInsert() As String
			Return (SentenciasSistema.InsertInventarioSeries)
		End Function

		Public Shared Function GetSentenciaDelete() As String
			Return (SentenciasSistema.DeleteInventarioSeries)
		End Function

		''' <summary>
		''' Returns an empty string when no field differs from RegistroOriginal. Otherwise it
		''' appends one SET fragment per changed field, drops the last character left by the final
		''' fragment, and adds the WHERE fragment. For example, if only Serie changed, the result is
		''' UpdateInventarioSeries, then SetInventarioSeriesSerie trimmed by one character, then
		''' WhereInventarioSeries.
		''' </summary>
		Public Function GetSentenciaUpdate() As String
			Dim Sentencia As String = ""
			If (Artículo <> RegistroOriginal.Artículo OrElse Serie <> RegistroOriginal.Serie OrElse EnSucursal <> RegistroOriginal.EnSucursal) Then
				Sentencia = SentenciasSistema.UpdateInventarioSeries
				If (Artículo <> RegistroOriginal.Artículo) Then
					Sentencia += SentenciasSistema.SetInventarioSeriesArtículo
				End If
				If (Serie <> RegistroOriginal.Serie) Then
					Sentencia += SentenciasSistema.SetInventarioSeriesSerie
				End If
				If (EnSucursal <> RegistroOriginal.EnSucursal) Then
					Sentencia += SentenciasSistema.SetInventarioSeriesEnSucursal
				End If
				Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
				Sentencia += SentenciasSistema.WhereInventarioSeries
			End If
			Return (Sentencia)
		End Function

		''' <summary>
		''' Each matching row overwrites the fields and retakes the copy, so with several matches
		''' the record ends up holding the last row. Returns the row count. With zero rows the
		''' fields and the copy are left untouched.
		''' </summary>
		Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
			RaiseEvent EstatusChanged(SentenciasSistema.FillRecord)
			Dim RegistrosLeídos As Integer = 0
			Dim Sentencia As String = GetSentenciaSelect(SentenciasSistema.CamposFillRecord, Parámetros)
			Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
			Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
			Dim MySqlLector As MySqlDataReader = Nothing
			Try
				MySqlConexión.Open()
				' CloseConnection makes closing the reader in Finally also close the connection.
				MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
				Do While MySqlLector.Read
					FillRecordFromDataReader(MySqlLector) : InicializaRegistro()
					RegistrosLeídos += 1
				Loop
			Catch MySqlExcepción As MySqlException
				RaiseEvent EstatusChanged(SentenciasSistema.HanOcurridoErrores)
				Throw MySqlExcepción
			Catch Excepción As Exception
				RaiseEvent EstatusChanged(SentenciasSistema.HanOcurridoErrores)
				Throw Excepción
			Finally
				If (MySqlLector IsNot Nothing) Then
					MySqlLector.Close()
				End If
				If (MySqlComando IsNot Nothing) Then
					MySqlComando.Dispose()
				End If
				If (MySqlConexión IsNot Nothing) Then
					MySqlConexión.Dispose()
				End If
			End Try
			RaiseEvent EstatusChanged("")
			Return (RegistrosLeídos)
		End Function

		''' <summary>
		''' A DBNull column keeps the field's previous value instead of clearing it, so on a new
		''' record it stays an empty string.
		''' </summary>
		Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
			If (Not IsDBNull(DataReader(Campos.Artículo))) Then
				Artículo = DataReader(Campos.Artículo)
			End If
			If (Not IsDBNull(DataReader(Campos.Serie))) Then
				Serie = DataReader(Campos.Serie)
			End If
			If (Not IsDBNull(DataReader(Campos.EnSucursal))) Then
				EnSucursal = DataReader(Campos.EnSucursal)
			End If
		End Sub

		''' <summary>
		''' Inserts the live values inside a transaction and returns the affected-row count. An
		''' empty insert text rolls back and returns 0. After the commit the copy is retaken, so a
		''' following UpdateRecord starts with no pending changes.
		''' </summary>
		Public Function AddRecord() As Integer
			RaiseEvent EstatusChanged(SentenciasSistema.AddRecord)
			Dim RegistrosAfectados As Integer = 0
			Dim Sentencia As String = ""
			Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
			Dim MySqlTransacción As MySqlTransaction = Nothing
			Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
			Try
				MySqlConexión.Open() : MySqlTransacción = MySqlConexión.BeginTransaction
				Sentencia = GetSentenciaInsert()
				If (Sentencia <> "") Then
					MySqlComando.CommandText = Sentencia : MySqlComando.Parameters.Clear()
					AddParámetros(MySqlComando, Me)
					RegistrosAfectados = MySqlComando.ExecuteNonQuery()
					MySqlTransacción.Commit() : InicializaRegistro()
				Else
					MySqlTransacción.Rollback()
				End If
			Catch MySqlExcepción As MySqlException
				If (MySqlTransacción IsNot Nothing) Then
					MySqlTransacción.Rollback()
				End If
				RaiseEvent EstatusChanged(SentenciasSistema.HanOcurridoErrores)
				Throw MySqlExcepción
			Catch Excepción As Exception
				If (MySqlTransacción IsNot Nothing) Then
					MySqlTransacción.Rollback()
				End If
				RaiseEvent EstatusChanged(SentenciasSistema.HanOcurridoErrores)
				Throw Excepción
			Finally
				If (MySqlComando IsNot Nothing) Then
					MySqlComando.Dispose()
				End If
				If (MySqlTransacción IsNot Nothing) Then
					MySqlTransacción.Dispose()
				End If
				If (MySqlConexión IsNot Nothing) Then
					MySqlConexión.Dispose()
				End If
			End Try
			RaiseEvent EstatusChanged("")
			Return (RegistrosAfectados)
		End Function

		''' <summary>
		''' The Original-suffixed values locate the stored row and the unsuffixed values supply the
		''' new data. When nothing changed, it rolls back the empty transaction and returns 0
		''' without sending a statement.
		''' </summary>
		Public Function UpdateRecord() As Integer
			RaiseEvent EstatusChanged(SentenciasSistema.UpdateRecord)
			Dim RegistrosAfectados As Integer = 0
			Dim Sentencia As String = ""
			Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
			Dim MySqlTransacción As MySqlTransaction = Nothing
			Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
			Try
				MySqlConexión.Open() : MySqlTransacción = MySqlConexión.BeginTransaction
				Sentencia = GetSentenciaUpdate()
				If (Sentencia <> "") Then
					MySqlComando.CommandText = Sentencia : MySqlComando.Parameters.Clear()
					AddParámetros(MySqlComando, RegistroOriginal, Comunes.Sufijos.Original)
					AddParámetros(MySqlComando, Me)
					RegistrosAfectados = MySqlComando.ExecuteNonQuery()
					MySqlTransacción.Commit() : InicializaRegistro()
				Else
					MySqlTransacción.Rollback()
				End If
			Catch MySqlExcepción As MySqlException
				If (MySqlTransacción IsNot Nothing) Then
					MySqlTransacción.Rollback()
				End If
				RaiseEvent EstatusChanged(SentenciasSistema.HanOcurridoErrores)
				Throw MySqlExcepción
			Catch Excepción As Exception
				If (MySqlTransacción IsNot Nothing) Then
					MySqlTransacción.Rollback()
				End If
				RaiseEvent EstatusChanged(SentenciasSistema.HanOcurridoErrores)
				Throw Excepción
			Finally
				If (MySqlComando IsNot Nothing) Then
					MySqlComando.Dispose()
				End If
				If (MySqlTransacción IsNot Nothing) Then
					MySqlTransacción.Dispose()
				End If
				If (MySqlConexión IsNot Nothing) Then
					MySqlConexión.Dispose()
				End If
			End Try
			RaiseEvent EstatusChanged("")
			Return (RegistrosAfectados)
		End Function

		''' <summary>
		''' Binds the live field values, not the copy, before the connection opens. An empty delete
		''' text skips the database and returns 0. The copy is not retaken afterwards.
		''' </summary>
		Public Function DeleteRecord() As Integer
			RaiseEvent EstatusChanged(SentenciasSistema.DeleteRecord)
			Dim RegistrosAfectados As Integer = 0
			Dim Sentencia As String = GetSentenciaDelete()
			If (Sentencia <> "") Then
				Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
				Dim MySqlTransacción As MySqlTransaction = Nothing
				Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
				MySqlComando.Parameters.Clear()
				AddParámetros(MySqlComando, Me)
				Try
					MySqlConexión.Open() : MySqlTransacción = MySqlConexión.BeginTransaction
					RegistrosAfectados = MySqlComando.ExecuteNonQuery()
					MySqlTransacción.Commit()
				Catch MySqlExcepción As MySqlException
					If (MySqlTransacción IsNot Nothing) Then
						MySqlTransacción.Rollback()
					End If
					RaiseEvent EstatusChanged(SentenciasSistema.HanOcurridoErrores)
					Throw MySqlExcepción
				Catch Excepción As Exception
					If (MySqlTransacción IsNot Nothing) Then
						MySqlTransacción.Rollback()
					End If
					RaiseEvent EstatusChanged(SentenciasSistema.HanOcurridoErrores)
					Throw Excepción
				Finally
					If (MySqlComando IsNot Nothing) Then
						MySqlComando.Dispose()
					End If
					If (MySqlTransacción IsNot Nothing) Then
						MySqlTransacción.Dispose()
					End If
					If (MySqlConexión IsNot Nothing) Then
						MySqlConexión.Dispose()
					End If
				End Try
			End If
			RaiseEvent EstatusChanged("")
			Return (RegistrosAfectados)
		End Function

#End Region

	End Class
End Namespace
