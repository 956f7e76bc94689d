' Maps one row of the venven table onto this object and reads, inserts, updates and deletes it
' through MySQL commands. FillRecord loads fields from a data reader and then snapshots them into
' RegistroOriginal through InicializaRegistro and Clonar. GetSentenciaUpdate compares the live
' fields against that snapshot to build the SET list. AddParámetros binds the @vven_* parameters
' used by the insert, update and delete texts, so the parameter names here and in those SQL
' strings must stay in step. Each operation opens its own connection and transaction, commits, and
' on failure rolls back, raises EstatusChanged and rethrows.
Imports ZenriTor
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Ventas.Vendedores

	''' <summary>
	''' Clase para la gestión de datos de un registro de una tabla de la base de datos.
	''' </summary>
	Public Class Registro : Inherits Estructura
#Region "Eventos/Delegados"
		''' <summary>
		''' Raised when each operation starts, again just before an exception is rethrown, and once
		''' more on normal completion.
		''' </summary>
		Public Event EstatusChanged(ByVal Estatus As String)
#End Region
#Region "Propiedades"
		''' <summary>
		''' Snapshot of the last loaded or saved state, used to detect changes and to locate the row
		''' during an update. The constructor leaves it Nothing, and GetSentenciaUpdate dereferences
		''' it, so FillRecord, AddRecord or InicializaRegistro must run before an update.
		''' </summary>
		Public Property RegistroOriginal As Registro
#End Region
#Region "Constructores"
		''' <summary>
		''' Starts every string field and the address from defined values, so comparisons and
		''' parameter binding never see an unset field on a fresh record.
		''' </summary>
		Public Sub New()
			MyBase.New
			Código = Cadena.Vacía
			Nombre = Cadena.Vacía
			Domicilio = New ZenriTor.JALRINIX.Bases.Templates.Domicilio
			Teléfono1 = Cadena.Vacía
			Teléfono2 = Cadena.Vacía
			SucursalParaAplicaciones = Cadena.Vacía
			ContraseñaParaAplicaciones = Cadena.Vacía
		End Sub
