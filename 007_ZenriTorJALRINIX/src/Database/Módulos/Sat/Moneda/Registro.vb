' Represents one satmon row and keeps a second Registro, RegistroOriginal, as a snapshot of the
' values it last loaded or saved. Shared members build the SELECT, INSERT and DELETE text and bind
' the parameters, and Colección uses them for its list-wide operations. GetSentenciaUpdate
' compares the current values with the snapshot, so InicializaRegistro must run before
' UpdateRecord or Colección.UpdateRecords. FillRecord, AddRecord, UpdateRecord and DeleteRecord
' each open their own connection and report through EstatusChanged, as Colección does.
Option Explicit On
Option Strict On

Imports ZenriTor.Core.Database

Namespace Database.Módulos.Sat.Moneda
Public Class Registro
	Inherits Estructura

	Public Event EstatusChanged(Estatus As String)

	''' <summary>
	''' Snapshot used to detect changes and to find the row by its previous key; it stays Nothing
	''' until InicializaRegistro runs.
	''' </summary>
	Public Property RegistroOriginal As Registro

	Public Sub New()
		Código = My.Resources.Vacío
		Nombre = My.Resources.Vacío
	End Sub

	''' <summary>
	''' ByRef lets a property such as RegistroOriginal receive the copy; Destino is always replaced
	''' by a fresh Registro, so later edits to this instance leave the copy unchanged.
	''' </summary>
	Public Sub Clonar(ByRef Destino As Registro)
		Destino = New Registro

		With Destino
			.Código = Código
			.Nombre = Nombre
		End With
	End Sub

	Public Sub InicializaRegistro()
		Clonar(RegistroOriginal)
	End Sub

	''' <summary>
	''' Describes the two left-aligned columns, each with an empty format, that the find list shows
	''' for this table.
	''' </summary>
	Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
		Return New List(Of Core.Database.Bases.Columna) From {
			New Core.Database.Bases.Columna() With {
				.Texto = My.Resources.Lista,
				.Campo = My.Resources.Código,
				.Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda,
				.Formato = My.Resources.Vacío
			},
			New Core.Database.Bases.Columna() With {
				.Texto = My.Resources.Nombre,
				.Campo = My.Resources.Nombre,
				.Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda,
				.Formato = My.Resources.Vacío
			}
		}
	End Function

	''' <summary>
	''' Parameter names are the resource names plus Sufijo, so calling this twice, once with the
	''' Original suffix, lets one command carry both the old and the new values.
	''' </summary>
	Public Shared Sub AddParámetros(MySqlComando As MySql.Data.MySqlClient.MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
		With Objeto
			MySqlComando.Parameters.AddWithValue(My.Resources.sCódigo & Sufijo, .Código)
			MySqlComando.Parameters.AddWithValue(My.Resources.sNombre & Sufijo, .Nombre)
		End With
	End Sub

	''' <summary>
	''' Joins the select keyword, the field list and the table name, then passes the result to
	''' Core.Database.Funciones.GetSentenciaSelect together with Parámetros and the MySql server
	''' kind.
	''' </summary>
	Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = JALRINIX.Database.Módulos.Sat.Moneda.Estructura.ListaCampos, Optional Parámetros As Core.Database.Parámetros = Nothing) As String
		Return Core.Database.Funciones.GetSentenciaSelect(My.Resources.Select & ListaCampos & " FROM satmon", Parámetros, Enumeraciones.ServidoresEnum.MySql, True)
	End Function

	Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = JALRINIX.Database.Módulos.Sat.Moneda.Estructura.ListaCamposForFindRecord, Optional Parámetros As Core.Database.Parámetros = Nothing) As String
		Return Core.Database.Funciones.GetSentenciaSelect(My.Resources.Select & ListaCamposForFindRecord & " FROM satmon", Parámetros, Enumeraciones.ServidoresEnum.MySql, True)
	End Function

	''' <summary>
	''' Unlike the other two builders, this one takes no field-list argument and writes SELECT
	''' literally instead of using the resource keyword.
	''' </summary>
	Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Core.Database.Parámetros = Nothing) As String
		Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & JALRINIX.Database.Módulos.Sat.Moneda.Estructura.ListaCamposForReports & " FROM satmon", Parámetros, Enumeraciones.ServidoresEnum.MySql, True)
	End Function

	Public Shared Function GetSentenciaInsert() As String
		Return "INSERT INTO satmon (smon_cod,smon_nom) VALUES (@smon_cod,@smon_nom)"
	End Function

	Public Shared Function GetSentenciaDelete() As String
		Return "DELETE FROM satmon WHERE smon_cod = @smon_cod"
	End Function

	Public Function GetSentenciaUpdate() As String
		Dim Regresar As String = My.Resources.PalabraA

		If Código <> RegistroOriginal.Código OrElse Nombre <> RegistroOriginal.Nombre Then
			Regresar = "UPDATE satmon SET "

			If Código <> RegistroOriginal.Código Then Regresar += "smon_cod = @smon_cod,"
			If Nombre <> RegistroOriginal.Nombre Then Regresar += "smon_nom = @smon_nom,"

			' Drops the trailing comma left by the last SET clause.
			Regresar = Regresar.Substring(0, Regresar.Length - 1)
			Regresar += " WHERE smon_cod = @smon_cod_Original"
		End If

		Return Regresar
	End Function

	''' <summary>
	''' Reads into this instance itself, and each row overwrites the previous one; with three rows
	''' it returns 3 and keeps the third row's values, snapshotted.
	''' </summary>
	Public Function FillRecord(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
		RaiseEvent EstatusChanged(My.Resources.Leyendo)

		Dim Regresar As Integer = 0

		' Passes PalabraA as the field list, as Colección.FillRecords does.
		Dim Sentencia As String = GetSentenciaSelect(My.Resources.PalabraA, Parámetros)
		Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
		Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

		Try
			MySqlConexión.Open()
			MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
			Do While MySqlDataReader.Read
				FillRecordFromDataReader(MySqlDataReader)
				InicializaRegistro()
				Regresar += 1
			Loop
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

	''' <summary>
	''' A DBNull column leaves the property as it was, so the constructor's value or an earlier
	''' row's value survives.
	''' </summary>
	Public Sub FillRecordFromDataReader(DataReader As MySql.Data.MySqlClient.MySqlDataReader)
		With Me
			If Not IsDBNull(DataReader("smon_cod")) Then .Código = CStr(DataReader("smon_cod"))
			If Not IsDBNull(DataReader("smon_nom")) Then .Nombre = CStr(DataReader("smon_nom"))
		End With
	End Sub

	''' <summary>
	''' Inserts the current values in a transaction and returns the affected-row count; after the
	''' commit the snapshot is refreshed, so a later UpdateRecord compares against the inserted
	''' values.
	''' </summary>
	Public Function AddRecord() As Integer
		RaiseEvent EstatusChanged(My.Resources.Guardando)

		Dim Regresar As Integer = 0

		Dim Sentencia As String = My.Resources.PalabraA
		Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
		Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

		Try
			MySqlConexión.Open()
			MySqlTransacción = MySqlConexión.BeginTransaction()
			Sentencia = GetSentenciaInsert()
			If Sentencia <> My.Resources.PalabraA Then
				MySqlComando.CommandText = Sentencia
				MySqlComando.Parameters.Clear()
				AddParámetros(MySqlComando, Me)
				Regresar = MySqlComando.ExecuteNonQuery()
				MySqlTransacción.Commit()
				InicializaRegistro()
			Else
				' Rolls back the transaction just opened when no statement was built, leaving
				' Regresar at 0.
				MySqlTransacción.Rollback()
			End If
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
			If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
			If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
		End Try

		RaiseEvent EstatusChanged(My.Resources.NingunError)

		Return Regresar
	End Function

	''' <summary>
	''' Returns 0 without executing anything when no field differs from the snapshot; otherwise it
	''' binds the snapshot's values under the Original suffix for the key, plus the current values
	''' for the SET clause.
	''' </summary>
	Public Function UpdateRecord() As Integer
		RaiseEvent EstatusChanged(My.Resources.Guardando)

		Dim Regresar As Integer = 0

		Dim Sentencia As String = My.Resources.PalabraA
		Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
		Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

		Try
			MySqlConexión.Open()
			MySqlTransacción = MySqlConexión.BeginTransaction()
			Sentencia = GetSentenciaUpdate()
			If Sentencia <> My.Resources.PalabraA Then
				MySqlComando.CommandText = Sentencia
				MySqlComando.Parameters.Clear()
				AddParámetros(MySqlComando, RegistroOriginal, My.Resources.Original)
				AddParámetros(MySqlComando, Me)
				Regresar = MySqlComando.ExecuteNonQuery()
				MySqlTransacción.Commit()
				' The snapshot is refreshed only after the commit, so a failed save keeps the old
				' key for the next attempt.
				InicializaRegistro()
			Else
				MySqlTransacción.Rollback()
			End If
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
			If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
			If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
		End Try

		RaiseEvent EstatusChanged(My.Resources.NingunError)

		Return Regresar
	End Function

	''' <summary>
	''' Deletes by the current Código, binding its parameters before the connection opens; the
	''' snapshot is left as it was after the delete.
	''' </summary>
	Public Function DeleteRecord() As Integer
		RaiseEvent EstatusChanged(My.Resources.Eliminando)

		Dim Regresar As Integer = 0

		Dim Sentencia As String = GetSentenciaDelete()
		If Sentencia <> My.Resources.PalabraA Then
			Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
			Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

			MySqlComando.Parameters.Clear()
			AddParámetros(MySqlComando, Me)

			Try
				MySqlConexión.Open()
				MySqlTransacción = MySqlConexión.BeginTransaction()
				Regresar = MySqlComando.ExecuteNonQuery()
				MySqlTransacción.Commit()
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
				If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
				If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
			End Try
		End If

		RaiseEvent EstatusChanged(My.Resources.NingunError)

		Return Regresar
	End Function
End Class
End Namespace
