Namespace Database.Módulos.Sat.TipoDeComprobante

''' <summary>
''' Clase Colección de Registros: TipoDeComprobante
''' </summary>
''' <remarks></remarks>
Public Class Colección : Inherits Generic.List(Of Registro)

  ''' <summary>
  ''' Recupera todos los Registros y los almacena en la Colección
  ''' </summary>
  ''' <param name="Parámetros">Parámetros del WHERE</param>
  ''' <returns>Número de Registros Recuperados</returns>
  ''' <remarks></remarks>
  Public Function FillRecords(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer

    'Evento
    RaiseEvent EstatusChanged(Comunes.Consultando)

    'Inicializar
    FillRecords = 0
    ' The collection is emptied before the query runs. If the read fails partway, it holds only
    ' the rows read before the error.
    Clear()

    'Sentencia de Búsqueda
    Dim Sentencia As String = Registro.GetSentenciaSelect(Comunes.ListaCampos, Parámetros)

    'Crear objetos
    Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    ' The connection closes through CommandBehavior.CloseConnection when the reader is closed in
    ' Finally, and Finally disposes it too, for when no reader was created.
    Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
    Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

    Try

      'Abrir Conexión
      MySqlConexión.Open()

      'Recuperar Registros
      MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
      While MySqlDataReader.Read

        'Crear objeto y continuar con la lista, Inicializar RegistroOriginal para control de Cambios
        Dim Registro As New Registro
        Registro.FillRecordFromDataReader(MySqlDataReader)
        ' The snapshot must be taken after the reader values are copied in. Otherwise
        ' RegistroOriginal stays Nothing and GetSentenciaUpdate throws on the first comparison.
        Registro.InicializaRegistro()
        Me.Add(Registro)

      End While

      'Regresar Número de Registros Recuperados
      FillRecords = Me.Count

    Catch ex As MySql.Data.MySqlClient.MySqlException

      ' The error status is raised before rethrowing. Throw leaves the function, so Listo is not
      ' raised on failure.
      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Catch ex As Exception

      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Finally

      'Cerrar DataReader
      If MySqlDataReader IsNot Nothing Then
        ' Closing the reader also closes the connection, because of CloseConnection.
        MySqlDataReader.Close()

      End If

      'Liberar Recursos
      If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
      If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

    End Try

    'Evento
    RaiseEvent EstatusChanged(Comunes.Listo)

  End Function

  ''' <summary>
  ''' Recupera todos los Registros y los regresa en un DataTable para que me sirva de apoyo en las búsquedas
  ''' </summary>
  ''' <param name="Parámetros">Parámetros del WHERE</param>
  ''' <returns>DataTable</returns>
  ''' <remarks></remarks>
  Public Function FillRecordsForFindRecord(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable

    'Evento
    RaiseEvent EstatusChanged(Comunes.Consultando)

    'Inicializar
    FillRecordsForFindRecord = New DataTable

    'Sentencia de Búsqueda
    Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Comunes.ListaCamposForFindRecord, Parámetros)

    'Crear objetos
    Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
    Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

    Try

      'Abrir Conexión
      MySqlConexión.Open()

      'Regresar Registros
      MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
      ' DataTable.Load takes its column names from the aliases in ListaCamposForFindRecord, such
      ' as Código and Nombre.
      FillRecordsForFindRecord.Load(MySqlDataReader)

    Catch ex As MySql.Data.MySqlClient.MySqlException

      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Catch ex As Exception

      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Finally

      'Cerrar DataReader
      If MySqlDataReader IsNot Nothing Then
        MySqlDataReader.Close()

      End If

      'Liberar Recursos
      If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
      If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

    End Try

    'Evento
    RaiseEvent EstatusChanged(Comunes.Listo)

  End Function

  ''' <summary>
  ''' Actualizar todos los Registros de la Colección
  ''' </summary>
  ''' <returns>Número de Registros Actualizados</returns>
  ''' <remarks></remarks>
  Public Function UpdateRecords() As Integer

    'Evento
    RaiseEvent EstatusChanged(Comunes.Actualizando)

    'Inicializar
    UpdateRecords = 0

    'Sentencia Sql
    Dim Sentencia As String = Comunes.Listo

    'Verificar si hay Algúnos Registros a Procesar
    If Count > 0 Then

      'Crear objetos
      Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
      Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing

      Try

        'Abrir Conexión
        MySqlConexión.Open()

        'Iniciar la Transacción
        MySqlTransacción = MySqlConexión.BeginTransaction
        ' One command is reused for every record on this connection and transaction. Its
        ' parameters and text are replaced on each pass.
        MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        'Procesar los Registros
        For Each Registro As Registro In Me

          'Obtener la Sentencia a Realizar según el estatus del Registro
          Sentencia = Registro.GetSentenciaUpdate
          ' Comunes.Listo is the no-change marker that GetSentenciaUpdate returns. Records equal
          ' to their snapshot send no statement and add nothing to the count.
          If Sentencia <> Comunes.Listo Then

            'Inicializar Parámetros
            MySqlComando.Parameters.Clear()

            'Parámetros de Índice si el Comando es Update
            Database.Módulos.Sat.TipoDeComprobante.Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, Comunes.ParametroOriginal)

            'Parámetros de Detalle
            Database.Módulos.Sat.TipoDeComprobante.Registro.AddParámetros(MySqlComando, Registro)

            'Proceso
            MySqlComando.CommandText = Sentencia
            ' The RegistroOriginal values go in under the ParametroOriginal suffix and the current
            ' values go in unsuffixed, so both sets live on one command. ExecuteNonQuery returns
            ' the affected row count, which may be zero for a record.
            UpdateRecords += MySqlComando.ExecuteNonQuery

          End If

        Next Registro

        'Terminar la Transacción
        MySqlTransacción.Commit()

        'Inicializar
        For Each Registro As Registro In Me
          ' Snapshots are reset only after Commit. On rollback every record keeps its pending
          ' changes, so calling again resends the same statements.
          Registro.InicializaRegistro()

        Next

      Catch ex As MySql.Data.MySqlClient.MySqlException

        'Deshacer la Transacción
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

        'Evento
        RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
        Throw

      Catch ex As Exception

        'Deshacer la Transacción
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

        'Evento
        RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
        Throw

      Finally

        'Liberar Recursos
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        ' The connection is disposed here and not through a reader, since this path runs
        ' statements without one.
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

      End Try

    End If

    'Evento
    RaiseEvent EstatusChanged(Comunes.Listo)

  End Function

  ''' <summary>
  ''' Eliminar todos los Registros de la Colección
  ''' </summary>
  ''' <returns>Número de Registros Eliminados</returns>
  ''' <remarks></remarks>
  Public Function DeleteRecords() As Integer

    'Evento
    RaiseEvent EstatusChanged(Comunes.Eliminando)

    'Inicializar
    DeleteRecords = 0

    'Sentencia Sql
    Dim Sentencia As String = Comunes.Listo

    'Verificar si hay Algún Registro a Procesar
    If Count > 0 Then

      'Crear objetos
      Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
      Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing

      Try

        'Abrir Conexión
        MySqlConexión.Open()

        'Iniciar la Transacción
        MySqlTransacción = MySqlConexión.BeginTransaction
        MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        'Procesar los Registros
        For Each Registro As Registro In Me

          'Obtener la Sentencia a Realizar según el estatus del Registro
          Sentencia = Database.Módulos.Sat.TipoDeComprobante.Registro.GetSentenciaDelete
          ' GetSentenciaDelete is shared, so the statement is the same for every record. The Listo
          ' check only skips records if that statement is the marker.
          If Sentencia <> Comunes.Listo Then

            'Inicializar Parámetros
            MySqlComando.Parameters.Clear()

            'Parámetros de Índice
            Database.Módulos.Sat.TipoDeComprobante.Registro.AddParámetros(MySqlComando, Registro)

            'Proceso
            MySqlComando.CommandText = Sentencia
            ' Each record adds its affected rows. After Commit the collection is emptied, but on
            ' rollback it keeps every record.
            DeleteRecords += MySqlComando.ExecuteNonQuery

          End If

        Next Registro

        'Terminar la Transacción
        MySqlTransacción.Commit()

        'Inicializar
        Clear()

      Catch ex As MySql.Data.MySqlClient.MySqlException

        'Deshacer la Transacción
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

        'Evento
        RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
        Throw

      Catch ex As Exception

        'Deshacer la Transacción
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

        'Evento
        RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
        Throw

      Finally

        'Liberar Recursos
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

      End Try

    End If

    'Evento
    RaiseEvent EstatusChanged(Comunes.Listo)

  End Function

  ''' <summary>
  ''' Each status text is raised when an operation starts, when it fails, and as Listo when it ends
  ''' without error.
  ''' </summary>
  Public Event EstatusChanged(Estatus As String)

End Class

''' <summary>
''' Clase Estructura del Registro: TipoDeComprobante
''' </summary>
''' <remarks></remarks>
Public Class Estructura

  Public Const TableName As String = "sattipcom"
  Public Const ListaCampos As String = "stco_cod,stco_nom"
  Public Const ListaCamposForFindRecord As String = "stco_cod AS Código,stco_nom AS Nombre"
  ''' <summary>
  ''' These alias names carry the SATTipoDeComprobante prefix so report columns can be told apart
  ''' from other tables.
  ''' </summary>
  Public Const ListaCamposForReports As String = "stco_cod AS SATTipoDeComprobante_Código,stco_nom AS SATTipoDeComprobante_Nombre"
  ''' <summary>
  ''' [Alias] is literal text in these lists and appears both as the table prefix and inside the
  ''' column aliases.
  ''' </summary>
  Public Const ListaCamposWithAlias As String = "[Alias].stco_cod,[Alias].stco_nom"
  Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].stco_cod AS [Alias]_Código,[Alias].stco_nom AS [Alias]_Nombre"
  Public Const ListaCamposForReportsWithAlias As String = "[Alias].stco_cod AS [Alias]_SATTipoDeComprobante_Código,[Alias].stco_nom AS [Alias]_SATTipoDeComprobante_Nombre"

  Public Property Código As String
  Public Property Nombre As String

