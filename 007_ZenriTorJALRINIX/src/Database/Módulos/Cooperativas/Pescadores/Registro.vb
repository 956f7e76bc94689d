' Maps one row of the coopes table to an object and reads, inserts, changes and deletes it through
' MySQL. Each data method opens its own connection from the global connection string and runs one
' statement. After a successful read, insert or update, it calls InicializaRegistro so that
' RegistroOriginal holds a snapshot of the stored values. GetSentenciaUpdate and UpdateRecord
' compare against that snapshot and bind it, so an update needs a prior FillRecord, AddRecord or
' InicializaRegistro call. Cliente and Proveedor are nested records: each is loaded by its own
' FillRecord and written back only as its Código.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones

Namespace Database.Módulos.Cooperativas.Pescadores
	Public Class Registro
		Inherits Estructura

		#Region "Funciones para el registro en general"
		''' <summary>
		''' Reads one row ordered by the code field and derives the next folio from its code. Every
		''' exception is passed on to the caller.
		''' </summary>
		Public Shared Function GetSiguienteCódigo() As String

			Dim RegistroTemp As String = My.Resources.Cadenas.CadenaVacía
			Dim RegistroSiguiente As New Registro

			Try

				' NúmeroRegistros = 1 limits the read to one row. Which end of the code order it
				' returns is decided by the shared select builder that FillRecord uses.
				RegistroSiguiente.FillRecord(New Parámetros() With {
																	.OrderBy = My.Resources.Cadenas.CampoCódigo,
																	.NúmeroRegistros = 1})
				' If no row is found, Código keeps the value set by the constructor, and that
				' value is what GetSiguienteFolio receives.
				RegistroTemp = RegistroSiguiente.Código

				'Establece los nuevos valores generados
				RegistroTemp = Folios.GetSiguienteFolio(RegistroTemp, True)

			Catch ex As MySql.Data.MySqlClient.MySqlException
				Throw ex
			Catch ex As Exception
				Throw ex
			End Try

			'Aplica formatos de mayúsculas para la salida de los valores generados
			Return RegistroTemp.ToUpper

		End Function
		#End Region

		#Region "Eventos"
		''' <summary>
		''' Raised at the start of each data method, just before any exception is rethrown, and
		''' again on normal completion.
		''' </summary>
		Public Event EstatusChanged(ByVal Estatus As String)
		#End Region

		#Region "Propiedades"
		''' <summary>
		''' Snapshot of the last loaded or saved values. It stays Nothing until InicializaRegistro
		''' runs, and GetSentenciaUpdate dereferences it, so it must be set before any update.
		''' </summary>
		Public Property RegistroOriginal As Registro
		#End Region

		#Region "Constructores"
		''' <summary>
		''' Creates empty Cliente and Proveedor objects so that Clonar, AddParámetros and
		''' FillRecordFromDataReader can use their members without null checks.
		''' </summary>
		Public Sub New()
			Código = My.Resources.Cadenas.CadenaVacía
			Nombre = My.Resources.Cadenas.CadenaVacía
			Cliente = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro
			Proveedor = New ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro
		End Sub
		#End Region

		#Region "Métodos"
		''' <summary>
		''' Replaces the caller's reference with a new Registro and copies Código and Nombre. Inside
		''' the With block, .Cliente and .Proveedor refer to the destination, so each nested record
		''' is passed to its own Clonar. The copy's RegistroOriginal is left unset.
		''' </summary>
		Public Sub Clonar(ByRef Destino As Registro)
			Destino = New Registro
			With Destino
				.Código = Código
				.Nombre = Nombre
				Cliente.Clonar(.Cliente)
				Proveedor.Clonar(.Proveedor)
			End With
		End Sub

		''' <summary>
		''' Called after each successful read, insert and update, so later change checks compare
		''' against what the database holds.
		''' </summary>
		Public Sub InicializaRegistro()
			Clonar(RegistroOriginal)
		End Sub

		''' <summary>
		''' The headers and fields here match the Código and Nombre aliases produced by the default
		''' field list of GetSentenciaSelectForFindRecord.
		''' </summary>
		Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
			Return New List(Of Columna) From {
				New Columna With {.Texto = "Código", .Campo = "Código", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadenas.CadenaVacía},
				New Columna With {.Texto = "Nombre", .Campo = "Nombre", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadenas.CadenaVacía}}
		End Function

		Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
			With Objeto
				MySqlComando.Parameters.AddWithValue("@copes_cod" & Sufijo, .Código)
				MySqlComando.Parameters.AddWithValue("@copes_nom" & Sufijo, .Nombre)
				MySqlComando.Parameters.AddWithValue("@copes_cli" & Sufijo, .Cliente.Código)
				MySqlComando.Parameters.AddWithValue("@copes_pro" & Sufijo, .Proveedor.Código)
			End With
		End Sub
		#End Region

		#Region "Sentencias"
		''' <summary>
		''' FillRecordFromDataReader reads all four columns by name, so any field list whose rows go
		''' to that method must include every one of them.
		''' </summary>
		Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "copes_cod,copes_nom,copes_cli,copes_pro", Optional ByVal Parámetros As Parámetros = Nothing) As String
			Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM coopes", Parámetros, ServidoresEnum.MySql, True)
		End Function

		Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "copes_cod AS Código,copes_nom AS Nombre", Optional ByVal Parámetros As Parámetros = Nothing) As String
			Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForFindRecord & " FROM coopes", Parámetros, ServidoresEnum.MySql, True)
		End Function

		Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String
			Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForReports & " FROM coopes", Parámetros, ServidoresEnum.MySql, True)
		End Function

		Public Shared Function GetSentenciaInsert() As String
			' The VALUES placeholders are in the order copes_cod, copes_nom, copes_cli, copes_pro,
			' so ListaCampos must name the columns in that same order.
			Return "INSERT INTO coopes (" & ListaCampos & ") VALUES (@copes_cod,@copes_nom,@copes_cli,@copes_pro)"
		End Function

		Public Shared Function GetSentenciaDelete() As String
			' DeleteRecord binds the current Código here, not RegistroOriginal's, so the row
			' removed is the one matching the code as it now stands in the object.
			Return "DELETE FROM coopes WHERE copes_cod=@copes_cod"
		End Function

		Public Function GetSentenciaUpdate() As String
			Dim Sentencia As String = My.Resources.Cadenas.CadenaVacía

			' This outer test guarantees at least one assignment, so the trailing comma that
			' Substring removes always exists.
			If Código <> RegistroOriginal.Código OrElse Nombre <> RegistroOriginal.Nombre OrElse Cliente.Código <> RegistroOriginal.Cliente.Código OrElse Proveedor.Código <> RegistroOriginal.Proveedor.Código Then
				Sentencia = "UPDATE coopes SET "
				If Código <> RegistroOriginal.Código Then
					Sentencia &= "copes_cod=@copes_cod,"
				End If
				If Nombre <> RegistroOriginal.Nombre Then
					Sentencia &= "copes_nom=@copes_nom,"
				End If
				If Cliente.Código <> RegistroOriginal.Cliente.Código Then
					Sentencia &= "copes_cli=@copes_cli,"
				End If
				If Proveedor.Código <> RegistroOriginal.Proveedor.Código Then
					Sentencia &= "copes_pro=@copes_pro,"
				End If
				Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
				' The key comes from the suffixed original parameters, so the stored row is still
				' found when Código itself was changed.
				Sentencia &= " WHERE copes_cod=@copes_cod" & ZenriTor.JALRINIX.Database.SufijoOriginal
			End If

			Return Sentencia
		End Function
		#End Region

		#Region "Acceso a datos"
		''' <summary>
		''' Returns the number of rows read. Each row overwrites the fields and the snapshot, so
		''' with several rows the object ends up holding the last one. With no rows the object is
		''' left unchanged and 0 is returned.
		''' </summary>
		Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
			RaiseEvent EstatusChanged("")

			Dim Registros As Integer = 0
			Dim Sentencia As String = GetSentenciaSelect(ListaCampos, Parámetros)
			Dim Conexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			Dim Comando As New MySqlCommand(Sentencia, Conexión)
			Dim Lector As MySqlDataReader = Nothing

			Try
				Conexión.Open()
				' CloseConnection closes the connection along with the reader; Finally also
				' disposes the connection in case the reader was never opened.
				Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)
				While Lector.Read
					FillRecordFromDataReader(Lector)
					InicializaRegistro()
					Registros += 1
				End While
			Catch ex As MySqlException
				RaiseEvent EstatusChanged("")
				Throw ex
			Catch ex As Exception
				RaiseEvent EstatusChanged("")
				Throw ex
			Finally
				If Lector IsNot Nothing Then
					Lector.Close()
				End If
				If Comando IsNot Nothing Then
					Comando.Dispose()
				End If
				If Conexión IsNot Nothing Then
					Conexión.Dispose()
				End If
			End Try

			RaiseEvent EstatusChanged(My.Resources.Cadenas.CadenaVacía)
			Return Registros
		End Function

		''' <summary>
		''' A NULL column leaves the existing field value as it was. Each non-null client or
		''' supplier code triggers a separate query through that record's own FillRecord while this
		''' reader is still open.
		''' </summary>
		Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
			If Not IsDBNull(DataReader("copes_cod")) Then
				Código = CStr(DataReader("copes_cod"))
			End If
			If Not IsDBNull(DataReader("copes_nom")) Then
				Nombre = CStr(DataReader("copes_nom"))
			End If
			If Not IsDBNull(DataReader("copes_cli")) Then
				Cliente.FillRecord(New Parámetros() With {.Where = "vcli_cod=@Cliente", .Valores = New Dictionary(Of String, Object) From {{"@Cliente", DataReader("copes_cli")}}})
			End If
			If Not IsDBNull(DataReader("copes_pro")) Then
				Proveedor.FillRecord(New Parámetros() With {.Where = "cpro_cod=@Proveedor", .Valores = New Dictionary(Of String, Object) From {{"@Proveedor", DataReader("copes_pro")}}})
			End If
		End Sub

		Public Function AddRecord() As Integer
			RaiseEvent EstatusChanged("")

			Dim Registros As Integer = 0
			Dim Sentencia As String = My.Resources.Cadenas.CadenaVacía
			Dim Conexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			Dim Transacción As MySqlTransaction = Nothing
			' The command is built before the connection opens; its text is assigned only after
			' the transaction has begun.
			Dim Comando As New MySqlCommand(Sentencia, Conexión, Transacción)

			Try
				Conexión.Open()
				Transacción = Conexión.BeginTransaction
				Sentencia = GetSentenciaInsert()
				' If the statement is empty, the transaction is rolled back and 0 is returned.
				If Sentencia <> My.Resources.Cadenas.CadenaVacía Then
					Comando.CommandText = Sentencia
					Comando.Parameters.Clear()
					AddParámetros(Comando, Me, My.Resources.Cadenas.CadenaVacía)
					Registros = Comando.ExecuteNonQuery
					Transacción.Commit()
					' The snapshot is taken only after the commit, so a failed insert leaves
					' RegistroOriginal as it was.
					InicializaRegistro()
				Else
					Transacción.Rollback()
				End If
			Catch ex As MySqlException
				If Transacción IsNot Nothing Then
					Transacción.Rollback()
				End If
				RaiseEvent EstatusChanged("")
				Throw ex
			Catch ex As Exception
				If Transacción IsNot Nothing Then
					Transacción.Rollback()
				End If
				RaiseEvent EstatusChanged("")
				Throw ex
			Finally
				If Comando IsNot Nothing Then
					Comando.Dispose()
				End If
				If Transacción IsNot Nothing Then
					Transacción.Dispose()
				End If
				If Conexión IsNot Nothing Then
					Conexión.Dispose()
				End If
			End Try

			RaiseEvent EstatusChanged(My.Resources.Cadenas.CadenaVacía)
			Return Registros
		End Function

		Public Function UpdateRecord() As Integer
			RaiseEvent EstatusChanged("")

			Dim Registros As Integer = 0
			Dim Sentencia As String = My.Resources.Cadenas.CadenaVacía
			Dim Conexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			Dim Transacción As MySqlTransaction = Nothing
			Dim Comando As New MySqlCommand(Sentencia, Conexión, Transacción)

			Try
				Conexión.Open()
				Transacción = Conexión.BeginTransaction
				' An empty statement means nothing changed. The Else branch then rolls back and
				' returns 0 without touching the row.
				Sentencia = GetSentenciaUpdate()
				If Sentencia <> My.Resources.Cadenas.CadenaVacía Then
					Comando.CommandText = Sentencia
					Comando.Parameters.Clear()
					' Original values are bound with the suffix for the WHERE key, and current
					' values are bound without it for the SET clause. Both sets are bound
					' regardless of which fields the statement actually assigns.
					AddParámetros(Comando, RegistroOriginal, ZenriTor.JALRINIX.Database.SufijoOriginal)
					AddParámetros(Comando, Me, My.Resources.Cadenas.CadenaVacía)
					Registros = Comando.ExecuteNonQuery
					Transacción.Commit()
					InicializaRegistro()
				Else
					Transacción.Rollback()
				End If
			Catch ex As MySqlException
				If Transacción IsNot Nothing Then
					Transacción.Rollback()
				End If
				RaiseEvent EstatusChanged("")
				Throw ex
			Catch ex As Exception
				If Transacción IsNot Nothing Then
					Transacción.Rollback()
				End If
				RaiseEvent EstatusChanged("")
				Throw ex
			Finally
				If Comando IsNot Nothing Then
					Comando.Dispose()
				End If
				If Transacción IsNot Nothing Then
					Transacción.Dispose()
				End If
				If Conexión IsNot Nothing Then
					Conexión.Dispose()
				End If
			End Try

			RaiseEvent EstatusChanged(My.Resources.Cadenas.CadenaVacía)
			Return Registros
		End Function

		Public Function DeleteRecord() As Integer
			RaiseEvent EstatusChanged("")

			Dim Registros As Integer = 0
			Dim Sentencia As String = GetSentenciaDelete()

			If Sentencia <> My.Resources.Cadenas.CadenaVacía Then
				Dim Conexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
				Dim Transacción As MySqlTransaction = Nothing
				Dim Comando As New MySqlCommand(Sentencia, Conexión, Transacción)

				' Parameters are bound before the connection opens; the statement references only
				' @copes_cod.
				Comando.Parameters.Clear()
				AddParámetros(Comando, Me, My.Resources.Cadenas.CadenaVacía)

				Try
					Conexión.Open()
					Transacción = Conexión.BeginTransaction
					Registros = Comando.ExecuteNonQuery
					' RegistroOriginal is not reset after a delete, so the object keeps the
					' removed row's values.
					Transacción.Commit()
				Catch ex As MySqlException
					If Transacción IsNot Nothing Then
						Transacción.Rollback()
					End If
					RaiseEvent EstatusChanged("")
					Throw ex
				Catch ex As Exception
					If Transacción IsNot Nothing Then
						Transacción.Rollback()
					End If
					RaiseEvent EstatusChanged("")
					Throw ex
				Finally
					If Comando IsNot Nothing Then
						Comando.Dispose()
					End If
					If Transacción IsNot Nothing Then
						Transacción.Dispose()
					End If
					If Conexión IsNot Nothing Then
						Conexión.Dispose()
					End If
				End Try
			End If

			RaiseEvent EstatusChanged(My.Resources.Cadenas.CadenaVacía)
			Return Registros
		End Function
		#End Region

	End Class
End Namespace
