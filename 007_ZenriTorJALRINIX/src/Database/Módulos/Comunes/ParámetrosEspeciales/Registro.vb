' Models one row whose string fields Catálogo, Código and Parámetros map to the columns pes_cat,
' pes_cod and pes_par, and reads, inserts or deletes that row itself over a MySQL connection built
' from the global connection settings. Each database method opens and disposes its own connection
' and raises EstatusChanged on entry, on failure before rethrowing, and with hen after success.
' After a successful read or insert, InicializaRegistro stores a copy of the current values in
' RegistroOriginal as the baseline of the last known database state. The shared methods supply the
' SQL text, command parameters and lookup columns that these methods and outside callers use.
Namespace Database.Módulos.Comunes.ParámetrosEspeciales
Public Class Registro
	Inherits ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Estructura
	
	''' <summary>
	''' Carries a resource text: hlq just before an exception is rethrown and hen once a method
	''' finishes normally.
	''' </summary>
	Public Event EstatusChanged(ByVal Estatus As String)
	
	''' <summary>
	''' Stays Nothing until InicializaRegistro runs, because neither the constructor nor the copy
	''' made by Clonar sets it.
	''' </summary>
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
		
		Me.Catálogo = My.Resources.Cadenas.hen
		Me.Código = My.Resources.Cadenas.hen
		Me.Parámetros = My.Resources.Cadenas.hen
	End Sub
#End Region

#Region "Métodos"
	''' <summary>
	''' Destino is ByRef and always replaced by a new instance, so whatever it held on entry is
	''' neither read nor altered; only the three field values are copied.
	''' </summary>
	Public Sub Clonar(ByRef Destino As Registro)
		Destino = New Registro
		
		With Destino
			.Catálogo = Me.Catálogo
			.Código = Me.Código
			.Parámetros = Me.Parámetros
		End With
	End Sub
	
	''' <summary>
	''' Because Clonar rebinds the variable instead of writing into the old object, a previous
	''' snapshot still referenced elsewhere keeps its earlier values.
	''' </summary>
	Public Sub InicializaRegistro()
		Dim Clon As Registro = Me._RegistroOriginal
		
		Clonar(Clon)
		
		Me._RegistroOriginal = Clon
	End Sub
#End Region

#Region "Métodos para Obtener columnas de Tablas"
	''' <summary>
	''' The Campo keys pks, pkt and pku are the same resources FillRecordFromDataReader reads, so
	''' the lookup columns line up with the fields it fills.
	''' </summary>
	Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As Generic.List(Of ZenriTor.Core.Database.Bases.Columna)
		Return New Generic.List(Of ZenriTor.Core.Database.Bases.Columna) From {
			New ZenriTor.Core.Database.Bases.Columna With {
				.Texto = My.Resources.Cadenas.pfi, .Campo = My.Resources.Cadenas.pks, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadenas.hen},
			New ZenriTor.Core.Database.Bases.Columna With {
				.Texto = My.Resources.Cadenas.htv, .Campo = My.Resources.Cadenas.pkt, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadenas.hen},
			New ZenriTor.Core.Database.Bases.Columna With {
				.Texto = My.Resources.Cadenas.inj, .Campo = My.Resources.Cadenas.pku, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadenas.hen}
			}
	End Function
#End Region

#Region "Métodos Estáticos"
	''' <summary>
	''' Appends one parameter per field, each named by a resource key plus Sufijo so that several
	''' value sets can share a command. It never clears the collection, so callers that reuse a
	''' command must clear it first.
	''' </summary>
	Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
		With Objeto
			MySqlComando.Parameters.AddWithValue(My.Resources.Cadenas.pfo & Sufijo, .Catálogo)
			MySqlComando.Parameters.AddWithValue(My.Resources.Cadenas.kdd & Sufijo, .Código)
			MySqlComando.Parameters.AddWithValue(My.Resources.Cadenas.pkv & Sufijo, .Parámetros)
		End With
	End Sub
	
	''' <summary>
	''' Puts the field list between the ota and pkw resources and lets the core helper add the
	''' optional filter in MariaDB 10 form.
	''' </summary>
	Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "pes_cat,pes_cod,pes_par", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
		Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(My.Resources.Cadenas.ota & ListaCampos & My.Resources.Cadenas.pkw, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MariaDB10)
	End Function
	
	Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "pes_cat AS Catálogo,pes_cod AS Código,pes_par AS Parámetros", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
		Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(My.Resources.Cadenas.ota & ListaCamposForFindRecord & My.Resources.Cadenas.pkw, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MariaDB10)
	End Function
	
	Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
		Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(My.Resources.Cadenas.pkx, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MariaDB10)
	End Function
	
	''' <summary>
	''' True, the default, selects the pky statement; False selects pkz.
	''' </summary>
	Public Shared Function GetSentenciaInsert(Optional ByVal ModificarExistente As Boolean = True) As String
		Dim SentenciaInsert As String = My.Resources.Cadenas.hen
		
		If (ModificarExistente) Then
			SentenciaInsert = 