#End Region
#Region "Funciones/Rutinas"
		''' <summary>
		''' Returns the code that follows the one read, upper-cased. Any exception is passed on to
		''' the caller.
		''' </summary>
		Public Shared Function GetSiguienteCódigo() As String
			' Función para obtener el siguiente registro.
			Dim Siguiente As String = Cadena.Vacía
			' A separate instance is used, so reading the last row does not overwrite the fields
			' or snapshot of any caller's record.
			Dim Registro As New Registro
			Try
				' Sorting by code in descending order and keeping one row leaves only the greatest
				' code. If the table is empty, no row is read and Código stays at the
				' constructor's Cadena.Vacía, which is then passed to GetSiguienteFolio.
				Registro.FillRecord(New Core.Database.Parámetros With
									{
										.OrderBy = "vven_cod DESC",
										.NúmeroRegistros = 1
									})
				Siguiente = Registro.Código
				Siguiente = Core.Funciones.Folios.GetSiguienteFolio(Siguiente, True)
			Catch excepción As MySql.Data.MySqlClient.MySqlException
				Throw excepción
			Catch excepción As Exception
				Throw excepción
			End Try
			Return Siguiente.ToUpper
		End Function

		''' <summary>
		''' Destino is ByRef and is replaced by a new instance, so the caller's variable ends up
		''' pointing to a fresh copy and the object it held before is left untouched. The copy's own
		''' RegistroOriginal is not set. Copying of the address is delegated to Domicilio.Clonar.
		''' </summary>
		Public Sub Clonar(ByRef Destino As Registro)
			Destino = New Registro
			With Destino
				.Código = Código
				.Nombre = Nombre
				Domicilio.Clonar(.Domicilio)
				.Teléfono1 = Teléfono1
				.Teléfono2 = Teléfono2
				.SucursalParaAplicaciones = SucursalParaAplicaciones
				.ContraseñaParaAplicaciones = ContraseñaParaAplicaciones
			End With
		End Sub

		''' <summary>
		''' Passing the RegistroOriginal property ByRef makes VB write the new copy back into the
		''' property after Clonar returns. This is how the snapshot is refreshed after a load, an
		''' insert or an update.
		''' </summary>
		Public Sub InicializaRegistro()
			Clonar(RegistroOriginal)
		End Sub

		''' <summary>
		''' Each Campo must match an alias produced by GetSentenciaSelectForFindRecord's default
		''' field list. As in that list, the application branch and password are left out.
		''' </summary>
		Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
			Return New List(Of Core.Database.Bases.Columna) From
				{
					New Core.Database.Bases.Columna With {.Texto = "Código", .Campo = "Código", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "Nombre", .Campo = "Nombre", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "Calle", .Campo = "Calle", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "NúmeroExterior", .Campo = "NúmeroExterior", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "NúmeroInterior", .Campo = "NúmeroInterior", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "Colonia", .Campo = "Colonia", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "CódigoPostal", .Campo = "CódigoPostal", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "Ciudad", .Campo = "Ciudad", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "Municipio", .Campo = "Municipio", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "Estado", .Campo = "Estado", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "País", .Campo = "País", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "Teléfono1", .Campo = "Teléfono1", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
					New Core.Database.Bases.Columna With {.Texto = "Teléfono2", .Campo = "Teléfono2", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía}
				}
		End Function

		''' <summary>
		''' Sufijo is appended to every parameter name, so one command can carry the same record
		''' twice. UpdateRecord binds the original record with EstructuraGlobal.Sufijo_Original and
		''' the current record with no suffix.
		''' </summary>
		Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
			With Objeto
				MySqlComando.Parameters.AddWithValue("@vven_cod" & Sufijo, .Código)
				MySqlComando.Parameters.AddWithValue("@vven_nom" & Sufijo, .Nombre)
				With .Domicilio
					MySqlComando.Parameters.AddWithValue("@vven_cal" & Sufijo, .Calle)
					MySqlComando.Parameters.AddWithValue("@vven_num_ext" & Sufijo, .NúmeroExterior)
					MySqlComando.Parameters.AddWithValue("@vven_num_int" & Sufijo, .NúmeroInterior)
					MySqlComando.Parameters.AddWithValue("@vven_col" & Sufijo, .Colonia)
					MySqlComando.Parameters.AddWithValue("@vven_cp" & Sufijo, .CódigoPostal)
					MySqlComando.Parameters.AddWithValue("@vven_ciu" & Sufijo, .Ciudad)
					MySqlComando.Parameters.AddWithValue("@vven_mun" & Sufijo, .Municipio)
					MySqlComando.Parameters.AddWithValue("@vven_est" & Sufijo, .Estado)
					MySqlComando.Parameters.AddWithValue("@vven_pai" & Sufijo, .País)
				End With
				MySqlComando.Parameters.AddWithValue("@vven_tel1" & Sufijo, .Teléfono1)
				MySqlComando.Parameters.AddWithValue("@vven_tel2" & Sufijo, .Teléfono2)
				' This assigns to the record passed in, not to a local copy, so its
				' SucursalParaAplicaciones becomes Nothing after binding. VB's string equality
				' treats Nothing and an empty string as equal, so later comparisons in
				' GetSentenciaUpdate are unaffected.
				If .SucursalParaAplicaciones = Cadena.Vacía Then
					.SucursalParaAplicaciones = Nothing
				End If
				MySqlComando.Parameters.AddWithValue("@vven_app_suc" & Sufijo, .SucursalParaAplicaciones)
				MySqlComando.Parameters.AddWithValue("@vven_app_pas" & Sufijo, .ContraseñaParaAplicaciones)
			End With
		End Sub

		''' <summary>
		''' The default list names all fifteen columns that FillRecordFromDataReader looks up. A
		''' narrower list would make those reader lookups fail on the missing columns.
		''' </summary>
		Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "vven_cod,vven_nom,vven_cal,vven_num_ext,vven_num_int,vven_col,vven_cp,vven_ciu,vven_mun,vven_est,vven_pai,vven_tel1,vven_tel2,vven_app_suc,vven_app_pas", Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
			Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM venven", Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
		End Function

		''' <summary>
		''' The AS aliases are the names the find-record grid columns refer to through
		''' Columna.Campo.
		''' </summary>
		Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "vven_cod AS Código,vven_nom AS Nombre,vven_cal AS Calle,vven_num_ext AS NúmeroExterior,vven_num_int AS NúmeroInterior,vven_col AS Colonia,vven_cp AS CódigoPostal,vven_ciu AS Ciudad,vven_mun AS Municipio,vven_est AS Estado,vven_pai AS País,vven_tel1 AS Teléfono1,vven_tel2 AS Teléfono2", Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
			Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForFindRecord & " FROM venven", Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
		End Function

		Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
			Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForReports & " FROM venven", Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
		End Function

		Public Shared Function GetSentenciaInsert() As String
			' The VALUES placeholders are positional, so ListaCampos must name the same fifteen
			' columns in this same order.
			Return "INSERT INTO venven (" & ListaCampos & ") VALUES (@vven_cod,@vven_nom,@vven_cal,@vven_num_ext,@vven_num_int,@vven_col,@vven_cp,@vven_ciu,@vven_mun,@vven_est,@vven_pai,@vven_tel1,@vven_tel2,@vven_app_suc,@vven_app_pas);"
		End Function

		Public Shared Function GetSentenciaDelete() As String
			' Keyed by the unsuffixed code, so the delete targets the current Código. If the code
			' was edited but not saved, it looks for the new code, not the loaded one.
			Return "DELETE FROM venven WHERE vven_cod=@vven_cod;"
		End Function

		Public Function GetSentenciaUpdate() As String
			Dim Sentencia As String = Cadena.Vacía
			' Returns Cadena.Vacía when no field differs from the snapshot; UpdateRecord treats
			' that as nothing to do. For example, if only Nombre and Teléfono1 changed, the result
			' is "UPDATE venven SET vven_nom=@vven_nom,vven_tel1=@vven_tel1 WHERE
			' vven_cod=@vven_cod" followed by the original suffix and a semicolon.
			If Código <> RegistroOriginal.Código OrElse
				Nombre <> RegistroOriginal.Nombre OrElse
				Domicilio.Calle <> RegistroOriginal.Domicilio.Calle OrElse
				Domicilio.NúmeroExterior <> RegistroOriginal.Domicilio.NúmeroExterior OrElse
				Domicilio.NúmeroInterior <> RegistroOriginal.Domicilio.NúmeroInterior OrElse
				Domicilio.Colonia <> RegistroOriginal.Domicilio.Colonia OrElse
				Domicilio.CódigoPostal <> RegistroOriginal.Domicilio.CódigoPostal OrElse
				Domicilio.Ciudad <> RegistroOriginal.Domicilio.Ciudad OrElse
				Domicilio.Municipio <> RegistroOriginal.Domicilio.Municipio OrElse
				Domicilio.Estado <> RegistroOriginal.Domicilio.Estado OrElse
				Domicilio.País <> RegistroOriginal.Domicilio.País OrElse
				Teléfono1 <> RegistroOriginal.Teléfono1 OrElse
				Teléfono2 <> RegistroOriginal.Teléfono2 OrElse
				SucursalParaAplicaciones <> RegistroOriginal.SucursalParaAplicaciones OrElse
				ContraseñaParaAplicaciones <> RegistroOriginal.ContraseñaParaAplicaciones Then
				Sentencia = "UPDATE venven SET "
				If Código <> RegistroOriginal.Código Then
					Sentencia &= "vven_cod=@vven_cod,"
				End If
				If Nombre <> RegistroOriginal.Nombre Then
					Sentencia &= "vven_nom=@vven_nom,"
				End If
				If Domicilio.Calle <> RegistroOriginal.Domicilio.Calle Then
					Sentencia &= "vven_cal=@vven_cal,"
				End If
				If Domicilio.NúmeroExterior <> RegistroOriginal.Domicilio.NúmeroExterior Then
					Sentencia &= "vven_num_ext=@vven_num_ext,"
				End If
				If Domicilio.NúmeroInterior <> RegistroOriginal.Domicilio.NúmeroInterior Then
					Sentencia &= "vven_num_int=@vven_num_int,"
				End If
				If Domicilio.Colonia <> RegistroOriginal.Domicilio.Colonia Then
					Sentencia &= "vven_col=@vven_col,"
				End If
				If Domicilio.CódigoPostal <> RegistroOriginal.Domicilio.CódigoPostal Then
					Sentencia &= "vven_cp=@vven_cp,"
				End If
				If Domicilio.Ciudad <> RegistroOriginal.Domicilio.Ciudad Then
					Sentencia &= "vven_ciu=@vven_ciu,"
				End If
				If Domicilio.Municipio <> RegistroOriginal.Domicilio.Municipio Then
					Sentencia &= "vven_mun=@vven_mun,"
				End If
				If Domicilio.Estado <> RegistroOriginal.Domicilio.Estado Then
					Sentencia &= "vven_est=@vven_est,"
				End If
				If Domicilio.País <> RegistroOriginal.Domicilio.País Then
					Sentencia &= "vven_pai=@vven_pai,"
				End If
				If Teléfono1 <> RegistroOriginal.Teléfono1 Then
					Sentencia &= "vven_tel1=@vven_tel1,"
				End If
				If Teléfono2 <> RegistroOriginal.Teléfono2 Then
					Sentencia &= "vven_tel2=@vven_tel2,"
				End If
				If SucursalParaAplicaciones <> RegistroOriginal.SucursalParaAplicaciones Then
					Sentencia &= "vven_app_suc=@vven_app_suc,"
				End If
				If ContraseñaParaAplicaciones <> RegistroOriginal.ContraseñaParaAplicaciones Then
					Sentencia &= "vven_app_pas=@vven_app_pas,"
				End If
				' The outer test guarantees that at least one clause was appended, and each clause
				' ends in a comma. Dropping the last character therefore always removes exactly
				' that trailing comma.
				Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
				' The WHERE clause uses the original record's suffixed code, so the row is still
				' found when the code itself is among the changed columns.
				Sentencia &= " WHERE vven_cod=@vven_cod" & EstructuraGlobal.Sufijo_Original & ";"
			End If
			Return Sentencia
		End Function

		''' <summary>
		''' Returns the number of rows read. Each row overwrites the fields and refreshes the
		''' snapshot, so with several rows the record ends up holding the last one. With zero rows,
		''' the fields and RegistroOriginal are left as they were and 0 is returned.
		''' </summary>
		Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
			RaiseEvent EstatusChanged("")
			Dim Registros As Integer = 0
			' The inherited ListaCampos is used here instead of this function's default, so it
			' must include every column that FillRecordFromDataReader reads.
			Dim Sentencia As String = GetSentenciaSelect(ListaCampos, Parámetros)
			Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
			Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, Conexión)
			Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
			Try
				Conexión.Open()
				' CloseConnection closes the connection when the reader is closed in Finally, and
				' the connection is disposed there as well.
				DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)
				While DataReader.Read
					FillRecordFromDataReader(DataReader)
					' The snapshot is taken right after each row is read, so a later
					' GetSentenciaUpdate compares against database values, not against edits made
					' before the load.
					InicializaRegistro()
					Registros += 1
				End While
			Catch excepción As MySql.Data.MySqlClient.MySqlException
				RaiseEvent EstatusChanged("")
				Throw excepción
			Catch excepción As Exception
				RaiseEvent EstatusChanged("")
				Throw excepción
			Finally
				If DataReader IsNot Nothing Then
					DataReader.Close()
				End If
				If Comando IsNot Nothing Then
					Comando.Dispose()
				End If
				If Conexión IsNot Nothing Then Conexión.Dispose()
			End Try
			' Reached only on success; the error paths raise their own event and then rethrow.
			RaiseEvent EstatusChanged(Cadena.Vacía)
			Return Registros
		End Function

		''' <summary>
		''' A NULL column leaves the matching field unchanged, so reusing an instance can carry a
		''' value over from an earlier row or from an edit.
		''' </summary>
		Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
			If Not IsDBNull(DataReader("vven_cod")) Then
				Código = CStr(DataReader("vven_cod"))
			End If
			If Not IsDBNull(DataReader("vven_nom")) Then
				Nombre = CStr(DataReader("vven_nom"))
			End If
			With Domicilio
				If Not IsDBNull(DataReader("vven_cal")) Then
					.Calle = CStr(DataReader("vven_cal"))
				End If
				If Not IsDBNull(DataReader("vven_num_ext")) Then
					.NúmeroExterior = CStr(DataReader("vven_num_ext"))
				End If
				If Not IsDBNull(DataReader("vven_num_int")) Then
					.NúmeroInterior = CStr(DataReader("vven_num_int"))
				End If
				If Not IsDBNull(DataReader("vven_col")) Then
					.Colonia = CStr(DataReader("vven_col"))
				End If
				If Not IsDBNull(DataReader("vven_cp")) Then
					.CódigoPostal = CStr(DataReader("vven_cp"))
				End If
				If Not IsDBNull(DataReader("vven_ciu")) Then
					.Ciudad = CStr(DataReader("vven_ciu"))
				End If
				If Not IsDBNull(DataReader("vven_mun")) Then
					.Municipio = CStr(DataReader("vven_mun"))
				End If
				If Not IsDBNull(DataReader("vven_est")) Then
					.Estado = CStr(DataReader("vven_est"))
				End If
				If Not IsDBNull(DataReader("vven_pai")) Then
					.País = CStr(DataReader("vven_pai"))
				End If
			End With
			If Not IsDBNull(DataReader("vven_tel1")) Then
				Teléfono1 = CStr(DataReader("vven_tel1"))
			End If
			If Not IsDBNull(DataReader("vven_tel2")) Then
				Teléfono2 = CStr(DataReader("vven_tel2"))
			End If
			If Not IsDBNull(DataReader("vven_app_suc")) Then
				SucursalParaAplicaciones = CStr(DataReader("vven_app_suc"))
			End If
			If Not IsDBNull(DataReader("vven_app_pas")) Then
				ContraseñaParaAplicaciones = CStr(DataReader("vven_app_pas"))
			End If
		End Sub

		''' <summary>
		''' Returns the row count reported by the insert.
		''' </summary>
		Public Function AddRecord() As Integer
			RaiseEvent EstatusChanged("")
			Dim Registros As Integer = 0
			Dim Sentencia As String = Cadena.Vacía
			Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
			Dim Transacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
			Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, Conexión, Transacción)
			Try
				Conexión.Open()
				Transacción = Conexión.BeginTransaction
				Sentencia = GetSentenciaInsert()
				If Sentencia <> Cadena.Vacía Then
					Comando.CommandText = Sentencia
					Comando.Parameters.Clear()
					' Binds the current values with no suffix, matching the placeholders in
					' GetSentenciaInsert.
					AddParámetros(Comando, Me, Cadena.Vacía)
					Registros = Comando.ExecuteNonQuery
					Transacción.Commit()
					' Refreshing the snapshot after the commit lets a following UpdateRecord
					' compare against the values just saved.
					InicializaRegistro()
				Else
					Transacción.Rollback()
				End If
			Catch excepción As MySql.Data.MySqlClient.MySqlException
				If Transacción IsNot Nothing Then
					Transacción.Rollback()
				End If
				RaiseEvent EstatusChanged("")
				Throw excepción
			Catch excepción As Exception
				If Transacción IsNot Nothing Then
					Transacción.Rollback()
				End If
				RaiseEvent EstatusChanged("")
				Throw excepción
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
			RaiseEvent EstatusChanged(Cadena.Vacía)
			Return Registros
		End Function

		''' <summary>
		''' Returns the number of rows affected. It returns 0 without touching the table when
		''' GetSentenciaUpdate finds no changes.
		''' </summary>
		Public Function UpdateRecord() As Integer
			RaiseEvent EstatusChanged("")
			Dim Registros As Integer = 0
			Dim Sentencia As String = Cadena.Vacía
			Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
			Dim Transacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
			Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, Conexión, Transacción)
			Try
				Conexión.Open()
				Transacción = Conexión.BeginTransaction
				' An empty text means no field changed, so the transaction is rolled back and
				' Registros stays 0.
				Sentencia = GetSentenciaUpdate()
				If Sentencia <> Cadena.Vacía Then
					Comando.CommandText = Sentencia
					Comando.Parameters.Clear()
					' The snapshot is bound first under the original suffix for the WHERE clause,
					' and the live values are bound unsuffixed for SET. Every parameter is bound
					' even when the SET list uses only some of them.
					AddParámetros(Comando, RegistroOriginal, EstructuraGlobal.Sufijo_Original)
					AddParámetros(Comando, Me, Cadena.Vacía)
					Registros = Comando.ExecuteNonQuery
					Transacción.Commit()
					' After the commit the snapshot matches what was written, so calling
					' UpdateRecord again with no further edits builds an empty statement.
					InicializaRegistro()
				Else
					Transacción.Rollback()
				End If
			Catch excepción As MySql.Data.MySqlClient.MySqlException
				If Transacción IsNot Nothing Then
					Transacción.Rollback()
				End If
				RaiseEvent EstatusChanged("")
				Throw excepción
			Catch excepción As Exception
				If Transacción IsNot Nothing Then
					Transacción.Rollback()
				End If
				RaiseEvent EstatusChanged("")
				Throw excepción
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
			RaiseEvent EstatusChanged(Cadena.Vacía)
			Return Registros
		End Function

		''' <summary>
		''' Returns the number of rows deleted, which is 0 when no row has the current code.
		''' RegistroOriginal is left as it was.
		''' </summary>
		Public Function DeleteRecord() As Integer
			RaiseEvent EstatusChanged("")
			Dim Registros As Integer = 0
			Dim Sentencia As String = GetSentenciaDelete()
			If Sentencia <> Cadena.Vacía Then
				Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
				Dim Transacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
				Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, Conexión, Transacción)
				Comando.Parameters.Clear()
				' Parameters are bound before the connection opens. The delete uses only
				' @vven_cod, but the full set is bound.
				AddParámetros(Comando, Me, Cadena.Vacía)
				Try
					Conexión.Open()
					Transacción = Conexión.BeginTransaction
					Registros = Comando.ExecuteNonQuery
					Transacción.Commit()
				Catch excepción As MySql.Data.MySqlClient.MySqlException
					If Transacción IsNot Nothing Then
						Transacción.Rollback()
					End If
					RaiseEvent EstatusChanged("")
					Throw excepción
				Catch excepción As Exception
					If Transacción IsNot Nothing Then
						Transacción.Rollback()
					End If
					RaiseEvent EstatusChanged("")
					Throw excepción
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
			' Also raised when the delete text is empty, in which case no connection is opened.
			RaiseEvent EstatusChanged(Cadena.Vacía)
			Return Registros
		End Function
#End Region

	End Class

End Namespace
