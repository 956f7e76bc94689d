Namespace Database.Módulos.Inventarios.ListaDePrecios
    ''' <summary>
    ''' Precios de los artículos en una lista de precios (los registros de ListaDePrecios.Registro).
    ''' </summary>
    Public Class Colección : Inherits List(Of Registro)

        ''' <summary>Lee los precios que cumplen Parámetros; deja la lista con lo leído.</summary>
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Me.Clear()
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Registro.GetSentenciaSelect(, Parámetros), MySqlConexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                Do While DataReader.Read
                    Dim RegistroLeído As New Registro
                    RegistroLeído.FillRecordFromDataReader(DataReader)
                    RegistroLeído.InicializaRegistro()
                    Me.Add(RegistroLeído)
                Loop
            Finally
                If DataReader IsNot Nothing Then DataReader.Close()
                MySqlComando.Dispose()
                MySqlConexión.Dispose()
            End Try
            Return Me.Count
        End Function

        ''' <summary>
        ''' Graba cada precio: lo actualiza donde existe (según su RegistroOriginal) y lo agrega
        ''' donde la actualización no encontró renglón. Devuelve los renglones grabados.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            Dim Grabados As Integer = 0
            For Each Precio As Registro In Me
                If Precio.RegistroOriginal Is Nothing Then Precio.InicializaRegistro()
                Dim Afectados As Integer = Precio.UpdateRecord()
                If Afectados = 0 Then Afectados = Precio.AddRecord()
                Grabados += Afectados
            Next
            Return Grabados
        End Function

    End Class
End Namespace
