' Models one row of the plantillas table, a template code read as an integer and cast to
' TipoPlantillasEnum plus its text content, and reads or saves that row over its own MySQL
' connection with the same EstatusChanged reporting as the other records. RegistroOriginal holds
' the values last read or saved. GetSentenciaUpdate compares against it to set only the changed
' fields, and UpdateRecord binds both the original and the current values, inserting instead when
' the update affects no row. InicializaRegistro must have run, through FillRecord or a collection
' fill, before UpdateRecord is called.
Namespace Database.Módulos.Comunes.Plantillas
Public Class Registro
	Inherits ZenriTor.JALRINIX.Database.Módulos.Comunes.Plantillas.Estructura
	
	Public Event EstatusChanged(ByVal Estatus As String)
	
	Private _RegistroOriginal As Registro
	
#Region "Propiedades"
	Public Property RegistroOriginal() As Registro
		Get
			Return Me._RegistroOriginal
		End Get
		Set
			Me._RegistroOriginal = Value
		End Set
	End Property
#End Region

#Region "Constructoras"
	Public Sub New()
		MyBase.New
		
		' New records default to the Cotización3 template type with hen content.
		Me.Código = ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoPlantillasEnum.Cotización3
		Me.Contenido = My.Resources.Cadenas.hen
	End Sub
#End Region

#Region "Métodos"
	''' <summary>
	''' Always builds a new object for Destino, so InicializaRegistro never alters a snapshot held
	''' elsewhere.
	''' </summary>
	Public Sub Clonar(ByRef Destino As Registro)
		Destino = New Registro
		
		With Destino
			.Código = Me.Código
			.Contenido = Me.Contenido
		End With
	End Sub
	
	Public Sub InicializaRegistro()
		Dim Clon As Registro = Me._RegistroOriginal
		
		Clonar(Clon)
		
		Me._RegistroOriginal = Clon
	End Sub
#End Region

#Region "Métodos para Obtener columnas de Tablas"
	Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As Generic.List(Of ZenriTor.Core.Database.Bases.Columna)
		' The code column is right-aligned with the hjt format. Its Campo keys plb and plc are the
		' ones FillRecordFromDataReader reads.
		Return New Generic.List(Of ZenriTor.Core.Database.Bases.Columna) From {
			New ZenriTor.Core.Database.Bases.Columna With {
				.Texto = My.Resources.Cadenas.htv, .Campo = My.Resources.Cadenas.plb, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = My.Resources.Cadenas.hjt},
			New ZenriTor.Core.Database.Bases.Columna With {
				.Texto = My.Resources.Cadenas.kri, .Campo = My.Resources.Cadenas.plc, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadenas.hen}
			}
	End Function
#End Region

#Region "Métodos Estáticos"
	''' <summary>
	''' UpdateRecord calls this twice, once for the original with the hlu suffix and once for the
	''' current values with hen, so both sets live in one command.
	''' </summary>
	Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
		With Objeto
			MySqlComando.Parameters.AddWithValue(My.Resources.Cadenas.kdd & Sufijo, .Código)
			MySqlComando.Parameters.AddWithValue(My.Resources.Cadenas.pkj & Sufijo, .Contenido)
		End With
	End Sub
	
	''' <summary>
	''' The default list equals Estructura.ListaCampos; it is placed between the ota and pld
	''' resources before the core helper adds the filter.
	''' </summary>
	Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "pla_cod,pla_con", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
		Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(My.Resources.Cadenas.ota & ListaCampos & My.Resources.Cadenas.pld, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MariaDB10)
	End Function
	
	Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "pla_cod AS Código,pla_con AS Contenido", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
		Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(My.Resources.Cadenas.ota & ListaCamposForFindRecord & My.Resources.Cadenas.pld, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MariaDB10)
	End Function
	
	Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
		Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(My.Resources.Cadenas.ple, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MariaDB10)
	End Function
	
	Public Shared Function GetSentenciaInsert() As String
		Return My.Resources.Cadenas.plf
	End Function
	
	''' <summary>
	''' Returns hen when neither field differs from RegistroOriginal. Otherwise it starts with plg,
	''' appends plh for a changed code and pli for changed content, drops the last character and
	''' ends with plj. For example, if only Contenido changed, the result is plg plus pli minus its
	''' final character plus plj, so each fragment must end with one droppable character.
	''' </summary>
	Public Function GetSentenciaUpdate() As String
		Dim SentenciaUpdate As String = My.Resources.Cadenas.hen
		
		If (Me.Código <> RegistroOriginal.Código OrElse  _
			Me.Contenido <> RegistroOriginal.Contenido) Then
			SentenciaUpdate = 
My.Resources.Cadenas.plg
			
			If (Me.Código <> RegistroOriginal.Código) Then
				SentenciaUpdate += 
My.Resources.Cadenas.plh
			End If
			If (Me.Contenido <> RegistroOriginal.Contenido) Then
				SentenciaUpdate += 
My.Resources.Cadenas.pli
			End If
			
			SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)
			
			SentenciaUpdate += 