End Class

''' <summary>
''' Clase Registro: TipoDeComprobante
''' </summary>
''' <remarks></remarks>
Public Class Registro : Inherits Estructura

  ''' <summary>
  ''' Constructor de la Clase
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub New()
    ' These starting values remain in any field whose column is DBNull when the record is filled
    ' from a reader.
    Me.Código = Comunes.Listo
    Me.Nombre = Comunes.Listo

  End Sub

  ''' <summary>
  ''' Regresa un registro duplicado en memoria (Copia a Profundidad)
  ''' </summary>
  ''' <param name="Destino">Registro Destino de la copia</param>
  ''' <remarks></remarks>
  Public Sub Clonar(ByRef Destino As Registro)
    ' ByRef replaces the caller's reference with a new Registro instead of changing the old one.
    ' Strings are immutable, so copying the references is a full copy. RegistroOriginal itself is
    ' not copied.
    Destino = New Registro
    With Destino
      .Código = Me.Código
      .Nombre = Me.Nombre

    End With

  End Sub

  ''' <summary>
  ''' Inicialización para control de cambios
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub InicializaRegistro()
    ' VB passes a property ByRef by copying it in and writing it back, so RegistroOriginal is set
    ' to the new clone through the property setter.
    Clonar(RegistroOriginal)

  End Sub

  ''' <summary>
  ''' Cargar Columnas del FindRecord
  ''' </summary>
  ''' <returns>Lista de Columnas</returns>
  ''' <remarks></remarks>
  Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
    ' Campo uses the raw column names, and Texto is the header shown in the search window.
    Return New List(Of ZenriTor.Core.Database.Bases.Columna) From {
    New ZenriTor.Core.Database.Bases.Columna With {.Texto = Comunes.Código, .Campo = Comunes.StcoCod, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Left, .Formato = Comunes.Listo},
    New ZenriTor.Core.Database.Bases.Columna With {.Texto = Comunes.Nombre, .Campo = Comunes.StcoNom, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Left, .Formato = Comunes.Listo}}

  End Function

  ''' <summary>
  ''' Agregar Parámetros para el Manejador
  ''' </summary>
  ''' <param name="MySqlComando">Comandos</param>
  ''' <param name="Objeto">Objeto</param>
  ''' <param name="Sufijo">Sufijo para los Nombres de Parámetros: [Nombre]Parámetros[Sufijo]</param>
  ''' <remarks></remarks>
  Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand,
                                  ByVal Objeto As Registro,
                                  Optional ByVal Sufijo As String = "")
    With Objeto
      ' The names are the prefix plus Sufijo. The empty default gives the plain names used for
      ' detail values, and a suffix gives a second set that can sit beside them on the same
      ' command.
      MySqlComando.Parameters.AddWithValue(Comunes.ParámetroStcoCod & Sufijo, .Código)
      MySqlComando.Parameters.AddWithValue(Comunes.ParámetroStcoNom & Sufijo, .Nombre)

    End With

  End Sub

  ''' <summary>
  ''' Regresa la Sentencia Base para el SELECT
  ''' </summary>
  ''' <param name="ListaCampos">Lista de Campos a Regresar</param>
  ''' <param name="Parámetros">Parámetros del WHERE</param>
  ''' <returns>Sentencia Sql</returns>
  ''' <remarks></remarks>
  Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos,
                                            Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
    ' The field list goes between ConstruyeSelect and ConstruyeFrom. Parámetros feed the WHERE for
    ' the MySql server type.
    Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(ConstruyeSelect & ListaCampos & ConstruyeFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)

  End Function

  ''' <summary>
  ''' Regresa la Sentencia Base para el SELECT de la Ventana de Búsqueda: FindRecord
  ''' </summary>
  ''' <param name="ListaCamposForFindRecord">Lista de Campos a Regresar</param>
  ''' <param name="Parámetros">Parámetros del WHERE</param>
  ''' <returns>Sentencia Sql</returns>
  ''' <remarks></remarks>
  Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord,
                                                         Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
    Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(ConstruyeSelect & ListaCamposForFindRecord & ConstruyeFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)

  End Function

  ''' <summary>
  ''' Regresa la Sentencia Base para el SELECT de los Reportes
  ''' </summary>
  ''' <param name="Parámetros">Parámetros del WHERE</param>
  ''' <returns>Sentencia Sql</returns>
  ''' <remarks></remarks>
  Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
    ' Reports take no field list and use ConstruyeSelectForReports as it stands.
    Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(ConstruyeSelectForReports, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)

  End Function

  ''' <summary>
  ''' Regresa la Sentencia Base para el INSERT
  ''' </summary>
  ''' <returns>Sentencia Sql</returns>
  ''' <remarks></remarks>
  Public Shared Function GetSentenciaInsert() As String

    Return ConstruyeInsert

  End Function

  ''' <summary>
  ''' Regresa la Sentencia Base para el DELETE
  ''' </summary>
  ''' <returns>Sentencia Sql</returns>
  ''' <remarks></remarks>
  Public Shared Function GetSentenciaDelete() As String

    Return ConstruyeDelete

  End Function
  ''' <summary>
  ''' Regresa la Sentencia para el UPDATE del Registro
  ''' </summary>
  ''' <returns>Sentencia Sql</returns>
  ''' <remarks></remarks>
  Public Function GetSentenciaUpdate() As String

    'Inicializar: Listo (No se Efectuan Cambios)
    GetSentenciaUpdate = Comunes.Listo

    ' Every change check reads RegistroOriginal, so it throws if InicializaRegistro was never
    ' called on this object. The VB string <> operator treats Nothing and an empty string as
    ' equal, so that swap does not count as a change.
    If Me.Código <> RegistroOriginal.Código OrElse Me.Nombre <> RegistroOriginal.Nombre Then

      'Construir Sentencia
      GetSentenciaUpdate = ConstruyeUpdate

      'Cambios en los Campos
      If (Me.Código <> RegistroOriginal.Código) Then GetSentenciaUpdate += ConstruyeUpdateStcoCod
      ' Each field fragment must end in one separator character, because the Substring below
      ' strips exactly one character. With both fields changed, the two fragments are joined and
      ' only the last trailing character is removed.
      If (Me.Nombre <> RegistroOriginal.Nombre) Then GetSentenciaUpdate += ConstruyeUpdateStcoNom

      'Corrige final (last comma)
      GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)

      'Agrega Where
      GetSentenciaUpdate += ConstruyeWhereUpdate

    End If

  End Function

  ''' <summary>
  ''' Recupera un Registro en el Objeto
  ''' </summary>
  ''' <param name="Parámetros">Parámetros del WHERE</param>
  ''' <returns>Número de Registros Recuperados</returns>
  ''' <remarks></remarks>
  Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer

    'Evento
    RaiseEvent EstatusChanged(Comunes.ConsultandoRegistro)

    'Inicializar
    FillRecord = 0

    'Sentencia de Búsqueda
    Dim Sentencia As String = GetSentenciaSelect(Comunes.ListaCampos, Parámetros)

    'Crear objetos
    Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
    Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

    Try

      'Abrir Conexión
      MySqlConexión.Open()

      'Recuperar Registros
      MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
      While MySqlDataReader.Read

        'Actualizar el Registro y Continuar
        Me.FillRecordFromDataReader(MySqlDataReader)
        Me.InicializaRegistro()
        ' When several rows match, this object ends up holding the last row read, but the count
        ' still includes them all. With zero rows the fields and the snapshot stay as they were.
        FillRecord += 1

      End While

    Catch ex As MySql.Data.MySqlClient.MySqlException

      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Catch ex As Exception

      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Finally

      'Cerrar DataReader
      If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()

      'Liberar Recursos
      If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
      If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

    End Try

    'Evento
    RaiseEvent EstatusChanged(Comunes.Listo)

  End Function

  ''' <summary>
  ''' Recupera los Datos de un Registro en el Objeto
  ''' </summary>
  ''' <param name="DataReader">DataReader</param>
  ''' <remarks></remarks>
  Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
    ' DBNull columns are skipped, so the field keeps what it already held: the constructor value
    ' for a new Registro, or the earlier value when FillRecord reuses this object.
    If Not IsDBNull(DataReader.Item(StcoCod)) Then Me.Código = CType(DataReader.Item(StcoCod), String)
    If Not IsDBNull(DataReader.Item(StcoNom)) Then Me.Nombre = CType(DataReader.Item(StcoNom), String)

  End Sub

  ''' <summary>
  ''' Agrega el Registro
  ''' </summary>
  ''' <returns>Retorna el Número de Registros Agregados</returns>
  ''' <remarks></remarks>
  Public Function AddRecord() As Integer

    'Evento
    RaiseEvent EstatusChanged(Comunes.Agregando)

    'Inicializar
    AddRecord = 0

    'Sentencia Sql
    Dim Sentencia As String = Comunes.Listo

    'Crear objetos
    Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
    Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

    Try

      'Abrir Conexión
      MySqlConexión.Open()

      'Iniciar la Transacción
      MySqlTransacción = MySqlConexión.BeginTransaction

      'Obtener la Sentencia a Realizar según el estatus del Registro
      Sentencia = GetSentenciaInsert()
      ' The Else branch rolls back only when GetSentenciaInsert returns the Listo marker.
      If Sentencia <> Comunes.Listo Then

        'Inicializar Parámetros
        MySqlComando.CommandText = Sentencia
        ' Only the current values are bound, with no suffix, for the insert.
        MySqlComando.Parameters.Clear()

        'Parámetros de Detalle
        TipoDeComprobante.Registro.AddParámetros(MySqlComando, Me)

        'Proceso
        AddRecord = MySqlComando.ExecuteNonQuery

        'Terminar la Transacción
        MySqlTransacción.Commit()

        'Re-Inicializar
        Me.InicializaRegistro()

      Else

        'Deshacer Cambios
        MySqlTransacción.Rollback()

      End If

    Catch ex As MySql.Data.MySqlClient.MySqlException

      'Deshacer la Transacción
      If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

      'Evento
      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Catch ex As Exception

      'Deshacer la Transacción
      If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

      'Evento
      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Finally

      'Liberar Recursos
      If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
      ' The transaction is disposed along with the command and connection, whether it was
      ' committed or rolled back.
      If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
      If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

    End Try

    'Evento
    RaiseEvent EstatusChanged(Comunes.Listo)

  End Function

  ''' <summary>
  ''' Actualizar el Registro
  ''' </summary>
  ''' <returns>Número de Registros Actualizados</returns>
  ''' <remarks></remarks>
  Public Function UpdateRecord() As Integer

    'Evento
    RaiseEvent EstatusChanged(Comunes.ActualizandoRegistro)

    'Inicializar
    UpdateRecord = 0

    'Sentencia Sql
    Dim Sentencia As String = Comunes.Listo

    'Crear objetos
    Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
    Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

    Try

      'Abrir Conexión
      MySqlConexión.Open()

      'Iniciar la Transacción
      MySqlTransacción = MySqlConexión.BeginTransaction

      'Obtener la Sentencia a Realizar según el estatus del Registro
      Sentencia = GetSentenciaUpdate()
      ' With no changed field, the empty transaction is rolled back and 0 is returned, and Listo
      ' is still raised.
      If Sentencia <> Comunes.Listo Then

        'Inicializar Parámetros
        MySqlComando.CommandText = Sentencia
        ' Parameters are cleared so that only this call's two sets are bound.
        MySqlComando.Parameters.Clear()

        'Parámetros de Índice si el Comando es Update
        TipoDeComprobante.Registro.AddParámetros(MySqlComando, Me.RegistroOriginal, Comunes.ParametroOriginal)

        'Parámetros de Detalle
        TipoDeComprobante.Registro.AddParámetros(MySqlComando, Me)

        'Proceso
        UpdateRecord = MySqlComando.ExecuteNonQuery

        'Terminar la Transacción
        MySqlTransacción.Commit()

        'Re-Inicializar
        Me.InicializaRegistro()

      Else

        'Deshacer Cambios
        MySqlTransacción.Rollback()

      End If

    Catch ex As MySql.Data.MySqlClient.MySqlException

      'Deshacer la Transacción
      If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

      'Evento
      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Catch ex As Exception

      'Deshacer la Transacción
      If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

      'Evento
      RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
      Throw

    Finally

      'Liberar Recursos
      If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
      If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
      If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

    End Try

    'Evento
    RaiseEvent EstatusChanged(Comunes.Listo)

  End Function

  ''' <summary>
  ''' Eliminar el Registro
  ''' </summary>
  ''' <returns>Número de Registros Eliminados</returns>
  ''' <remarks></remarks>
  Public Function DeleteRecord() As Integer

    'Evento
    RaiseEvent EstatusChanged(Comunes.EliminandoRegistro)

    'Inicializar
    DeleteRecord = 0

    'Sentencia Sql
    Dim Sentencia As String = GetSentenciaDelete()

    ' Parameters are bound before the connection opens. The snapshot is not reset after a delete,
    ' so RegistroOriginal still holds the values loaded last.
    If Sentencia <> Comunes.Listo Then

      'Crear objetos
      Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
      Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

      'Inicializar Parámetros
      MySqlComando.Parameters.Clear()

      'Parámetros de Detalle
      TipoDeComprobante.Registro.AddParámetros(MySqlComando, Me)

      Try

        'Abrir Conexión
        MySqlConexión.Open()

        'Iniciar la Transacción
        MySqlTransacción = MySqlConexión.BeginTransaction

        'Proceso
        DeleteRecord = MySqlComando.ExecuteNonQuery

        'Terminar la Transacción
        MySqlTransacción.Commit()

      Catch ex As MySql.Data.MySqlClient.MySqlException

        'Deshacer la Transacción
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

        'Evento
        RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
        Throw

      Catch ex As Exception

        'Deshacer la Transacción
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

        'Evento
        RaiseEvent EstatusChanged(Comunes.ErrorAlConsultar)
        Throw

      Finally

        'Liberar Recursos
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

      End Try

    End If

    'Evento
    RaiseEvent EstatusChanged(Comunes.Listo)

  End Function

  ''' <summary>
  ''' Registro Original para el control de cambios
  ''' </summary>
  Public Property RegistroOriginal As Registro

  'Estatus
  Public Event EstatusChanged(ByVal Estatus As String)

End Class

End Namespace
