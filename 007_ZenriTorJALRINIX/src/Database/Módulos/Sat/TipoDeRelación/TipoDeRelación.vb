Namespace Database.Módulos.Sat.TipoDeRelación
''' <summary>
''' Catálogo del SAT de tipos de relación entre CFDI (tabla sattiprel, sql/17-inicio.sql). Ninguna
''' clase lo traía; escrito desde su único uso (Módulos.Búsquedas.BuscarRegistro, SATTIPREL), como
''' los demás catálogos del SAT: solo lectura.
''' </summary>
Public Class Colección : Inherits Generic.List(Of Registro)

  ''' <summary>
  ''' Recupera todos los Registros y los almacena en la Colección
  ''' </summary>
  Public Function FillRecords(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
    Clear()
    Dim Sentencia As String = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)
    Using MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString),
          MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
      MySqlConexión.Open()
      Using MySqlDataReader = MySqlComando.ExecuteReader()
        While MySqlDataReader.Read
          Dim Registro As New Registro
          Registro.FillRecordFromDataReader(MySqlDataReader)
          Me.Add(Registro)
        End While
      End Using
    End Using
    Return Me.Count
  End Function

End Class

Public Class Estructura
  Public Const TableName As String = "sattiprel"
  Public Const ListaCampos As String = "stre_cod,stre_nom"
  Public Const ListaCamposForFindRecord As String = "stre_cod AS Código,stre_nom AS Nombre"
  Public Property Código As String
  Public Property Nombre As String
End Class

Public Class Registro : Inherits Estructura

  Public Sub New()
    Me.Código = ""
    Me.Nombre = ""
  End Sub

  Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos,
                                            Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
    Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM " & TableName, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
  End Function

  ''' <summary>
  ''' Llena el registro con la fila que cumple los Parámetros; regresa el número de filas leídas.
  ''' </summary>
  Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
    FillRecord = 0
    Using MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString),
          MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(GetSentenciaSelect(Estructura.ListaCampos, Parámetros), MySqlConexión)
      MySqlConexión.Open()
      Using MySqlDataReader = MySqlComando.ExecuteReader()
        While MySqlDataReader.Read
          Me.FillRecordFromDataReader(MySqlDataReader)
          FillRecord += 1
        End While
      End Using
    End Using
  End Function

  Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
    If Not IsDBNull(DataReader.Item("stre_cod")) Then Me.Código = CType(DataReader.Item("stre_cod"), String)
    If Not IsDBNull(DataReader.Item("stre_nom")) Then Me.Nombre = CType(DataReader.Item("stre_nom"), String)
  End Sub

End Class

End Namespace