My.Resources.Cadenas.plj
		End If
		
		Return SentenciaUpdate
	End Function
#End Region

#Region "Métodos para Interfaz con Servidor de Base de Datos"
	''' <summary>
	''' Each row overwrites this object and resets the baseline, so the fields hold the last row and
	''' the result counts all rows.
	''' </summary>
	Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
		RaiseEvent EstatusChanged(My.Resources.Cadenas.otw)
		Dim RegistrosLeídos As Integer = 0
		Dim SentenciaSelect As String = GetSentenciaSelect(My.Resources.Cadenas.hni, Parámetros)
		
		Dim SQLConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim SQLComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSelect, SQLConexión)
		Dim SQLDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
		
		Try
			SQLConexión.Open
			
			SQLDataReader = SQLComando.ExecuteReader(CommandBehavior.CloseConnection)
			
			Do While (SQLDataReader.Read)
				Me.FillRecordFromDataReader(SQLDataReader)
				InicializaRegistro
				
				RegistrosLeídos += 1
			Loop
		Catch SQLExc As MySql.Data.MySqlClient.MySqlException
			RaiseEvent EstatusChanged(My.Resources.Cadenas.hlq)
			
			Throw SQLExc
		Catch Exc As Exception
			RaiseEvent EstatusChanged(My.Resources.Cadenas.hlq)
			
			Throw Exc
		Finally
			If (SQLDataReader IsNot Nothing) Then SQLDataReader.Close
			If (SQLComando IsNot Nothing) Then SQLComando.Dispose
			If (SQLConexión IsNot Nothing) Then SQLConexión.Dispose
		End Try
		
		RaiseEvent EstatusChanged(My.Resources.Cadenas.hen)
		Return RegistrosLeídos
	End Function
	
	Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
		' The value goes through CInt before the enum cast, so the column must convert to an
		' integer; DBNull columns leave the field unchanged.
		If (Not IsDBNull(DataReader.Item(My.Resources.Cadenas.plb))) Then Me.Código = CType(CInt(DataReader.Item(My.Resources.Cadenas.plb)), ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoPlantillasEnum)
		If (Not IsDBNull(DataReader.Item(My.Resources.Cadenas.plc))) Then Me.Contenido = CType(DataReader.Item(My.Resources.Cadenas.plc), System.String)
	End Sub

	''' <summary>
	''' Returns 0 without writing when GetSentenciaUpdate reports no change, rolling back the empty
	''' transaction. Otherwise the result is the row count of the last statement run.
	''' </summary>
	Public Function UpdateRecord() As Integer
		RaiseEvent EstatusChanged(My.Resources.Cadenas.oty)
		Dim RegistrosActualizados As Integer = 0
		Dim SentenciaUpdate As String  = My.Resources.Cadenas.hen
		
		Dim SQLConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim SQLTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
		Dim SQLComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaUpdate, SQLConexión, SQLTransacción)
		
		Try
			SQLConexión.Open
			SQLTransacción = SQLConexión.BeginTransaction
			
			SentenciaUpdate = GetSentenciaUpdate()
			
			If (SentenciaUpdate <> My.Resources.Cadenas.hen) Then
				
				SQLComando.CommandText = SentenciaUpdate
				SQLComando.Parameters.Clear
				
				AddParámetros(SQLComando, Me._RegistroOriginal, My.Resources.Cadenas.hlu)
				AddParámetros(SQLComando, Me, My.Resources.Cadenas.hen)
				
				RegistrosActualizados = SQLComando.ExecuteNonQuery
				
				' When the update affects no row, the insert runs with the parameters already
				' bound, the hlu-suffixed originals included.
				If (RegistrosActualizados = 0) Then
					SentenciaUpdate = GetSentenciaInsert()
					SQLComando.CommandText = SentenciaUpdate
					
					RegistrosActualizados = SQLComando.ExecuteNonQuery
				End If
				
				SQLTransacción.Commit
				
				' Refreshed only after the commit, so the next GetSentenciaUpdate compares against
				' the saved values and returns hen until something changes again.
				InicializaRegistro
			Else
				SQLTransacción.Rollback
			End If
		Catch SQLExc As MySql.Data.MySqlClient.MySqlException
			If (SQLTransacción IsNot Nothing) Then SQLTransacción.Rollback
			
			RaiseEvent EstatusChanged(My.Resources.Cadenas.hlq)
			
			Throw SQLExc
		Catch Exc As Exception
			If (SQLTransacción IsNot Nothing) Then SQLTransacción.Rollback
			
			RaiseEvent EstatusChanged(My.Resources.Cadenas.hlq)
			
			Throw Exc
		Finally
			If (SQLComando IsNot Nothing) Then SQLComando.Dispose
			If (SQLTransacción IsNot Nothing) Then SQLTransacción.Dispose
			If (SQLConexión IsNot Nothing) Then SQLConexión.Dispose
		End Try
		
		RaiseEvent EstatusChanged(My.Resources.Cadenas.hen)
		Return RegistrosActualizados
	End Function
#End Region
End Class
End Namespace
