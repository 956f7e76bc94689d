' Reads the inventory movement-type configuration rows from MySQL into Registro objects and writes
' back only what changed. Colección.FillRecords builds the query with Registro.GetSentenciaSelect,
' fills one Registro per row with FillRecordFromDataReader, then calls InicializaRegistro to keep
' a snapshot in RegistroOriginal. UpdateRecords compares each record with its snapshot through
' GetSentenciaUpdate and the Folio check, and runs every resulting statement in one transaction. A
' record must be snapshotted before it is compared, and the snapshots are refreshed only after a
' commit.
Imports ZenriTor.Core.Database

Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Inventarios.Configuración.Movimientos
  Public Class Colección
    Inherits List(Of Registro)

    ''' <summary>
    ''' Raised with a status text when work starts, on error, and with Cadenas.Vacío when work ends
    ''' without an exception.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

    ''' <summary>
    ''' Replaces the list contents with one snapshotted Registro per returned row and returns the
    ''' row count; for example, three rows give a result of 3.
    ''' </summary>
    Public Function FillRecords(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
      RaiseEvent EstatusChanged(Cadenas.Recuperando)
      FillRecords = 0
      ' Clearing comes before the query runs, so after a failure the list is left empty or partly
      ' filled.
      Clear()
      Dim SQL As String = Registro.GetSentenciaSelect(, Parámetros)
      Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(SQL, MySqlConexión)
      Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
      Dim Objeto As Registro
      Try
        MySqlConexión.Open()

        ' CloseConnection closes the connection together with the reader; the Finally block still
        ' disposes both.
        DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        While DataReader.Read()
          Objeto = New Registro
          Objeto.FillRecordFromDataReader(DataReader)
          ' The snapshot has to exist before GetSentenciaUpdate runs, because that method reads
          ' RegistroOriginal.
          Objeto.InicializaRegistro()
          Add(Objeto)
        End While

        FillRecords = Count
      Catch ex As MySql.Data.MySqlClient.MySqlException
        RaiseEvent EstatusChanged(Cadenas.ErrorAlRecuperar)
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(Cadenas.ErrorAlRecuperar)
        Throw ex
      Finally
        If Not DataReader Is Nothing Then DataReader.Close()
        If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
      End Try
      ' A Throw skips this line, so the empty status appears only after a successful load.
      RaiseEvent EstatusChanged(Cadenas.Vacío)
    End Function

    ''' <summary>
    ''' Returns the sum of rows affected by movement updates and folio updates. Folio inserts are
    ''' not counted, and an empty list opens no connection and returns 0.
    ''' </summary>
    Public Function UpdateRecords() As Integer
      RaiseEvent EstatusChanged(Cadenas.Actualizando)
      UpdateRecords = 0

      Dim SQL As String = Cadenas.Vacío
      If Me.Count > 0 Then
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
        Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing
        Try
          MySqlConexión.Open()
          MySqlTransacción = MySqlConexión.BeginTransaction()
          ' A single command is reused for every statement, and its parameters are cleared before
          ' each one so that names from the previous statement do not collide.
          MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(SQL, MySqlConexión, MySqlTransacción)
          Dim HuboCambios As Boolean = False
          For Each Registro As Registro In Me
            ' Se actualiza el movimiento.
            SQL = Registro.GetSentenciaUpdate
            If SQL <> Cadenas.Vacío Then
              HuboCambios = True
              MySqlComando.Parameters.Clear()
              ' Snapshot values go in under names ending in Cadenas.Original, and current values
              ' go in under the plain names, so the statement can refer to both.
              Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, Cadenas.Original)
              Registro.AddParámetros(MySqlComando, Registro)
              MySqlComando.CommandText = SQL
              UpdateRecords += MySqlComando.ExecuteNonQuery
            End If

            ' Se actualiza el folio.
            If Registro.Folio <> Registro.RegistroOriginal.Folio Then
              HuboCambios = True
              Dim Folio As New Comunes.Folios.Registro With {.Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código, .Módulo = JALRINIX.Módulos.Constantes.MóduloInventarios, .Movimiento = Registro.Código, .Siguiente = Registro.Folio}
              Folio.InicializaRegistro()
              ' This assignment runs after the snapshot, so the original-suffixed parameter
              ' carries Cadenas.SiguienteOriginal instead of the new folio.
              Folio.RegistroOriginal.Siguiente = Cadenas.SiguienteOriginal

              MySqlComando.CommandText = Comunes.Folios.Registro.GetSentenciaUpdate
              MySqlComando.Parameters.Clear()
              Comunes.Folios.Registro.AddParámetros(MySqlComando, Folio.RegistroOriginal, Cadenas.Original)
              Comunes.Folios.Registro.AddParámetros(MySqlComando, Folio)

              Dim FoliosActualizados As Integer = MySqlComando.ExecuteNonQuery
              UpdateRecords += FoliosActualizados
              ' When no folio row was updated, the same parameters are reused for an insert.
              If FoliosActualizados = 0 Then
                SQL = Comunes.Folios.Registro.GetSentenciaInsert
                MySqlComando.CommandText = SQL
                MySqlComando.ExecuteNonQuery()
              End If
            End If
          Next
          ' The commit happens only if at least one statement ran. Snapshots are refreshed only
          ' then, so an unchanged list causes no rewrite on the next call.
          If HuboCambios Then
            MySqlTransacción.Commit()
            For Each Registro As Registro In Me
              Registro.InicializaRegistro()
            Next
          Else
            MySqlTransacción.Rollback()
          End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
          ' The rollback happens before the rethrow, and the snapshots stay as they were, so the
          ' edits are still pending on a retry.
          If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
          RaiseEvent EstatusChanged(Cadenas.ErrorAlRecuperar)
          Throw ex
        Catch ex As Exception
          If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
          RaiseEvent EstatusChanged(Cadenas.ErrorAlRecuperar)
          Throw ex
        Finally
          If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
          If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
        End Try
      End If
      RaiseEvent EstatusChanged(Cadenas.Vacío)
    End Function

  End Class

  ''' <summary>
  ''' Holds the table name and its five columns in several forms. The WithAlias variants prefix each
  ''' column and result name with the literal [Alias] token, and the report lists cover only a
  ''' subset of the columns.
  ''' </summary>
  Public Class Estructura
    Inherits Bases.Templates.Movimientos

    Public Const TableName As String = "invcfgmov"
    Public Const ListaCampos As String = "icm_cod," &
                                         "icm_nom," &
                                         "icm_abr," &
                                         "icm_tip," &
                                         "icm_rep"
    Public Const ListaCamposForFindRecord As String = "icm_cod AS Código," &
                                                      "icm_nom AS Nombre," &
                                                      "icm_abr AS Abreviatura," &
                                                      "icm_tip AS Tipo," &
                                                      "icm_rep AS Reporte"
    Public Const ListaCamposForReports As String = "icm_cod AS TipoMovimiento_Código," &
                                                   "icm_nom AS TipoMovimiento_Nombre," &
                                                   "icm_abr AS TipoMovimiento_Abreviatura," &
                                                   "icm_tip AS TipoMovimiento_Tipo"
    Public Const ListaCamposWithAlias As String = "[Alias].icm_cod," &
                                                  "[Alias].icm_nom," &
                                                  "[Alias].icm_abr," &
                                                  "[Alias].icm_tip," &
                                                  "[Alias].icm_rep"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].icm_cod AS [Alias]_Código," &
                                                               "[Alias].icm_nom AS [Alias]_Nombre," &
                                                               "[Alias].icm_abr AS [Alias]_Abreviatura," &
                                                               "[Alias].icm_tip AS [Alias]_Tipo," &
                                                               "[Alias].icm_rep AS [Alias]_Reporte"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].icm_cod AS [Alias]_TipoMovimiento_Código," &
                                                            "[Alias].icm_nom AS [Alias]_TipoMovimiento_Nombre," &
                                                            "[Alias].icm_abr AS [Alias]_TipoMovimiento_Abreviatura"

  End Class

  Public Class Registro
    Inherits Estructura

    Public Sub New()
      Me.Código = 0
      Me.Nombre = Cadenas.Vacío
      Me.Abreviatura = Cadenas.Vacío
      Me.Tipo = ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.Ninguno
      Me.Reporte = 0
      ' A new record starts with Cadenas.FolioInicial as its folio and with Tipo set to Ninguno.
      Me.Folio = Cadenas.FolioInicial
    End Sub

    ''' <summary>
    ''' Stays Nothing until InicializaRegistro runs, and GetSentenciaUpdate needs it to be set.
    ''' </summary>
    Public Property RegistroOriginal As Registro

    ''' <summary>
    ''' Copies the six fields into a new Registro and, through ByRef, replaces the caller's
    ''' variable; the copy's own RegistroOriginal stays Nothing.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
      Destino = New Registro
      With Destino
        .Código = Me.Código
        .Nombre = Me.Nombre
        .Abreviatura = Me.Abreviatura
        .Tipo = Me.Tipo
        .Reporte = Me.Reporte
        .Folio = Me.Folio
      End With
    End Sub

    Public Sub InicializaRegistro()
      Clonar(RegistroOriginal)
    End Sub

    ''' <summary>
    ''' Adds five fields with an optional name suffix. Folio is left out because folio changes go
    ''' through Comunes.Folios.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand,
                                    ByVal Objeto As Registro,
                                    Optional ByVal Sufijo As String = "")
      With Objeto
        MySqlComando.Parameters.AddWithValue(Cadenas.ParamCódigo & Sufijo, .Código)
        MySqlComando.Parameters.AddWithValue(Cadenas.ParamNombre & Sufijo, .Nombre)
        MySqlComando.Parameters.AddWithValue(Cadenas.ParamAbreviatura & Sufijo, .Abreviatura)
        MySqlComando.Parameters.AddWithValue(Cadenas.ParamTipo & Sufijo, .Tipo)
        MySqlComando.Parameters.AddWithValue(Cadenas.ParamReporte & Sufijo, .Reporte)
      End With
    End Sub

    ''' <summary>
    ''' Joins fixed fragments with the field list, the working branch code and the inventory module
    ''' constant, then passes the result and the optional Parámetros to the core builder for MySql.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(
                                             Optional ByVal ListaCampos As String = Estructura.ListaCampos,
                                             Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing
                                             ) As String
      Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Cadenas.SelectOf & ListaCampos & Cadenas.CamposFrom & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & Cadenas.TablaMovimiento & JALRINIX.Módulos.Constantes.MóduloInventarios & Cadenas.PuntoYComa, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' Returns an empty string when no field differs from the snapshot. Otherwise it appends one
    ''' fragment per changed field, drops the final character, and appends the condition. For
    ''' example, if only Nombre and Tipo changed, the result is UpdateInvcfgmov, then igmNom, then
    ''' igmTip minus its last character, then CondicionUpdate.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String
      GetSentenciaUpdate = Cadenas.Vacío
      If Me.Código <> Me.RegistroOriginal.Código OrElse
         Me.Nombre <> Me.RegistroOriginal.Nombre OrElse
         Me.Abreviatura <> Me.RegistroOriginal.Abreviatura OrElse
         Me.Tipo <> Me.RegistroOriginal.Tipo OrElse
         Me.Reporte <> Me.RegistroOriginal.Reporte Then

        GetSentenciaUpdate = Cadenas.UpdateInvcfgmov

        If Me.Código <> Me.RegistroOriginal.Código Then GetSentenciaUpdate &= Cadenas.igmCod
        If Me.Nombre <> Me.RegistroOriginal.Nombre Then GetSentenciaUpdate &= Cadenas.igmNom
        If Me.Abreviatura <> Me.RegistroOriginal.Abreviatura Then GetSentenciaUpdate &= Cadenas.igmAbr
        If Me.Tipo <> Me.RegistroOriginal.Tipo Then GetSentenciaUpdate &= Cadenas.igmTip
        If Me.Reporte <> Me.RegistroOriginal.Reporte Then GetSentenciaUpdate &= Cadenas.igmRep

        GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)

        GetSentenciaUpdate &= Cadenas.CondicionUpdate
      End If
    End Function

    Public Event EstatusChanged(Estatus As String)

    ''' <summary>
    ''' Fills this instance itself. Each row overwrites the previous one, so with several rows the
    ''' last one wins, and the return value is the row count.
    ''' </summary>
    Public Function FillRecord(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
      RaiseEvent EstatusChanged(Cadenas.RecuperandoRegistro)
      FillRecord = 0
      Dim SQL As String = GetSentenciaSelect(, Parámetros)
      Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(SQL, MySqlConexión)
      Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()

        DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        While DataReader.Read()
          FillRecordFromDataReader(DataReader)
          InicializaRegistro()
          FillRecord += 1
        End While
      Catch ex As MySql.Data.MySqlClient.MySqlException
        RaiseEvent EstatusChanged(Cadenas.ErrorAlRecuperar)
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(Cadenas.ErrorAlRecuperar)
        Throw ex
      Finally
        If Not DataReader Is Nothing Then DataReader.Close()
        If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(Cadenas.Vacío)
    End Function

    ''' <summary>
    ''' Only non-null columns are assigned, so null columns keep their previous values. Folio is
    ''' read from a column outside the icm set, so the query must supply it.
    ''' </summary>
    Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
      If Not IsDBNull(DataReader(Cadenas.icmCod)) Then Me.Código = DataReader(Cadenas.icmCod)
      If Not IsDBNull(DataReader(Cadenas.icmNom)) Then Me.Nombre = DataReader(Cadenas.icmNom)
      If Not IsDBNull(DataReader(Cadenas.icmAbr)) Then Me.Abreviatura = DataReader(Cadenas.icmAbr)
      If Not IsDBNull(DataReader(Cadenas.icmTip)) Then Me.Tipo = CType(DataReader(Cadenas.icmTip), ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum)
      If Not IsDBNull(DataReader(Cadenas.icmRep)) Then Me.Reporte = DataReader(Cadenas.icmRep)
      If Not IsDBNull(DataReader(Cadenas.pmfFol)) Then Me.Folio = DataReader(Cadenas.pmfFol)
    End Sub

  End Class

End Namespace
