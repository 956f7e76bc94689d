' Holds a list of template records loaded from the database and offers two reads. FillRecords
' turns each row into a Registro with its own baseline, while FillRecordsForFindRecord returns the
' raw rows as a DataTable for a lookup screen. Both open their own connection and report progress
' through EstatusChanged the same way the Registro methods do.
Namespace Database.Módulos.Comunes.Plantillas
Public Class Colección
	Inherits System.Collections.Generic.List(Of Registro)
	
	Public Event EstatusChanged(ByVal Estatus As String)
	
#Region "Constructoras"
	Public Sub New()
		MyBase.New
	End Sub
#End Region

#Region "Métodos para Interfaz con Servidor de Base de Datos"
	''' <summary>
	''' Empties the list first, then appends one Registro per row, and returns the list size, which
	''' after the Clear equals the number of rows read. If reading fails partway, the rows already
	''' added stay in the list and the exception propagates.
	''' </summary>
	Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
		RaiseEvent EstatusChanged(My.Resources.Cadenas.hlo)
		Dim RegistrosLeídos As Integer = 0
		
		Me.Clear
		
		Dim SentenciaSelect As String = Registro.GetSentenciaSelect(My.Resources.Cadenas.hni, Parámetros)
		
		Dim SQLConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim SQLComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSelect, SQLConexión)
		Dim SQLDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
		
		Try
			SQLConexión.Open
			
			SQLDataReader = SQLComando.ExecuteReader(CommandBehavior.CloseConnection)
			
			Do While (SQLDataReader.Read)
				Dim Registro As New Registro
				Registro.FillRecordFromDataReader(SQLDataReader)
				' Without this baseline, the record's GetSentenciaUpdate would have no original to
				' compare against when it is later updated on its own.
				Registro.InicializaRegistro
				
				Me.Add(Registro)
			Loop
			
			RegistrosLeídos = Me.Count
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
	
	''' <summary>
	''' Leaves the list untouched. DataTable.Load reads all rows and builds the columns from the
	''' reader, so the column names are whatever the hnj field list produces.
	''' </summary>
	Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As System.Data.DataTable
		RaiseEvent EstatusChanged(My.Resources.Cadenas.hlo)
		Dim Tabla As New System.Data.DataTable
		
		Dim SentenciaSelectForFindRecord As String = Registro.GetSentenciaSelectForFindRecord(My.Resources.Cadenas.hnj, Parámetros)
		
		Dim SQLConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
		Dim SQLComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSelectForFindRecord, SQLConexión)
		Dim SQLDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
		
		Try
			SQLConexión.Open
			
			SQLDataReader = SQLComando.ExecuteReader(CommandBehavior.CloseConnection)
			
			Tabla.Load(SQLDataReader)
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
		Return Tabla
	End Function
#End Region

End Class
End Namespace
