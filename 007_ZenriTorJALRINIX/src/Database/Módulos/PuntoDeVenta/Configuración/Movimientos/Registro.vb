' Loads and saves point-of-sale movement-type configuration records. Colección fills itself from
' one select and takes a copy of each loaded Registro. It later writes every changed element, plus
' any changed special-parameters text, in a single transaction, and retakes the copies only after
' the commit. Estructura holds the table name, the column lists in plain, aliased and report
' forms, and the properties those columns fill.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.PuntoDeVenta.Configuración.Movimientos
	Public Class Colección : Inherits List(Of Registro)

#Region "Eventos"

		Public Event EstatusChanged(Estatus As String)

#End Region

#Region "Métodos"

		''' <summary>
		''' The collection is cleared first, then each row becomes a new Registro whose copy is
		''' taken at once, so no element counts as changed. Returns Count, which is 0 when nothing
		''' matches.
		''' </summary>
		Public Overloads Function FillRecords(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
			RaiseEvent EstatusChanged(SentenciasSistema.FillRecords)
			Dim RegistrosLeídos As Integer = 0
			Me.Clear()
			Dim Sentencia As String = Registro.GetSentenciaSelect(SentenciasSistema.CamposFillRecords, Parámetros)
			Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
			Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
			Dim MySqlLector As MySqlDataReader = Nothing
			Try
				MySqlConexión.Open()
				MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
				Do While MySqlLector.Read
					Dim Elemento As New Registro : Elemento.FillRecordFromDataReader(MySqlLector)
					Elemento.InicializaRegistro() : Me.Add(Elemento)
				Loop
				RegistrosLeídos = Me.Count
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
				If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
			End Try
			RaiseEvent EstatusChanged("")
			Return (RegistrosLeídos)
		End Function

		''' <summary>
		''' An empty collection returns 0 without connecting. One command and one transaction serve
		''' every element, so parameters are cleared before each element to avoid repeated names. An
		''' element with an empty update text sends no statement, but its special parameters are
		''' still compared and saved.
		''' </summary>
		Public Function UpdateRecords() As Integer
			RaiseEvent EstatusChanged(SentenciasSistema.UpdateRecords)
			Dim RegistrosAfectados As Integer = 0
			Dim Sentencia As String = ""
			If (Me.Count > 0) Then
				Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
				Dim MySqlTransacción As MySqlTransaction = Nothing
				Dim MySqlComando As MySqlCommand = Nothing
				Try
					MySqlConexión.Open() : MySqlTransacción = MySqlConexión.BeginTransaction
					MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
					For Each Elemento As Registro In Me
						Sentencia = Elemento.GetSentenciaUpdate()
						If (Sentencia <> "") Then
							MySqlComando.Parameters.Clear()
							Registro.AddParámetros(MySqlComando, Elemento.RegistroOriginal, Comunes.Sufijos.Original)
							Registro.AddParámetros(MySqlComando, Elemento)
							MySqlComando.CommandText = Sentencia
							RegistrosAfectados += MySqlComando.ExecuteNonQuery()
						End If
						' Special parameters are compared as text with the copy's text. When they
						' differ, they are saved under this table's parameter catalogue keyed by
						' the element's Código. Their row count is not added to the return value.
						If (Elemento.ParámetrosEspeciales.Parámetros <> Elemento.RegistroOriginal.ParámetrosEspeciales.Parámetros) Then
							With Elemento.ParámetrosEspeciales
								.Catálogo = TablasPuntoDeVentaConfiguracionMovimientosParámetros
								.Código = Elemento.Código
								.AddRecord(True)
							End With
						End If
					Next
					' Copies are retaken only after the commit. If any element fails, the whole
					' batch rolls back and every element keeps its pending changes.
					MySqlTransacción.Commit()
					For Each Elemento As Registro In Me
						Elemento.InicializaRegistro()
					Next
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

	Public Class Estructura

#Region "Constantes"

		''' <summary>
		''' Every list constant below names the same six columns in the same order.
		''' </summary>
		Public Const TableName As String = "pvtacfgmov"

		Public Const ListaCampos As String = "pvcm_adi_art,pvcm_adi_imp,pvcm_cod,pvcm_nom,pvcm_sol_cli,pvcm_sol_nom"

		''' <summary>
		''' The output names match the property names, so result columns line up with the fields
		''' they fill. The report list prefixes them with TipoMovimiento_ instead.
		''' </summary>
		Public Const ListaCamposForFindRecord As String = "pvcm_adi_art AS ArtículoAdicional,pvcm_adi_imp AS ImporteAdicional,pvcm_cod AS Código,pvcm_nom AS Nombre,pvcm_sol_cli AS SolicitarCliente,pvcm_sol_nom AS SolicitarNombre"

		Public Const ListaCamposForReports As String = "pvcm_adi_art AS TipoMovimiento_ArtículoAdicional,pvcm_adi_imp AS TipoMovimiento_ImporteAdicional,pvcm_cod AS TipoMovimiento_Código,pvcm_nom AS TipoMovimiento_Nombre,pvcm_sol_cli AS TipoMovimiento_SolicitarCliente,pvcm_sol_nom AS TipoMovimiento_SolicitarNombre"

		''' <summary>
		''' The WithAlias variants hold the literal token [Alias] both as the column prefix and as
		''' the prefix of the output names.
		''' </summary>
		Public Const ListaCamposWithAlias As String = "[Alias].pvcm_adi_art,[Alias].pvcm_adi_imp,[Alias].pvcm_cod,[Alias].pvcm_nom,[Alias].pvcm_sol_cli,[Alias].pvcm_sol_nom"

		Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].pvcm_adi_art AS [Alias]_ArtículoAdicional,[Alias].pvcm_adi_imp AS [Alias]_ImporteAdicional,[Alias].pvcm_cod AS [Alias]_Código,[Alias].pvcm_nom AS [Alias]_Nombre,[Alias].pvcm_sol_cli AS [Alias]_SolicitarCliente,[Alias].pvcm_sol_nom AS [Alias]_SolicitarNombre"

		Public Const ListaCamposForReportsWithAlias As String = "[Alias].pvcm_adi_art AS [Alias]_TipoMovimiento_ArtículoAdicional,[Alias].pvcm_adi_imp AS [Alias]_TipoMovimiento_ImporteAdicional,[Alias].pvcm_cod AS [Alias]_TipoMovimiento_Código,[Alias].pvcm_nom AS [Alias]_TipoMovimiento_Nombre,[Alias].pvcm_sol_cli AS [Alias]_TipoMovimiento_SolicitarCliente,[Alias].pvcm_sol_nom AS [Alias]_TipoMovimiento_SolicitarNombre"

#End Region

#Region "Propiedades"

		Public Property ArtículoAdicional As String

		Public Property ImporteAdicional As Decimal

		''' <summary>
		''' As a Short, codes range from -32768 to 32767.
		''' </summary>
		Public Property Código As Short

		Public Property Nombre As String

		Public Property SolicitarCliente As Boolean

		Public Property SolicitarNombre As Boolean

		''' <summary>
		''' Its Parámetros text is compared with the copy's by UpdateRecords and is saved separately
		''' from the row.
		''' </summary>
		Public Property ParámetrosEspeciales As Comunes.ParámetrosEspeciales.Registro

#End Region

	End Class

End Namespace
