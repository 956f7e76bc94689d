' Loads, updates and deletes inventory document lines held as Registro objects, with this list
' serving as the in-memory working set. Each operation opens its own MySQL connection from the
' global connection string. It raises EstatusChanged when it starts and again with EN.Listo when
' it finishes, and on failure it raises EN.ErrorEnLecturaDeRegistros and rethrows. FillRecords
' replaces the list contents, UpdateRecords writes records back inside one transaction, and
' DeleteRecords removes them inside one transaction and then empties the list.
Namespace Database.Módulos.Inventarios.Documentos.Renglones
	Public Class Colección
		Inherits List(Of Registro)

		''' <summary>
		''' Se genera cada vez que se inicia y finaliza una actividad
		''' </summary>
		Public Event EstatusChanged(Estatus As String)

		Public Sub New()
		End Sub

		''' <summary>
		''' Returns the number of rows loaded. The list is cleared before the query runs, so if
		''' reading fails it is left empty or holding the rows read before the error, and the final
		''' EN.Listo event is not raised because the exception propagates.
		''' </summary>
		Public Function FillRecords(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
			RaiseEvent EstatusChanged(EN.LeyendoRegistros)
			FillRecords = 0
			Me.Clear()
			Dim MySqlSentencia As String = Registro.GetSentenciaSelect(db.RegistroListadoGeneral, Parámetros)
			Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			Dim MySqlCommand As New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConnection)
			Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
			Try
				MySqlConnection.Open()
				' CloseConnection makes closing the reader in Finally also close the connection;
				' the separate Dispose calls cover a failure in Open or ExecuteReader, before any
				' reader exists.
				MySqlDataReader = MySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
				While MySqlDataReader.Read
					Dim Registro As New Registro
					Registro.FillRecordFromDataReader(MySqlDataReader)
					' This is the same call UpdateRecords makes on every record after a successful
					' commit.
					Registro.InicializaRegistro()
					Me.Add(Registro)
				End While
				FillRecords = Me.Count
			Catch ex As MySql.Data.MySqlClient.MySqlException
				RaiseEvent EstatusChanged(EN.ErrorEnLecturaDeRegistros)
				Throw ex
			Catch ex As Exception
				RaiseEvent EstatusChanged(EN.ErrorEnLecturaDeRegistros)
				Throw ex
			Finally
				If Not MySqlDataReader Is Nothing Then
					MySqlDataReader.Close()
				End If
				If Not MySqlCommand Is Nothing Then
					MySqlCommand.Dispose()
				End If
				If Not MySqlConnection Is Nothing Then
					MySqlConnection.Dispose()
				End If
			End Try
			RaiseEvent EstatusChanged(EN.Listo)
		End Function
		''' <summary>
		''' Returns the rows as a DataTable built from the find-record select instead of Registro
		''' objects; the list itself is not touched, and an empty result gives a DataTable with no
		''' rows.
		''' </summary>
		Public Function FillRecordsForFindRecord(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
			RaiseEvent EstatusChanged(EN.LeyendoRegistros)
			FillRecordsForFindRecord = New DataTable
			Dim MySqlSentencia As String = Registro.GetSentenciaSelectForFindRecord(db.RegistroListadoGeneralForFindRecord, Parámetros)
			Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			Dim MySqlCommand As New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConnection)
			Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
			Try
				MySqlConnection.Open()
				MySqlDataReader = MySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
				FillRecordsForFindRecord.Load(MySqlDataReader)
			Catch ex As MySql.Data.MySqlClient.MySqlException
				RaiseEvent EstatusChanged(EN.ErrorEnLecturaDeRegistros)
				Throw ex
			Catch ex As Exception
				RaiseEvent EstatusChanged(EN.ErrorEnLecturaDeRegistros)
				Throw ex
			Finally
				If Not MySqlDataReader Is Nothing Then
					MySqlDataReader.Close()
				End If
				If Not MySqlCommand Is Nothing Then
					MySqlCommand.Dispose()
				End If
				If Not MySqlConnection Is Nothing Then
					MySqlConnection.Dispose()
				End If
			End Try
			RaiseEvent EstatusChanged(EN.Listo)
		End Function

		Public Function UpdateRecords() As Integer
			RaiseEvent EstatusChanged(EN.ActualizandoRegistros)
			UpdateRecords = 0
			' EN.Listo is only the initial command text here; any record whose update statement
			' equals EN.Listo is skipped and adds nothing to the count.
			Dim MySqlSentencia As String = EN.Listo
			' With an empty list no connection is opened and the result is 0, but both status
			' events still fire.
			If Me.Count > 0 Then
				Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
				Dim MySqlTransaction As MySql.Data.MySqlClient.MySqlTransaction = Nothing
				Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = Nothing
				Try
					MySqlConnection.Open()
					MySqlTransaction = MySqlConnection.BeginTransaction()
					MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConnection, MySqlTransaction)
					For Each Registro As Registro In Me
						MySqlSentencia = Registro.GetSentenciaUpdate
						If MySqlSentencia <> EN.Listo Then
							MySqlCommand.Parameters.Clear()
							' Parameters are rebuilt for each record, first from RegistroOriginal
							' tagged EN.LlavePrimariaNueva and then from the current values tagged
							' EN.Listo, and the statement text is swapped into the one reused
							' command.
							Registro.AddParámetros(MySqlCommand, Registro.RegistroOriginal, EN.LlavePrimariaNueva)
							Registro.AddParámetros(MySqlCommand, Registro, EN.Listo)
							MySqlCommand.CommandText = MySqlSentencia
							UpdateRecords += MySqlCommand.ExecuteNonQuery()
						End If
					Next
					' Commit comes before InicializaRegistro, so records are re-initialized only
					' when every statement succeeded; after a rollback none of them is.
					MySqlTransaction.Commit()
					For Each Registro As Registro In Me
						Registro.InicializaRegistro()
					Next
				Catch ex As MySql.Data.MySqlClient.MySqlException
					' Rollback is attempted only if BeginTransaction was reached; a failure in
					' Open leaves MySqlTransaction as Nothing.
					If Not MySqlTransaction Is Nothing Then MySqlTransaction.Rollback()
					RaiseEvent EstatusChanged(EN.ErrorEnLecturaDeRegistros)
					Throw ex
				Catch ex As Exception
					If Not MySqlTransaction Is Nothing Then MySqlTransaction.Rollback()
					RaiseEvent EstatusChanged(EN.ErrorEnLecturaDeRegistros)
					Throw ex
				Finally
					If Not MySqlCommand Is Nothing Then
						MySqlCommand.Dispose()
					End If
					If Not MySqlConnection Is Nothing Then
						MySqlConnection.Dispose()
					End If
				End Try
			End If
			RaiseEvent EstatusChanged(EN.Listo)
		End Function

		''' <summary>
		''' Returns the total rows deleted. The skip rule is the same as in UpdateRecords, with
		''' delete statements equal to EN.Listo left out, and parameters come only from the current
		''' record values.
		''' </summary>
		Public Function DeleteRecords() As Integer
			RaiseEvent EstatusChanged(EN.EliminandoRegistros)
			DeleteRecords = 0
			Dim MySqlSentencia As String = EN.Listo
			If Me.Count > 0 Then
				Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
				Dim MySqlTransaction As MySql.Data.MySqlClient.MySqlTransaction = Nothing
				Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = Nothing
				Try
					MySqlConnection.Open()
					MySqlTransaction = MySqlConnection.BeginTransaction()
					MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConnection, MySqlTransaction)
					For Each Registro As Registro In Me
						MySqlSentencia = Registro.GetSentenciaDelete
						If MySqlSentencia <> EN.Listo Then
							MySqlCommand.Parameters.Clear()
							Registro.AddParámetros(MySqlCommand, Registro, EN.Listo)
							MySqlCommand.CommandText = MySqlSentencia
							DeleteRecords += MySqlCommand.ExecuteNonQuery()
						End If
					Next
					MySqlTransaction.Commit()
					' The list is emptied only after the commit; on failure the records remain in
					' it.
					Me.Clear()
				Catch ex As MySql.Data.MySqlClient.MySqlException
					If Not MySqlTransaction Is Nothing Then MySqlTransaction.Rollback()
					RaiseEvent EstatusChanged(EN.ErrorEnLecturaDeRegistros)
					Throw ex
				Catch ex As Exception
					If Not MySqlTransaction Is Nothing Then MySqlTransaction.Rollback()
					RaiseEvent EstatusChanged(EN.ErrorEnLecturaDeRegistros)
					Throw ex
				Finally
					If Not MySqlCommand Is Nothing Then
						MySqlCommand.Dispose()
					End If
					If Not MySqlConnection Is Nothing Then
						MySqlConnection.Dispose()
					End If
				End Try
			End If
			RaiseEvent EstatusChanged(EN.Listo)
		End Function

	End Class
End Namespace
