Namespace Database.Módulos.Cooperativas.Pescadores
    ''' <summary>
    ''' Cooperativas y Restaurantes: nombres con que Formularios/Cooperativas/Pescadores llena sus
    ''' búsquedas (Args.Resultado.AddRecord(Parámetros), .NumeroDeRegistrosLeidos): lee los pescadores de la consulta
    ''' del registro (copes_cod, copes_nom, copes_cli, copes_pro) y cuenta los renglones leídos.
    ''' </summary>
    Partial Public Class Colección
        Public Property NumeroDeRegistrosLeidos As Integer

        Public Function AddRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            NumeroDeRegistrosLeidos = 0
            Using MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString),
                  MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Registro.GetSentenciaSelect(Parámetros:=Parámetros), MySqlConexión)
                MySqlConexión.Open()
                Using MySqlDataReader = MySqlComando.ExecuteReader()
                    While MySqlDataReader.Read
                        Dim Renglón As New Registro
                        Renglón.FillRecordFromDataReader(DataReader:=MySqlDataReader)
                        Renglón.InicializaRegistro()
                        Add(item:=Renglón)
                        NumeroDeRegistrosLeidos += 1
                    End While
                End Using
            End Using
            Return NumeroDeRegistrosLeidos
        End Function
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Clientes
    ''' <summary>Cooperativas y Restaurantes: la búsqueda del cliente de Cooperativas/Pescadores.</summary>
    Partial Public Class Colección
        Public ReadOnly Property NumeroDeRegistrosLeidos As Integer
            Get
                Return Count
            End Get
        End Property

        Public Function AddRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function
    End Class
End Namespace

Namespace Database.Módulos.Compras.Proveedores
    ''' <summary>Cooperativas y Restaurantes: la búsqueda del proveedor de Cooperativas/Pescadores.</summary>
    Partial Public Class Colección
        Public ReadOnly Property NumeroDeRegistrosLeidos As Integer
            Get
                Return Count
            End Get
        End Property

        Public Function AddRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function
    End Class
End Namespace
