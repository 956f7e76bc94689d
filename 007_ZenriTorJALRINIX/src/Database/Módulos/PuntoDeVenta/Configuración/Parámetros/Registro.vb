' Holds the point-of-sale configuration parameters as one record, reads it from MySQL and writes
' back only the columns that changed. FillRecord fills the fields through
' FillRecordFromDataReader, then InicializaRegistro copies them into RegistroOriginal, the
' snapshot that GetSentenciaUpdate compares against when UpdateRecord runs. ParámetrosEspeciales
' is handled apart from the table: it is read from and saved to the common special-parameters
' record for the PVTA application. Progress goes out through EstatusChanged, which starts with a
' reading or updating message and ends with an empty string on success.
Namespace Database.Módulos.PuntoDeVenta.Configuración.Parámetros
Public Class Registro
  Inherits Estructura

  ''' <summary>
  ''' Raised with a status text when each database operation starts, with an error message just
  ''' before a failure is rethrown, and with an empty string when the operation ends normally.
  ''' </summary>
  Public Event EstatusChanged(ByVal Estatus As String)

  ''' <summary>
  ''' Snapshot of the last loaded or saved values. It is Nothing until InicializaRegistro runs, and
  ''' GetSentenciaUpdate reads it without a check, so it must be set first.
  ''' </summary>
  Private mRegistroOriginal As Registro = Nothing

  ''' <summary>
  ''' These defaults stay after loading for any column that comes back as DBNull, because
  ''' FillRecordFromDataReader only assigns non-null columns.
  ''' </summary>
  Public Sub New()
    MyBase.New
    IniciarFoliaciónDiariamente = True
    ArtículoFacturación = ""
    UnoDefault = True
    PagoTotalDefault = True
    ConfiguraciónTicket = ""
    ConfiguraciónCorte = ""
    ConfiguraciónPago = ""
    ClavesDeSeguridad = ""
    ConfiguraciónEfectivo = ""
    ParámetrosEspeciales = ""
  End Sub

  ''' <summary>
  ''' Always replaces Destino with a new instance, so the caller's variable ends up pointing at a
  ''' fresh copy. ParámetrosEspeciales is copied along with the nine table columns.
  ''' </summary>
  Public Shadows Sub Clonar(ByRef Destino As Registro)
    Destino = New Registro
    With Destino
      .IniciarFoliaciónDiariamente = Me.IniciarFoliaciónDiariamente
      .ArtículoFacturación = Me.ArtículoFacturación
      .UnoDefault = Me.UnoDefault
      .PagoTotalDefault = Me.PagoTotalDefault
      .ConfiguraciónTicket = Me.ConfiguraciónTicket
      .ConfiguraciónCorte = Me.ConfiguraciónCorte
      .ConfiguraciónPago = Me.ConfiguraciónPago
      .ClavesDeSeguridad = Me.ClavesDeSeguridad
      .ConfiguraciónEfectivo = Me.ConfiguraciónEfectivo
      .ParámetrosEspeciales = Me.ParámetrosEspeciales
    End With
  End Sub

  Public Property RegistroOriginal() As Registro
    Get
      Return mRegistroOriginal
    End Get
    Set(Value As Registro)
      mRegistroOriginal = Value
    End Set
  End Property

  Public Shadows Sub InicializaRegistro()
    ' RegistroOriginal is a property passed ByRef, so Visual Basic writes the new copy back
    ' through its setter; this is what refreshes the snapshot.
    Clonar(RegistroOriginal)
  End Sub

  ''' <summary>
  ''' Describes the four columns shown in the search grid. CarpetaRegEdit is not read here.
  ''' </summary>
  Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
    Return New List(Of ZenriTor.Core.Database.Bases.Columna) From
    {
      New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Foliación Diariamente", .Campo = FolInicDiar, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
      New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Artículo de Facturación", .Campo = ArtFacturación, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
      New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Unidades Default", .Campo = UnoDef, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
      New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Pago Total Default", .Campo = PagoTotDefault, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""}
    }
  End Function

  ''' <summary>
  ''' Each parameter name is the column name plus Sufijo, so two records can be bound in one
  ''' command: the original values under names ending in Ant, and the current values under the plain
  ''' names. ParámetrosEspeciales is not bound.
  ''' </summary>
  Public Overloads Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
    With Objeto
      MySqlComando.Parameters.AddWithValue(FolInicDiar & Sufijo, .IniciarFoliaciónDiariamente)
      ' An empty billing article is replaced with Nothing on the passed object itself. After
      ' UpdateRecord, both Me and RegistroOriginal may therefore hold Nothing here.
      If .ArtículoFacturación = "" Then .ArtículoFacturación = Nothing
      MySqlComando.Parameters.AddWithValue(ArtFacturación & Sufijo, .ArtículoFacturación)
      MySqlComando.Parameters.AddWithValue(UnoDef & Sufijo, .UnoDefault)
      MySqlComando.Parameters.AddWithValue(PagoTotDefault & Sufijo, .PagoTotalDefault)
      MySqlComando.Parameters.AddWithValue(CfgTicket & Sufijo, .ConfiguraciónTicket)
      MySqlComando.Parameters.AddWithValue(CfgCorte & Sufijo, .ConfiguraciónCorte)
      MySqlComando.Parameters.AddWithValue(CfgPago & Sufijo, .ConfiguraciónPago)
      MySqlComando.Parameters.AddWithValue(CfgClavesSeg & Sufijo, .ClavesDeSeguridad)
      MySqlComando.Parameters.AddWithValue(CfgEfectivo & Sufijo, .ConfiguraciónEfectivo)
    End With
  End Sub

  Public Overloads Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "pvcp_ini_fol,pvcp_fac_art,pvcp_uno_def,pvcp_pag_tot,pvcp_cfg_tic,pvcp_cfg_cor,pvcp_cfg_pag,pvcp_cfg_seg,pvcp_cfg_efe", _
                                                      Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
    ' The column list comes right after PreCampos, so an empty ListaCampos, which FillRecord
    ' passes, leaves only PreCampos before FROM.
    Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(PreCampos & ListaCampos & _
    " FROM " & NombreTablaForDB & " " & NombreAliasTablaForDB, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.Ambos, True)
  End Function

  Public Shadows Function GetSentenciaUpdate() As String
    Dim SQLUpdate As String = ""
    ' Returns an empty string when none of the nine table columns differ from the snapshot, and
    ' UpdateRecord treats that as nothing to save. ParámetrosEspeciales is not compared.
    If IniciarFoliaciónDiariamente <> RegistroOriginal.IniciarFoliaciónDiariamente OrElse ArtículoFacturación <> RegistroOriginal.ArtículoFacturación OrElse UnoDefault <> RegistroOriginal.UnoDefault OrElse PagoTotalDefault <> RegistroOriginal.PagoTotalDefault OrElse ConfiguraciónTicket <> RegistroOriginal.ConfiguraciónTicket OrElse ConfiguraciónCorte <> RegistroOriginal.ConfiguraciónCorte OrElse ConfiguraciónPago <> RegistroOriginal.ConfiguraciónPago OrElse ClavesDeSeguridad <> RegistroOriginal.ClavesDeSeguridad OrElse ConfiguraciónEfectivo <> RegistroOriginal.ConfiguraciónEfectivo Then
      SQLUpdate = "UPDATE " & NombreTablaForDB & " SET "
      If IniciarFoliaciónDiariamente <> RegistroOriginal.IniciarFoliaciónDiariamente Then SQLUpdate &= FolInicDiar & " = @" & FolInicDiar & ","
      If ArtículoFacturación <> RegistroOriginal.ArtículoFacturación Then SQLUpdate &= ArtFacturación & " = @" & ArtFacturación & ","
      If UnoDefault <> RegistroOriginal.UnoDefault Then SQLUpdate &= UnoDef & " = @" & UnoDef & ","
      If PagoTotalDefault <> RegistroOriginal.PagoTotalDefault Then SQLUpdate &= PagoTotDefault & " = @" & PagoTotDefault & ","
      If ConfiguraciónTicket <> RegistroOriginal.ConfiguraciónTicket Then SQLUpdate &= CfgTicket & " = @" & CfgTicket & ","
      If ConfiguraciónCorte <> RegistroOriginal.ConfiguraciónCorte Then SQLUpdate &= CfgCorte & " = @" & CfgCorte & ","
      If ConfiguraciónPago <> RegistroOriginal.ConfiguraciónPago Then SQLUpdate &= CfgPago & " = @" & CfgPago & ","
      If ClavesDeSeguridad <> RegistroOriginal.ClavesDeSeguridad Then SQLUpdate &= CfgClavesSeg & " = @" & CfgClavesSeg & ","
      If ConfiguraciónEfectivo <> RegistroOriginal.ConfiguraciónEfectivo Then SQLUpdate &= CfgEfectivo & " = @" & CfgEfectivo & ","
      ' Each changed column adds "col = @col,", so the trailing comma is removed. With only
      ' UnoDefault changed, the result is UPDATE <table> SET <UnoDef> = @<UnoDef>.
      Dim tEstr As String = SQLUpdate.Substring(0, SQLUpdate.Length - 1)
      SQLUpdate = tEstr
    End If
    Return SQLUpdate
  End Function

  ''' <summary>
  ''' Returns the number of rows read. Each row overwrites the fields and takes a new snapshot, so
  ''' the last row wins; with no rows the fields and RegistroOriginal stay as they were.
  ''' </summary>
  Public Overloads Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
    RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgLeyendoDeDB)
    Dim Afectados As Integer = 0
    Dim SQLQuery As String = GetSentenciaSelect("", Parámetros)
    Dim DBConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    Dim DBComando As New MySql.Data.MySqlClient.MySqlCommand(SQLQuery, DBConexión)
    Dim DBDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
    Try
      DBConexión.Open()
      DBDataReader = DBComando.ExecuteReader(CommandBehavior.CloseConnection)
      Do While DBDataReader.Read()
        FillRecordFromDataReader(DBDataReader)
        InicializaRegistro()
        Afectados += 1
      Loop
    Catch myerror As MySql.Data.MySqlClient.MySqlException
      RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgErrorAlLeerDeDB) : Throw myerror
    Catch ex As Exception
      RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgErrorAlLeerDeDB) : Throw ex
    Finally
      If IsNothing(DBDataReader) = False Then DBDataReader.Close()
      If IsNothing(DBComando) = False Then DBComando.Dispose()
      If DBConexión IsNot Nothing Then DBConexión.Dispose()
    End Try
    ' Loading the special parameters is best effort: any exception is swallowed and
    ' ParámetrosEspeciales keeps its previous value. It runs after InicializaRegistro, so the
    ' snapshot holds the older value.
    Try
      Dim Aplicaciones As New ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro
      With Aplicaciones
        .FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro.TblCampos.Sistema.Campo & "='" & ZenriTor.JALRINIX.Módulos.Aplicaciones.AplicacionesEnum.PVTA.ToString & "'"})
      End With
      If IsNothing(Aplicaciones) = False Then ParámetrosEspeciales = Aplicaciones.Parámetros
    Catch ex As Exception
    End Try
    RaiseEvent EstatusChanged("")
    Return Afectados
  End Function


  ''' <summary>
  ''' Assigns each column only when it is not DBNull and otherwise keeps the current value. CType
  ''' throws if a column holds an incompatible type.
  ''' </summary>
  Public Shadows Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
    If IsDBNull(DataReader(FolInicDiar)) = False Then IniciarFoliaciónDiariamente = CType(DataReader(FolInicDiar), Boolean)
    If IsDBNull(DataReader(ArtFacturación)) = False Then ArtículoFacturación = CType(DataReader(ArtFacturación), String)
    If IsDBNull(DataReader(UnoDef)) = False Then UnoDefault = CType(DataReader(UnoDef), Boolean)
    If IsDBNull(DataReader(PagoTotDefault)) = False Then PagoTotalDefault = CType(DataReader(PagoTotDefault), Boolean)
    If IsDBNull(DataReader(CfgTicket)) = False Then ConfiguraciónTicket = CType(DataReader(CfgTicket), String)
    If IsDBNull(DataReader(CfgCorte)) = False Then ConfiguraciónCorte = CType(DataReader(CfgCorte), String)
    If IsDBNull(DataReader(CfgPago)) = False Then ConfiguraciónPago = CType(DataReader(CfgPago), String)
    If IsDBNull(DataReader(CfgClavesSeg)) = False Then ClavesDeSeguridad = CType(DataReader(CfgClavesSeg), String)
    If IsDBNull(DataReader(CfgEfectivo)) = False Then ConfiguraciónEfectivo = CType(DataReader(CfgEfectivo), String)
  End Sub

  Public Overloads Function UpdateRecord() As Integer
    RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgActualizandoEnDB)
    Dim Afectados As Integer = 0
    Dim SQLUpdate As String = "", DBConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    Dim DBTran As MySql.Data.MySqlClient.MySqlTransaction = Nothing, DBComando As New MySql.Data.MySqlClient.MySqlCommand(SQLUpdate, DBConexión, DBTran)
    Try
      ' The UPDATE text is built only after the connection and transaction are open. When it comes
      ' back empty, the transaction is rolled back and Afectados stays 0.
      DBConexión.Open() : DBTran = DBConexión.BeginTransaction() : SQLUpdate = GetSentenciaUpdate()
      If SQLUpdate <> "" Then
        ' Parameters are cleared first, then the snapshot is bound with suffix Ant and the current
        ' values under the plain names that the SET clause uses.
        DBComando.CommandText = SQLUpdate : DBComando.Parameters.Clear() : AddParámetros(DBComando, RegistroOriginal, "Ant") : AddParámetros(DBComando, Me)
        ' Taking the snapshot again only after Commit means the next comparison is against what
        ' was actually saved.
        Afectados = DBComando.ExecuteNonQuery() : DBTran.Commit() : InicializaRegistro()
      Else
        DBTran.Rollback()
      End If
    Catch myerror As MySql.Data.MySqlClient.MySqlException
      If IsNothing(DBTran) = False Then DBTran.Rollback()
      RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgErrorAlLeerDeDB) : Throw myerror
    Catch ex As Exception
      If IsNothing(DBTran) = False Then DBTran.Rollback()
      RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgErrorAlLeerDeDB) : Throw ex
    Finally
      If IsNothing(DBComando) = False Then DBComando.Dispose()
      If IsNothing(DBTran) = False Then DBTran.Dispose()
      If IsNothing(DBConexión) = False Then DBConexión.Dispose()
    End Try
    ' Runs whenever no exception was thrown, even if the table had no changes. It saves
    ' ParámetrosEspeciales under the PVTA catalogue and the module's record id, and its result is
    ' not counted in Afectados.
    Dim AplicPrmEspeciales As New ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro
    With AplicPrmEspeciales
      .Catálogo = ZenriTor.JALRINIX.Módulos.Aplicaciones.AplicacionesEnum.PVTA.ToString
      .Código = ZenriTor.JALRINIX.Módulos.Comunes.MenúPrincipal.Archivo.PuntoDeVenta.Configuración.Parámetros.ModuloControl.IdRegistro
      .Parámetros = ParámetrosEspeciales
      .AddRecord(True)
    End With
    RaiseEvent EstatusChanged("")
    Return Afectados
  End Function

End Class

End Namespace