My.Resources.Cadenas.pky
		Else
			SentenciaInsert = 
My.Resources.Cadenas.pkz
		End If
		
		Return SentenciaInsert
	End Function
	
	Public Shared Function GetSentenciaDelete() As String
		Return My.Resources.Cadenas.pla
	End Function
#End Region

#Region "Métodos para Interfaz con Servidor de Base de Datos"
	''' <summary>
	''' Every returned row is loaded into this same object, so with several matches the fields end
	''' up holding the last row while the count covers all of them. For example, three matches
	''' return 3 and leave the third row's values. With no rows the method returns 0 and leaves the
	''' fields and the baseline unchanged.
	''' </summary>
	Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
		RaiseEvent EstatusChanged(My.Resources.Cadenas.otw)
		Dim RegistrosLeídos As Integer = 0
		Dim SentenciaSelect As String = GetSentenciaSelect(My.Resources.Cadenas.hng, Parámetros)
		
		Dim SQLConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim SQLComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSelect, SQLConexión)
		Dim SQLDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
		
		Try
			SQLConexión.Open
			
			' CloseConnection makes closing the reader also close the connection. The Finally
			' block also disposes SQLConexión, for when no reader was created.
			SQLDataReader = SQLComando.ExecuteReader(CommandBehavior.CloseConnection)
			
			' Re-taking the baseline for each row keeps RegistroOriginal equal to the row now held
			' in the fields.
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
		' DBNull columns are skipped, so the field keeps its previous value, which is the
		' constructor's hen on a fresh object.
		If (Not IsDBNull(DataReader.Item(My.Resources.Cadenas.pks))) Then Me.Catálogo = CType(DataReader.Item(My.Resources.Cadenas.pks), System.String)
		If (Not IsDBNull(DataReader.Item(My.Resources.Cadenas.pkt))) Then Me.Código = CType(DataReader.Item(My.Resources.Cadenas.pkt), System.String)
		If (Not IsDBNull(DataReader.Item(My.Resources.Cadenas.pku))) Then Me.Parámetros = CType(DataReader.Item(My.Resources.Cadenas.pku), System.String)
	End Sub
	
	''' <summary>
	''' The statement is chosen after the connection and transaction open. If it equals hen, the
	''' transaction is rolled back and 0 is returned; otherwise the result is the affected row
	''' count.
	''' </summary>
	Public Function AddRecord(Optional ByVal ModificarExistente As Boolean =  True) As Integer
		RaiseEvent EstatusChanged(My.Resources.Cadenas.otx)
		Dim RegistrosInsertados As Integer = 0
		Dim SentenciaInsert As String  = My.Resources.Cadenas.hen
		
		Dim SQLConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim SQLTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
		Dim SQLComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaInsert, SQLConexión, SQLTransacción)
		
		Try
			SQLConexión.Open
			SQLTransacción = SQLConexión.BeginTransaction
			
			SentenciaInsert = GetSentenciaInsert(ModificarExistente)
			
			If (SentenciaInsert <> My.Resources.Cadenas.hen) Then
				
				SQLComando.CommandText = SentenciaInsert
				SQLComando.Parameters.Clear
				
				AddParámetros(SQLComando, Me, My.Resources.Cadenas.hen)
				
				RegistrosInsertados = SQLComando.ExecuteNonQuery
				
				SQLTransacción.Commit
				
				' Runs only after the commit, so a failed insert leaves RegistroOriginal as it
				' was.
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
		Return RegistrosInsertados
	End Function
	
	''' <summary>
	''' Binds all three current values and returns the number of rows removed. If the delete
	''' resource equals hen, no connection is opened and 0 is returned, though both status events
	''' still fire.
	''' </summary>
	Public Function DeleteRecord() As Integer
		RaiseEvent EstatusChanged(My.Resources.Cadenas.otz)
		Dim RegistrosEliminados As Integer = 0
		Dim SentenciaDelete  As String  = GetSentenciaDelete()
		
		If (SentenciaDelete <> My.Resources.Cadenas.hen) Then
			Dim SQLConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
			Dim SQLTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
			Dim SQLComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaDelete, SQLConexión, SQLTransacción)
			
			SQLComando.Parameters.Clear
			AddParámetros(SQLComando, Me, My.Resources.Cadenas.hen)
			
			Try
				SQLConexión.Open
				SQLTransacción = SQLConexión.BeginTransaction
				
				RegistrosEliminados = SQLComando.ExecuteNonQuery
				
				SQLTransacción.Commit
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
		End If
		
		RaiseEvent EstatusChanged(My.Resources.Cadenas.hen)
		Return RegistrosEliminados
	End Function
#End Region
End Class
End Namespace
