' Loads rows of the satmon table into a list of Registro objects and writes the list's edits or
' deletions back, each batch in one transaction. FillRecords snapshots every loaded row with
' InicializaRegistro, and UpdateRecords later relies on those snapshots to build an UPDATE for
' each changed record. FillRecordsForFindRecord returns the find-record columns as a DataTable
' without touching the list. Each method opens and disposes its own connection from the global
' connection string and reports progress through EstatusChanged.
Option Explicit On
Option Strict On

Namespace Database.Módulos.Sat.Moneda
Public Class Colección
	Inherits List(Of Registro)

	''' <summary>
	''' Raised with a reading, saving or deleting status at the start, with the error status before
	''' an exception is rethrown, and with the no-error status only on normal completion.
	''' </summary>
	Public Event EstatusChanged(Estatus As String)

	Public Overloads Function FillRecords(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
		RaiseEvent EstatusChanged(My.Resources.Leyendo)

		Dim Regresar As Integer = 0

		' Clearing first means the list holds only this query's rows; if the query then fails, the
		' list stays empty or partly filled.
		Me.Clear()

		Dim Sentencia As String = Registro.GetSentenciaSelect(My.Resources.PalabraA, Parámetros)
		Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
		Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

		Try
			MySqlConexión.Open()
			' CloseConnection ties the connection to the reader, so closing the reader in Finally
			' also closes the connection.
			MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
			Do While MySqlDataReader.Read
				Dim Registro As New Registro
				Registro.FillRecordFromDataReader(MySqlDataReader)
				' Snapshot each loaded row so that UpdateRecords can later compare it against the
				' values read from the database.
				Registro.InicializaRegistro()
				Me.Add(Registro)
			Loop
			Regresar = Me.Count
		Catch Ex As MySql.Data.MySqlClient.MySqlException
			RaiseEvent EstatusChanged(My.Resources.Estatus_Error)
			Throw Ex
		Catch Ex As Exception
			RaiseEvent EstatusChanged(My.Resources.Estatus_Error)
			Throw Ex
		Finally
			If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
			If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
			If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
		End Try

		RaiseEvent EstatusChanged(My.Resources.NingunError)

		Return Regresar
	End Function

	Public Overloads Function FillRecordsForFindRecord(Optional Parámetros As Core.Database.Parámetros = Nothing) As DataTable
		RaiseEvent EstatusChanged(My.Resources.Leyendo)

		Dim Regresar As New DataTable

		Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(My.Resources.PalabraA, Parámetros)
		Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
		Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

		Try
			MySqlConexión.Open()
			MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
			' Load builds the table's columns from the aliased find-record field list.
			Regresar.Load(MySqlDataReader)
		Catch Ex As MySql.Data.MySqlClient.MySqlException
			RaiseEvent EstatusChanged(My.Resources.Estatus_Error)
			Throw Ex
		Catch Ex As Exception
			RaiseEvent EstatusChanged(My.Resources.Estatus_Error)
			Throw Ex
		Finally
			If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
			If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
			If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
		End Try

		RaiseEvent EstatusChanged(My.Resources.NingunError)

		Return Regresar
	End Function

	Public Overloads Function UpdateRecords() As Integer
		RaiseEvent EstatusChanged(My.Resources.Guardando)

		Dim Regresar As Integer = 0

		Dim Sentencia As String = My.Resources.PalabraA
		Dim MySqlConexión As MySql.Data.MySqlClient.MySqlConnection
		Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction
		Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand

		' An empty list skips the database entirely and returns 0, but the saving and no-error
		' statuses are still raised.
		If Me.Count > 0 Then
			MySqlConexión = New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			MySqlTransacción = Nothing
			MySqlComando = Nothing

			Try
				MySqlConexión.Open()
				' One transaction spans every record, so a failure on any record rolls back the
				' updates already run for earlier ones.
				MySqlTransacción = MySqlConexión.BeginTransaction()
				MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

				For Each Registro As Registro In Me
					Sentencia = Registro.GetSentenciaUpdate
					' Records whose values still equal their snapshot get the PalabraA result from
					' GetSentenciaUpdate and are skipped, adding nothing to the total.
					If Sentencia <> My.Resources.PalabraA Then
						MySqlComando.Parameters.Clear()
						' Parameters are cleared for each record, then the snapshot's values are
						' bound under the Original suffix beside the current values, because the
						' UPDATE text keys on the original code.
						Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, My.Resources.Original)
						Registro.AddParámetros(MySqlComando, Registro)

						MySqlComando.CommandText = Sentencia

						Regresar += MySqlComando.ExecuteNonQuery()
					End If
				Next Registro

				MySqlTransacción.Commit()

				' Snapshots are refreshed only after the commit, so a second call with no new
				' edits finds nothing to update; on rollback the old snapshots remain and the
				' edits can be saved again.
				For Each Registro As Registro In Me
					Registro.InicializaRegistro()
				Next Registro
			Catch Ex As MySql.Data.MySqlClient.MySqlException
				If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
				RaiseEvent EstatusChanged(My.Resources.Estatus_Error)
				Throw Ex
			Catch ex As Exception
				If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
				RaiseEvent EstatusChanged(My.Resources.Estatus_Error)
				Throw ex
			Finally
				If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
				If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
			End Try
		End If

		RaiseEvent EstatusChanged(My.Resources.NingunError)

		Return Regresar
	End Function

	Public Overloads Function DeleteRecords() As Integer
		RaiseEvent EstatusChanged(My.Resources.Eliminando)

		Dim Regresar As Integer = 0

		Dim Sentencia As String = My.Resources.PalabraA
		Dim MySqlConexión As MySql.Data.MySqlClient.MySqlConnection
		Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction
		Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand

		If Me.Count > 0 Then
			MySqlConexión = New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			MySqlTransacción = Nothing
			MySqlComando = Nothing

			Try
				MySqlConexión.Open()
				MySqlTransacción = MySqlConexión.BeginTransaction()
				MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

				For Each Registro As Registro In Me
					Sentencia = Registro.GetSentenciaDelete
					If Sentencia <> My.Resources.PalabraA Then
						MySqlComando.Parameters.Clear()
						' Each deletion keys on the record's current Código, not on its snapshot,
						' so an unsaved Código edit targets the edited code.
						Registro.AddParámetros(MySqlComando, Registro)

						MySqlComando.CommandText = Sentencia

						Regresar += MySqlComando.ExecuteNonQuery()
					End If
				Next Registro

				MySqlTransacción.Commit()

				' The list is emptied only after a successful commit; on failure it keeps every
				' record.
				Me.Clear()
			Catch Ex As MySql.Data.MySqlClient.MySqlException
				If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
				RaiseEvent EstatusChanged(My.Resources.Estatus_Error)
				Throw Ex
			Catch ex As Exception
				If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
				RaiseEvent EstatusChanged(My.Resources.Estatus_Error)
				Throw ex
			Finally
				If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
				If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
			End Try
		End If

		RaiseEvent EstatusChanged(My.Resources.NingunError)

		Return Regresar
	End Function

End Class
End Namespace
