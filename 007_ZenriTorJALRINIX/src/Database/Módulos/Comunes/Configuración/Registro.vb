' Loads and saves one configuration record whose ten fields are inherited from Estructura.
' FillRecord builds a SELECT, copies each row into the fields through FillRecordFromDataReader,
' then calls InicializaRegistro to snapshot those values into RegistroOriginal. UpdateRecord asks
' GetSentenciaUpdate for SET fragments covering only the fields that differ from that snapshot,
' binds both the snapshot and the current values with AddParámetros, runs the statement in a
' transaction and takes a new snapshot after commit. AvisosContraseña is ciphered on write and
' deciphered on read with EstructuraGlobal.CadenaDeSeguridad, so the object holds readable text.
' Progress goes out through EstatusChanged, and RegistroOriginal must be set before any update is
' attempted.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Comunes.Configuración

  '''*************************************************************************************************************************************************************
  ''' <summary>
  ''' Define un registro de la tabla <b>configuracion</b> en la base de datos.
  ''' </summary>
  ''' <creationDate>2016/11/08</creationDate>
  ''' <lastUpdateDate>2017/04/25</lastUpdateDate>
  '''*************************************************************************************************************************************************************
  Partial Public Class Registro
    Inherits Estructura

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Se desencadena cuando cambia el estatus del componente.
    ''' </summary>
    ''' <creationDate>2017/03/30</creationDate>
    '''*************************************************************************************************************************************************************
    Public Event EstatusChanged(ByVal Estatus As String)

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Conserva el registro original.
    ''' </summary>
    ''' <creationDate>2017/04/25</creationDate>
    '''*************************************************************************************************************************************************************
    Property RegistroOriginal As Registro

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Inicializa la clase.
    ''' </summary>
    ''' <creationDate>2016/11/08</creationDate>
    '''*************************************************************************************************************************************************************
    Public Sub New()

      ' Every field starts with a non-Nothing default. A column that comes back as DBNull keeps
      ' this default, and the change checks in GetSentenciaUpdate then compare real values.
      With Me

        .AvisosDesde = String.Empty
        .AvisosHost = String.Empty
        .AvisosPuerto = 0
        .AvisosSSL = False
        .AvisosUsuario = String.Empty
        .AvisosContraseña = String.Empty
        .AvisosAsunto = String.Empty
        .FEArchivoKey = String.Empty
        .FEArchivoCer = String.Empty
        .FEContraseña = String.Empty

      End With

    End Sub

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Clona la clase.
    ''' </summary>
    ''' <param name="Destino">Clase que re recibe la copia de la clase.</param>
    ''' <creationDate>2017/04/25</creationDate>
    ''' <lastUpdateDate>2017/04/25</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Sub Clonar(ByRef Destino As Registro)

      ' Destino is ByRef, so the caller's variable is pointed at this fresh instance and whatever
      ' it referenced before is left untouched.
      Destino = New Registro()

      ' All ten fields are copied, but RegistroOriginal is not, so the copy's own snapshot stays
      ' Nothing. Strings are immutable and the other fields are value types, so later edits to
      ' either object do not affect the other.
      With Destino
        .AvisosDesde = Me.AvisosDesde
        .AvisosHost = Me.AvisosHost
        .AvisosPuerto = Me.AvisosPuerto
        .AvisosSSL = Me.AvisosSSL
        .AvisosUsuario = Me.AvisosUsuario
        .AvisosContraseña = Me.AvisosContraseña
        .AvisosAsunto = Me.AvisosAsunto
        .FEArchivoKey = Me.FEArchivoKey
        .FEArchivoCer = Me.FEArchivoCer
        .FEContraseña = Me.FEContraseña
      End With

    End Sub

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Inicializa el <see cref="RegistroOriginal"></see>.
    ''' </summary>
    ''' <creationDate>2017/04/25</creationDate>
    ''' <lastUpdateDate>2017/04/25</lastUpdateDate>
    ''' <remarks>
    ''' Este método debe llamarse cada que se consulta un registro.
    ''' </remarks>
    '''*************************************************************************************************************************************************************
    Public Sub InicializaRegistro()

      ' Passing the RegistroOriginal property ByRef makes Visual Basic call its setter with the
      ' new copy when Clonar returns. The snapshot therefore becomes a separate object holding the
      ' current values, which is the baseline GetSentenciaUpdate compares against.
      Me.Clonar(Me.RegistroOriginal)

    End Sub

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Define las columnas de la <see cref="Bases.Columna"></see> de la colección de la tabla <see cref="Estructura.TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <param name="CarpetaRegEdit">Carpeta Raíz del Registro.</param>
    ''' <creationDate>2017/10/25</creationDate>
    '''*************************************************************************************************************************************************************
    Public Overloads Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)

      ' Builds one column descriptor per field, in the same order as Estructura.ListaCampos. Only
      ' the port column is right-aligned and given a format constant; every other column is
      ' left-aligned with an empty format.
      GetColumnasForFindRecord = New List(Of Columna) From {
        New Columna With {.Texto = ConfiguracionAvisosDesdeTexto, .Campo = ConfiguracionAvisosDesdeCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
        New Columna With {.Texto = ConfiguracionAvisosHostTexto, .Campo = ConfiguracionAvisosHostCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
        New Columna With {.Texto = ConfiguracionAvisosPuertoTexto, .Campo = ConfiguracionAvisosPuertoCampo, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = ConfiguracionAvisosPuertoFormato},
        New Columna With {.Texto = ConfiguracionAvisosSSLTexto, .Campo = ConfiguracionAvisosSSLCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
        New Columna With {.Texto = ConfiguracionAvisosUsuarioTexto, .Campo = ConfiguracionAvisosUsuarioCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
        New Columna With {.Texto = ConfiguracionAvisosContraseñaTexto, .Campo = ConfiguracionAvisosContraseñaCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
        New Columna With {.Texto = ConfiguracionAvisosAsuntoTexto, .Campo = ConfiguracionAvisosAsuntoCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
        New Columna With {.Texto = ConfiguracionFEArchivoKeyTexto, .Campo = ConfiguracionFEArchivoKeyCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
        New Columna With {.Texto = ConfiguracionFEArchivoCerTexto, .Campo = ConfiguracionFEArchivoCerCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
        New Columna With {.Texto = ConfiguracionFEArchivoContraseñaTexto, .Campo = ConfiguracionFEArchivoContraseñaCampo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty}
        }

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Agrega los parámetros del objeto <strong>MySqlComando</strong>.
    ''' </summary>
    ''' <param name="MySqlComando"><strong>MySqlCommand</strong> al cual se se le agregan los parámetros.</param>
    ''' <param name="Objeto"><strong>Registro del Objeto</strong> de donde se toma los valores para agregárselos al <strong>MySqlCommand</strong>.</param>
    ''' <param name="Sufijo"><strong>Si tiene un valor se agrega como sufijo al Nombre del Parámetro</strong></param>
    ''' <creationDate>2016/11/08</creationDate>
    '''*************************************************************************************************************************************************************
    Public Overloads Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")

      ' One parameter is added for each of the ten fields, whatever the SET clause contains.
      ' Sufijo is appended to every name, so calling this twice with different suffixes binds two
      ' distinct sets of values on the same command.
      With Objeto
        MySqlComando.Parameters.AddWithValue(ConfiguracionAvisosDesdeParámetro & Sufijo, .AvisosDesde)
        MySqlComando.Parameters.AddWithValue(ConfiguracionAvisosHostParámetro & Sufijo, .AvisosHost)
        MySqlComando.Parameters.AddWithValue(ConfiguracionAvisosPuertoParámetro & Sufijo, .AvisosPuerto)
        MySqlComando.Parameters.AddWithValue(ConfiguracionAvisosSSLParámetro & Sufijo, .AvisosSSL)
        MySqlComando.Parameters.AddWithValue(ConfiguracionAvisosUsuarioParámetro & Sufijo, .AvisosUsuario)
        ' Only this field is ciphered before binding, and FillRecordFromDataReader deciphers it
        ' with the same key. If CadenaDeSeguridad differs between the write and the read, the text
        ' will not come back as it was.
        MySqlComando.Parameters.AddWithValue(ConfiguracionAvisosContraseñaParámetro & Sufijo, CifrarAscii(.AvisosContraseña, EstructuraGlobal.CadenaDeSeguridad))
        MySqlComando.Parameters.AddWithValue(ConfiguracionAvisosAsuntoParámetro & Sufijo, .AvisosAsunto)
        MySqlComando.Parameters.AddWithValue(ConfiguracionFEArchivoKeyParámetro & Sufijo, .FEArchivoKey)
        MySqlComando.Parameters.AddWithValue(ConfiguracionFEArchivoCerParámetro & Sufijo, .FEArchivoCer)
        ' FEContraseña is bound exactly as held, which matches the read side, where it is also
        ' taken without deciphering.
        MySqlComando.Parameters.AddWithValue(ConfiguracionFEArchivoContraseñaParámetro & Sufijo, .FEContraseña)
      End With

    End Sub

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Define la sentencia Select de la tabla <b>configuracion</b>.
    ''' </summary>
    ''' <param name="ListaCampos">Lista de Campos que serán consultados. De esta forma se aprovecha cuando se hacen join con otras tablas.</param>
    ''' <param name="Parámetros">Cuando es Nothing se toma los valores dafault</param>
    ''' <creationDate>2016/11/08</creationDate>
    '''*************************************************************************************************************************************************************
    Public Shared Overloads Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional Parámetros As Parámetros = Nothing) As String

      ' The field list is placed verbatim between the SELECT prefix and the FROM fragment, with no
      ' substitution. It must therefore be a complete comma-separated column list with no trailing
      ' comma, and it must be written for the MySQL Connector/NET syntax named here.
      GetSentenciaSelect = ZenriTor.Core.Database.Funciones.GetSentenciaSelect(EstatementSelect & ListaCampos & EstatementSelectFROM, Parámetros, ServidoresEnum.MySql_Connector_NET, True)

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Define la sentencia Select de la tabla <b>configuracion</b>.
    ''' </summary>
    ''' <param name="ListaCamposForFindRecord">Lista de campos para la búsqueda de registros.</param>
    ''' <param name="Parámetros">Cuando es Nothing se toma los valores dafault</param>
    ''' <creationDate>2016/12/15</creationDate>
    '''*************************************************************************************************************************************************************
    Public Shared Overloads Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional Parámetros As Parámetros = Nothing) As String

      ' Same assembly as GetSentenciaSelect, but the default list gives every column an AS name
      ' such as AvisosDesde, so result columns carry the readable names instead of the raw table
      ' names.
      GetSentenciaSelectForFindRecord = ZenriTor.Core.Database.Funciones.GetSentenciaSelect(EstatementSelect & ListaCamposForFindRecord & EstatementSelectFROM, Parámetros, ServidoresEnum.MySql_Connector_NET, True)

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Define la sentencia Select de la tabla <b>configuracion</b>.
    ''' </summary>
    ''' <param name="Parámetros">Cuando es Nothing se toma los valores dafault</param>
    ''' <creationDate>2016/11/08</creationDate>
    ''' <lastUpdateDate>2017/08/02</lastUpdateDate>
    ''' <remarks>
    ''' NO SE pueden tener espacios o saltos de línea al principio y al final de la sentencia,
    ''' porque ocacionan un error al consultar y regresar 0 registros
    ''' </remarks>
    '''*************************************************************************************************************************************************************
    Public Overloads Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String

      ' Unlike the other two selects, no caller list is used here. The whole statement comes from
      ' the EstatementSelectForReports constant, and that constant is what the whitespace remark
      ' applies to.
      GetSentenciaSelectForReports = ZenriTor.Core.Database.Funciones.GetSentenciaSelect(EstatementSelectForReports, Parámetros, ServidoresEnum.MySql_Connector_NET, True)

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Define la sentencia Insert de la tabla <b>configuracion</b>.
    ''' </summary>
    ''' <creationDate>2017/02/06</creationDate>
    '''*************************************************************************************************************************************************************
    Public Overloads Shared Function GetSentenciaInsert() As String

      ' Returns the constant unchanged. No parameters are bound here, so a caller has to add them
      ' before executing.
      GetSentenciaInsert = EstatementInsert

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Define la sentencia Delete de la tabla <b>configuracion</b>.
    ''' </summary>
    ''' <creationDate>2017/02/06</creationDate>
    '''*************************************************************************************************************************************************************
    Public Overloads Shared Function GetSentenciaDelete() As String

      ' Returns the constant unchanged. As with the insert, parameter binding is left to the
      ' caller.
      GetSentenciaDelete = EstatementDelete

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Define la sentencia Update de la tabla <b>configuracion</b>.
    ''' </summary>
    ''' <creationDate>2017/04/12</creationDate>
    ''' <returns>Retorna String Empty cuando no hay cambios en el registro</returns>
    '''*************************************************************************************************************************************************************
    Public Shadows Function GetSentenciaUpdate() As String

      ' An empty result is the "nothing changed" signal that UpdateRecord tests before executing
      ' anything.
      GetSentenciaUpdate = String.Empty

      With Me
        ' A quick test of whether any of the ten fields differs from the snapshot. It needs
        ' RegistroOriginal to be set first, which happens in InicializaRegistro after FillRecord
        ' or a successful update. The password is compared as readable text, because both sides
        ' hold deciphered values.
        If .AvisosDesde() <> Me.RegistroOriginal.AvisosDesde OrElse
           .AvisosHost() <> Me.RegistroOriginal.AvisosHost OrElse
           .AvisosPuerto() <> Me.RegistroOriginal.AvisosPuerto OrElse
           .AvisosSSL() <> Me.RegistroOriginal.AvisosSSL OrElse
           .AvisosUsuario() <> Me.RegistroOriginal.AvisosUsuario OrElse
           .AvisosContraseña() <> Me.RegistroOriginal.AvisosContraseña OrElse
           .AvisosAsunto() <> Me.RegistroOriginal.AvisosAsunto OrElse
           .FEArchivoKey() <> Me.RegistroOriginal.FEArchivoKey OrElse
           .FEArchivoCer() <> Me.RegistroOriginal.FEArchivoCer OrElse
           .FEContraseña() <> Me.RegistroOriginal.FEContraseña Then

          ' Example: if only AvisosHost and AvisosPuerto changed, the result is this prefix, then
          ' the host fragment, then the port fragment, with the final character trimmed and the
          ' WHERE fragment appended.
          GetSentenciaUpdate = EstatementUpdate

          ' Each field adds its own SET fragment only when it differs, in a fixed order. Unchanged
          ' columns are never written, even though AddParámetros binds all of them.
          If .AvisosDesde() <> Me.RegistroOriginal.AvisosDesde Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónDatosAvisosDesde
          End If

          If .AvisosHost() <> Me.RegistroOriginal.AvisosHost Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónDatosAvisosHost
          End If

          If .AvisosPuerto <> Me.RegistroOriginal.AvisosPuerto Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónDatosAvisosPuerto
          End If

          If .AvisosSSL <> Me.RegistroOriginal.AvisosSSL Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónDatosAvisosSSL
          End If

          If .AvisosUsuario() <> Me.RegistroOriginal.AvisosUsuario Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónDatosAvisosUsuario
          End If

          If .AvisosContraseña() <> Me.RegistroOriginal.AvisosContraseña Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónDatosAvisosContraseña
          End If

          If .AvisosAsunto() <> Me.RegistroOriginal.AvisosAsunto Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónDatosAvisosAsunto
          End If

          If .FEArchivoKey() <> Me.RegistroOriginal.FEArchivoKey Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónFEArchivoKey
          End If

          If .FEArchivoCer() <> Me.RegistroOriginal.FEArchivoCer Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónFEArchivoCer
          End If

          ' This fragment is chosen by FEContraseña, while the parameter AddParámetros binds for
          ' this value uses the ConfiguracionFEArchivoContraseñaParámetro name.
          If .FEContraseña() <> Me.RegistroOriginal.FEContraseña Then
            GetSentenciaUpdate &= EstatementUpdateSET_ConfiguraciónFEContraseña
          End If

          '' Se elimina la última coma.
          GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)

          ' The trim before this removes exactly one character, so the last SET fragment appended
          ' must end with that separator. The WHERE fragment is then added to pick out the row to
          ' update.
          GetSentenciaUpdate &= EstatementUpdateWHERE_ConfiguraciónIDUnico
        End If
      End With

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Lee de la Base de Datos y asigna a la clase.
    ''' </summary>
    ''' <param name="Parámetros">Cuando es Nothing se toma los valores dafault</param>
    ''' <returns>Devuelve un valor numérico entero que indica la cantidad de registros afectados por el Select.</returns>
    ''' <creationDate>2016/12/21</creationDate>
    ''' <lastUpdateDate>2017/10/25</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer

      ' The consulting status is raised before any connection is opened, so listeners see it even
      ' if the open fails.
      RaiseEvent EstatusChanged(EstatusConsultandoRegistro)

      Dim RecordsAffected = 0
      ' Inside the instance, ListaCampos resolves to the inherited Estructura constant. The reader
      ' therefore returns raw column names, which are the names FillRecordFromDataReader looks up.
      Dim MySqlStatement = GetSentenciaSelect(ListaCampos, Parámetros)

      Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando = New MySqlCommand(MySqlStatement, MySqlConexión)

      Dim MySqlDataReader As MySqlDataReader = Nothing

      Try

        MySqlConexión.Open()
        ' CloseConnection makes closing the reader close the connection too. The Finally block
        ' still disposes both.
        MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

        ' Each row overwrites the fields and retakes the snapshot. With several rows the last one
        ' wins, and with none the object keeps its previous values and previous snapshot while 0
        ' is returned.
        While (MySqlDataReader.Read())

          FillRecordFromDataReader(MySqlDataReader)
          ' The snapshot is retaken right after loading, so a later GetSentenciaUpdate only sees
          ' edits made after this read.
          InicializaRegistro()

          ' Counts rows read, not rows changed; for a single matching record the result is 1.
          RecordsAffected += 1

        End While

      Catch MySqlException As MySqlException

        ' The error status is raised before rethrowing, and the empty status at the end is
        ' skipped, so listeners are left showing the error.
        RaiseEvent EstatusChanged(EstatusError)

        Throw MySqlException
      Catch Exception As Exception

        RaiseEvent EstatusChanged(EstatusError)

        Throw Exception
      Finally
        ' Each object is checked before release, because an exception thrown by Open or
        ' ExecuteReader can leave the reader still Nothing.
        If Not MySqlDataReader Is Nothing Then MySqlDataReader.Close()
        If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
      End Try

      ' An empty status marks the end of a successful read.
      RaiseEvent EstatusChanged(String.Empty)

      Return RecordsAffected

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Lee el DataReader y asigna a la clase.
    ''' </summary>
    ''' <param name="DataReader">DataReader que se utiliza para leer los registros.</param>
    ''' <remarks>
    ''' Ya sea produce QUE LA NOMECLATURA DEL CAMPO CON EL [ALIAS] PUEDE TENER UN LAG--
    ''' <see cref="ListaCamposWithAlias"></see>
    ''' </remarks>
    ''' <creationDate>2017/01/12</creationDate>
    ''' <lastUpdateDate>2017/10/25</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)

      ' Every lookup is by column name, so the query must return columns named exactly as the
      ' ConfiguracionXCampo constants. A missing column raises an exception from the reader
      ' instead of being skipped.
      With Me

        ' DBNull columns are skipped, so those fields keep their prior value. Non-null values are
        ' converted implicitly by Visual Basic to each property's type, such as Integer for the
        ' port and Boolean for SSL.
        If Not IsDBNull(DataReader(ConfiguracionAvisosDesdeCampo)) Then .AvisosDesde = DataReader(ConfiguracionAvisosDesdeCampo)
        If Not IsDBNull(DataReader(ConfiguracionAvisosHostCampo)) Then .AvisosHost = DataReader(ConfiguracionAvisosHostCampo)
        If Not IsDBNull(DataReader(ConfiguracionAvisosPuertoCampo)) Then .AvisosPuerto = DataReader(ConfiguracionAvisosPuertoCampo)
        If Not IsDBNull(DataReader(ConfiguracionAvisosSSLCampo)) Then .AvisosSSL = DataReader(ConfiguracionAvisosSSLCampo)
        If Not IsDBNull(DataReader(ConfiguracionAvisosUsuarioCampo)) Then .AvisosUsuario = DataReader(ConfiguracionAvisosUsuarioCampo)
        ' Deciphering mirrors the ciphering in AddParámetros, which is why the object and its
        ' snapshot hold readable text while the table holds ciphered text.
        If Not IsDBNull(DataReader(ConfiguracionAvisosContraseñaCampo)) Then .AvisosContraseña = DescifrarAscii(DataReader(ConfiguracionAvisosContraseñaCampo), EstructuraGlobal.CadenaDeSeguridad)
        If Not IsDBNull(DataReader(ConfiguracionAvisosAsuntoCampo)) Then .AvisosAsunto = DataReader(ConfiguracionAvisosAsuntoCampo)

        If Not IsDBNull(DataReader(ConfiguracionFEArchivoKeyCampo)) Then .FEArchivoKey = DataReader(ConfiguracionFEArchivoKeyCampo)
        If Not IsDBNull(DataReader(ConfiguracionFEArchivoCerCampo)) Then .FEArchivoCer = DataReader(ConfiguracionFEArchivoCerCampo)
        If Not IsDBNull(DataReader(ConfiguracionFEArchivoContraseñaCampo)) Then .FEContraseña = DataReader(ConfiguracionFEArchivoContraseñaCampo)

      End With

    End Sub

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Actualiza un registro en la Base de Datos.
    ''' </summary>
    ''' <returns>Devuelve un valor numérico entero que indica la cantidad de registros afectados por el Update.</returns>
    ''' <creationDate>2017/04/12</creationDate>
    ''' <lastUpdateDate>2017/01/12</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Function UpdateRecord() As Integer

      ' This status is raised before the connection opens, so listeners see it even when the open
      ' fails.
      RaiseEvent EstatusChanged(EstatusInsertando)

      Dim RecordsAffected = 0
      ' The command is built with empty text and a Nothing transaction. Both are filled in only
      ' after the connection is open.
      Dim MySqlStatement = String.Empty

      Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      Dim MySqlCommand As MySqlCommand = New MySqlCommand(MySqlStatement, MySqlConexión, MySqlTransacción)

      Try

        '' Abrimos inmediatamente la conexión para poder iniciar la transacción
        MySqlConexión.Open()

        ' BeginTransaction needs an open connection. Assigning the transaction to the command is
        ' required, or ExecuteNonQuery would run outside it.
        MySqlTransacción = MySqlConexión.BeginTransaction
        MySqlCommand.Transaction = MySqlTransacción

        MySqlStatement = GetSentenciaUpdate()

        ' An empty statement means no field changed. The transaction is then rolled back, nothing
        ' is sent, and 0 is returned.
        If MySqlStatement <> String.Empty Then

          MySqlCommand.CommandText = MySqlStatement
          ' Clearing guarantees the command carries only the two parameter sets added next.
          MySqlCommand.Parameters.Clear()

          ' The snapshot values are bound under the ORIGINAL suffix and the current values under
          ' plain names, so the statement can use both the old and new value of each field.
          AddParámetros(MySqlCommand, Me.RegistroOriginal, ParámetroSufijoORIGINAL)
          AddParámetros(MySqlCommand, Me)

          RecordsAffected = MySqlCommand.ExecuteNonQuery
          ' The commit happens before the snapshot is retaken. If execution or commit throws,
          ' RegistroOriginal keeps the old values and the same changes are detected on the next
          ' attempt.
          MySqlTransacción.Commit()
          InicializaRegistro()
        Else
          ' Rolls back the empty transaction opened above, so nothing is left pending on the
          ' connection.
          MySqlTransacción.Rollback()
        End If

      Catch MySqlException As MySqlException
        ' The transaction is Nothing when Open or BeginTransaction failed, and this test avoids
        ' calling Rollback on it in that case.
        If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(EstatusError)

        Throw MySqlException
      Catch Exception As Exception
        If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(EstatusError)

        Throw Exception
      Finally
        ' Releases the command, then the transaction, then the connection, after either a commit
        ' or a rollback.
        If Not MySqlCommand Is Nothing Then MySqlCommand.Dispose()
        If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
        '' Se cierra y se libera la conexión
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
      End Try

      RaiseEvent EstatusChanged(String.Empty)
      ' Returns the count reported by ExecuteNonQuery, or 0 when nothing changed.
      Return RecordsAffected

    End Function

  End Class
End Namespace
