' Maps a branch between one MySQL table row and this record object and runs its reads and writes.
' FillRecord builds a SELECT through GetSentenciaSelect, copies each row in with
' FillRecordFromDataReader and then snapshots it into RegistroOriginal with InicializaRegistro.
' AddRecord, UpdateRecord and DeleteRecord each use a fresh connection and transaction and bind
' values through AddParámetros. Insert and update snapshot the record again after they succeed.
' Update depends on that snapshot, because GetSentenciaUpdate sets only the fields that differ
' from RegistroOriginal, so a record must be loaded or initialized before it is updated; progress
' and failures are reported through EstatusChanged.
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Generales.Sucursales

  Partial Public Class Registro
    Inherits Estructura

    ''' <summary>
    ''' Reads a single branch in ordencódigo order and passes its code to Folios.GetSiguienteFolio.
    ''' On an empty table the code is still "" from the constructor. Any failure is passed on to
    ''' the caller.
    ''' </summary>
    Public Shared Function GetSiguienteCódigo() As String
      Dim Código As String = ""

      ' A temporary Registro serves only as the reader, so the status events raised by its
      ' FillRecord go to this local instance and not to any caller's record.
      Dim Sucursal As New Registro
      Try
        Sucursal.FillRecord(New ZenriTor.Core.Database.Parámetros With {
                            .OrderBy = ordencódigo,
                            .NúmeroRegistros = 1})
        Código = Sucursal.Código
        Código = Folios.GetSiguienteFolio(Código, True)
      Catch exMySQL As MySqlException
        Throw exMySQL
      Catch ex As Exception
        Throw ex
      End Try

      ' Upper-casing is applied after GetSiguienteFolio, so the returned code is upper case
      ' whatever casing the stored code had.
      Return Código.ToUpper
    End Function

    ''' <summary>
    ''' FillRecord, AddRecord, UpdateRecord and DeleteRecord raise this with a working message when
    ''' they start. They raise errorapp before rethrowing a failure and "" when they finish
    ''' normally; "" is never raised after a failure.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)
    ''' <summary>
    ''' Holds the snapshot of the values last loaded or saved. It stays Nothing until
    ''' InicializaRegistro runs, and GetSentenciaUpdate and UpdateRecord dereference it without a
    ''' check.
    ''' </summary>
    Private _RegistroOriginal As Registro
    Public Property RegistroOriginal As Registro
      Get
        Return _RegistroOriginal
      End Get
      Set(ByVal value As Registro)
        _RegistroOriginal = value
      End Set
    End Property

    ''' <summary>
    ''' Every string starts as "" and Domicilio as a new object. Later comparisons, parameter
    ''' binding and FillRecordFromDataReader's With Me.Domicilio then work even for columns that
    ''' come back NULL.
    ''' </summary>
    Public Sub New()
      MyBase.New()

      Me.Código = ""
      Me.Nombre = ""
      Me.Domicilio = New Bases.Templates.Domicilio
      Me.Teléfono1 = ""
      Me.Teléfono2 = ""
      Me.ClienteParaAplicaciones = ""
    End Sub

    ''' <summary>
    ''' Because Destino is ByRef, the caller's variable is replaced by a new Registro rather than
    ''' overwritten field by field, so an old snapshot object is never shared with the live record.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
      Destino = New Registro
      With Destino
        .Código = Me.Código
        .Nombre = Me.Nombre
        ' The address copy is delegated to Domicilio.Clonar, which targets the new object's own
        ' Domicilio created by the constructor.
        Me.Domicilio.Clonar(.Domicilio)
        .Teléfono1 = Me.Teléfono1
        .Teléfono2 = Me.Teléfono2
        .ClienteParaAplicaciones = Me.ClienteParaAplicaciones
      End With
    End Sub

    ''' <summary>
    ''' Takes the snapshot that GetSentenciaUpdate compares against. Call it after every load or
    ''' save, or later updates will resend fields that are already stored.
    ''' </summary>
    Public Sub InicializaRegistro()
      Me.Clonar(Me.RegistroOriginal)
    End Sub

    ''' <summary>
    ''' Gives the grid columns for the record finder as 13 entries, one per field of the find-record
    ''' SELECT, in the same order. Only CódigoPostal is centered and has a format; all others are
    ''' left-aligned with an empty format.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
      Return New List(Of Columna) From {
        New Columna With {
                    .Texto = Código_Texto,
                    .Campo = nc_cod,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = Nombre_Texto,
                    .Campo = nac_cli_fac,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = Calle_Texto,
                    .Campo = dc_cal,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = NúmeroExterior_Texto,
                    .Campo = dc_num_ext,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = NúmeroInterior_Texto,
                    .Campo = dc_num_int,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = Colonia_Texto,
                    .Campo = dc_col,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = CódigoPostal_Texto,
                    .Campo = dc_cp,
                    .Alineación = AlineaciónColumnaEnum.Centro,
                    .Formato = Texto5},
        New Columna With {
                    .Texto = Ciudad_Texto,
                    .Campo = dc_ciu,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = Municipio_Texto,
                    .Campo = dc_mun,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = Estado_Texto,
                    .Campo = dc_est,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = País_Texto,
                    .Campo = dc_pai,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = Teléfono1_Texto,
                    .Campo = uc_t1,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""},
        New Columna With {
                    .Texto = Teléfono2_Texto,
                    .Campo = uc_t2,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""}
          }
    End Function

    ''' <summary>
    ''' Binds every field of Objeto under the p_ names plus Sufijo. UpdateRecord calls it twice,
    ''' once with prioriginal for the snapshot and once bare, so the two sets of names never
    ''' collide.
    ''' </summary>
    Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")

      With Objeto
        MySqlComando.Parameters.AddWithValue(p_cod & Sufijo, .Código)
        MySqlComando.Parameters.AddWithValue(p_nom & Sufijo, .Nombre)
        With .Domicilio
          MySqlComando.Parameters.AddWithValue(p_cal & Sufijo, .Calle)
          MySqlComando.Parameters.AddWithValue(p_num_ext & Sufijo, .NúmeroExterior)
          MySqlComando.Parameters.AddWithValue(p_num_int & Sufijo, .NúmeroInterior)
          MySqlComando.Parameters.AddWithValue(p_col & Sufijo, .Colonia)
          MySqlComando.Parameters.AddWithValue(p_cp & Sufijo, .CódigoPostal)
          MySqlComando.Parameters.AddWithValue(p_ciu & Sufijo, .Ciudad)
          MySqlComando.Parameters.AddWithValue(p_mun & Sufijo, .Municipio)
          MySqlComando.Parameters.AddWithValue(p_est & Sufijo, .Estado)
          MySqlComando.Parameters.AddWithValue(p_pai & Sufijo, .País)
        End With
        MySqlComando.Parameters.AddWithValue(p_tel1 & Sufijo, .Teléfono1)
        MySqlComando.Parameters.AddWithValue(p_tel2 & Sufijo, .Teléfono2)
        ' This writes Nothing back into Objeto itself, not just into the parameter. VB's string <>
        ' treats Nothing and "" as equal, so the change does not make GetSentenciaUpdate see a
        ' difference afterwards.
        If .ClienteParaAplicaciones = "" Then
          .ClienteParaAplicaciones = Nothing
        End If
        MySqlComando.Parameters.AddWithValue(nac_cli_app & Sufijo, .ClienteParaAplicaciones)
      End With
    End Sub

    ''' <summary>
    ''' The default list selects 14 columns, including gsuc_app_cli, which FillRecordFromDataReader
    ''' reads back. Any caller passing its own ListaCampos must still supply every column that
    ''' method reads.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(
        Optional ListaCampos As String = "gsuc_cod,gsuc_nom,gsuc_cal,gsuc_num_ext,gsuc_num_int,gsuc_col,gsuc_cp,gsuc_ciu,gsuc_mun,gsuc_est,gsuc_pai,gsuc_tel1,gsuc_tel2,gsuc_app_cli",
        Optional Parámetros As Parámetros = Nothing) As String

      Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
          tla & ListaCampos & tlb,
          Parámetros, ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' Same source as GetSentenciaSelect, but with aliased names for the finder grid and without
    ''' the application-client column (13 columns).
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(
        Optional ListaCamposForFindRecord As String = "gsuc_cod AS Código,gsuc_nom AS Nombre,gsuc_cal AS Calle,gsuc_num_ext AS NúmeroExterior,gsuc_num_int AS NúmeroInterior,gsuc_col AS Colonia,gsuc_cp AS CódigoPostal,gsuc_ciu AS Ciudad,gsuc_mun AS Municipio,gsuc_est AS Estado,gsuc_pai AS País,gsuc_tel1 AS Teléfono1,gsuc_tel2 AS Teléfono2",
        Optional Parámetros As Parámetros = Nothing) As String

      Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
          tla & ListaCamposForFindRecord & tlb,
          Parámetros, ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String

      Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
          tf,
          Parámetros, ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaInsert() As String
      Return ti
    End Function

    Public Shared Function GetSentenciaDelete() As String
      Return td
    End Function

    ''' <summary>
    ''' Returns "" when no field differs from RegistroOriginal. Otherwise it returns tu followed by
    ''' one fragment per changed field, then the search condition. For example, if only Nombre and
    ''' Teléfono1 changed, the result is tu &amp; unc_nom &amp; uuc_t1 with its last character
    ''' removed, then &amp; souc_id.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String
      Dim SentenciaUpdate As String = ""

      ' These 14 comparisons must match the 14 Ifs below. The outer test ensures at least one
      ' fragment is appended, so the trailing-character trim never cuts into tu itself.
      If Me.Código <> Me.RegistroOriginal.Código OrElse
        Me.Nombre <> Me.RegistroOriginal.Nombre OrElse
        Me.Domicilio.Calle <> Me.RegistroOriginal.Domicilio.Calle OrElse
        Me.Domicilio.NúmeroExterior <> Me.RegistroOriginal.Domicilio.NúmeroExterior OrElse
        Me.Domicilio.NúmeroInterior <> Me.RegistroOriginal.Domicilio.NúmeroInterior OrElse
        Me.Domicilio.Colonia <> Me.RegistroOriginal.Domicilio.Colonia OrElse
        Me.Domicilio.CódigoPostal <> Me.RegistroOriginal.Domicilio.CódigoPostal OrElse
        Me.Domicilio.Ciudad <> Me.RegistroOriginal.Domicilio.Ciudad OrElse
        Me.Domicilio.Municipio <> Me.RegistroOriginal.Domicilio.Municipio OrElse
        Me.Domicilio.Estado <> Me.RegistroOriginal.Domicilio.Estado OrElse
        Me.Domicilio.País <> Me.RegistroOriginal.Domicilio.País OrElse
        Me.Teléfono1 <> Me.RegistroOriginal.Teléfono1 OrElse
        Me.Teléfono2 <> Me.RegistroOriginal.Teléfono2 OrElse
        Me.ClienteParaAplicaciones <> Me.RegistroOriginal.ClienteParaAplicaciones Then

        ' When adding a field, add it to both the outer test and the per-field list, and bind it
        ' in AddParámetros as well.
        SentenciaUpdate = tu

        ' Se agregan aquellos campos que han cambiado
        If Me.Código <> Me.RegistroOriginal.Código Then
          SentenciaUpdate &= uc_cod
        End If
        If Me.Nombre <> Me.RegistroOriginal.Nombre Then
          SentenciaUpdate &= unc_nom
        End If
        If Me.Domicilio.Calle <> Me.RegistroOriginal.Domicilio.Calle Then
          SentenciaUpdate &= udc_cal
        End If
        If Me.Domicilio.NúmeroExterior <> Me.RegistroOriginal.Domicilio.NúmeroExterior Then
          SentenciaUpdate &= udc_num_ext
        End If
        If Me.Domicilio.NúmeroInterior <> Me.RegistroOriginal.Domicilio.NúmeroInterior Then
          SentenciaUpdate &= udc_num_int
        End If
        If Me.Domicilio.Colonia <> Me.RegistroOriginal.Domicilio.Colonia Then
          SentenciaUpdate &= udc_col
        End If
        If Me.Domicilio.CódigoPostal <> Me.RegistroOriginal.Domicilio.CódigoPostal Then
          SentenciaUpdate &= unc_cp
        End If
        If Me.Domicilio.Ciudad <> Me.RegistroOriginal.Domicilio.Ciudad Then
          SentenciaUpdate &= udc_ciu
        End If
        If Me.Domicilio.Municipio <> Me.RegistroOriginal.Domicilio.Municipio Then
          SentenciaUpdate &= udc_mun
        End If
        If Me.Domicilio.Estado <> Me.RegistroOriginal.Domicilio.Estado Then
          SentenciaUpdate &= udc_est
        End If
        If Me.Domicilio.País <> Me.RegistroOriginal.Domicilio.País Then
          SentenciaUpdate &= udc_pai
        End If
        If Me.Teléfono1 <> Me.RegistroOriginal.Teléfono1 Then
          SentenciaUpdate &= uuc_t1
        End If
        If Me.Teléfono2 <> Me.RegistroOriginal.Teléfono2 Then
          SentenciaUpdate &= uuc_t2
        End If
        If Me.ClienteParaAplicaciones <> Me.RegistroOriginal.ClienteParaAplicaciones Then
          SentenciaUpdate &= upc_app_cli
        End If

        ' Se elimina la última coma
        SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)

        ' Se completa la sentencia agregando la condición de búsqueda
        SentenciaUpdate &= souc_id
      End If

      ' An empty result tells UpdateRecord to roll back and report 0 rows.
      Return SentenciaUpdate
    End Function

    ''' <summary>
    ''' Returns how many rows the SELECT produced. Each row overwrites this same object, so with
    ''' several rows the record ends up holding the last one, and with none it keeps its prior
    ''' values.
    ''' </summary>
    Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
      RaiseEvent EstatusChanged(mensajecargando)
      Dim regresar As Integer = 0

      ' The empty first argument keeps the default column list, which matches what
      ' FillRecordFromDataReader reads.
      Dim SentenciaSelect As String = GetSentenciaSelect(, Parámetros)
      Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(SentenciaSelect, MySqlConexión)
      Dim MySqlDataReader As MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()

        ' CloseConnection ties the connection's lifetime to the reader, so closing the reader in
        ' Finally also closes the connection.
        MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        While MySqlDataReader.Read
          Me.FillRecordFromDataReader(MySqlDataReader)
          ' The snapshot is taken per row, so RegistroOriginal always matches the row just loaded.
          Me.InicializaRegistro()
          regresar += 1
        End While
      Catch exMySQL As MySqlException
        ' On failure the status is set to errorapp and the exception is rethrown. The Finally
        ' block still closes the reader and disposes the command and connection.
        RaiseEvent EstatusChanged(errorapp)
        Throw exMySQL
      Catch ex As Exception
        RaiseEvent EstatusChanged(errorapp)
        Throw ex
      Finally
        If Not (MySqlDataReader Is Nothing) Then
          MySqlDataReader.Close()
        End If
        If Not (MySqlComando Is Nothing) Then
          MySqlComando.Dispose()
        End If
        If Not (MySqlConexión Is Nothing) Then
          MySqlConexión.Dispose()
        End If
      End Try
      RaiseEvent EstatusChanged("")
      Return regresar
    End Function

    ''' <summary>
    ''' Copies only non-NULL columns. A NULL leaves the field unchanged, so it keeps "" from the
    ''' constructor or the value from a previous row.
    ''' </summary>
    Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)

      If Not IsDBNull(DataReader(nc_cod)) Then
        Me.Código = CType(DataReader(nc_cod), String)
      End If
      If Not IsDBNull(DataReader(nac_cli_fac)) Then
        Me.Nombre = CType(DataReader(nac_cli_fac), String)
      End If

      ' Address columns go into the existing Domicilio object rather than a new one.
      With Me.Domicilio
        If Not IsDBNull(DataReader(dc_cal)) Then
          .Calle = CType(DataReader(dc_cal), String)
        End If
        If Not IsDBNull(DataReader(dc_num_ext)) Then
          .NúmeroExterior = CType(DataReader(dc_num_ext), String)
        End If
        If Not IsDBNull(DataReader(dc_num_int)) Then
          .NúmeroInterior = CType(DataReader(dc_num_int), String)
        End If
        If Not IsDBNull(DataReader(dc_col)) Then
          .Colonia = CType(DataReader(dc_col), String)
        End If
        If Not IsDBNull(DataReader(dc_cp)) Then
          .CódigoPostal = CType(DataReader(dc_cp), String)
        End If
        If Not IsDBNull(DataReader(dc_ciu)) Then
          .Ciudad = CType(DataReader(dc_ciu), String)
        End If
        If Not IsDBNull(DataReader(dc_mun)) Then
          .Municipio = CType(DataReader(dc_mun), String)
        End If
        If Not IsDBNull(DataReader(dc_est)) Then
          .Estado = CType(DataReader(dc_est), String)
        End If
        If Not IsDBNull(DataReader(dc_pai)) Then
          .País = CType(DataReader(dc_pai), String)
        End If
      End With

      If Not IsDBNull(DataReader(uc_t1)) Then
        Me.Teléfono1 = CType(DataReader(uc_t1), String)
      End If

      If Not IsDBNull(DataReader(uc_t2)) Then
        Me.Teléfono2 = CType(DataReader(uc_t2), String)
      End If

      ' The read uses the column name nac_cli_apps, while AddParámetros binds under nac_cli_app.
      If Not IsDBNull(DataReader(nac_cli_apps)) Then
        Me.ClienteParaAplicaciones = CType(DataReader(nac_cli_apps), String)
      End If

    End Sub

    ''' <summary>
    ''' Inserts all fields of this record in one transaction and returns the affected row count, or
    ''' 0 when GetSentenciaInsert gives "".
    ''' </summary>
    Public Function AddRecord() As Integer
      RaiseEvent EstatusChanged(esguardando)
      Dim regresar As Integer = 0

      Dim SentenciaInsert As String = ""

      Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      Dim MySqlComando As New MySqlCommand(SentenciaInsert, MySqlConexión, MySqlTransacción)
      Try
        MySqlConexión.Open()
        ' The transaction is begun only after Open succeeds. If Open throws, the transaction
        ' variable stays Nothing and the Catch blocks skip the rollback.
        MySqlTransacción = MySqlConexión.BeginTransaction

        SentenciaInsert = GetSentenciaInsert()
        If SentenciaInsert <> "" Then
          MySqlComando.CommandText = SentenciaInsert
          MySqlComando.Parameters.Clear()
          ' No suffix is passed, so parameters carry the plain p_ names.
          AddParámetros(MySqlComando, Me)
          regresar = MySqlComando.ExecuteNonQuery()
          MySqlTransacción.Commit()
          ' After a successful commit the inserted values become the baseline for the next update.
          Me.InicializaRegistro()
        Else
          ' An empty statement still ends the transaction cleanly and leaves regresar at 0.
          MySqlTransacción.Rollback()
        End If
      Catch exMySQL As MySqlException
        If Not (MySqlTransacción Is Nothing) Then
          MySqlTransacción.Rollback()
        End If
        RaiseEvent EstatusChanged(errorapp)
        Throw exMySQL
      Catch ex As Exception
        If Not (MySqlTransacción Is Nothing) Then
          MySqlTransacción.Rollback()
        End If
        RaiseEvent EstatusChanged(errorapp)
        Throw ex
      Finally
        ' Disposal runs on success and on failure. Command and transaction are released before the
        ' connection that owns them.
        If Not (MySqlComando Is Nothing) Then
          MySqlComando.Dispose()
        End If
        If Not (MySqlTransacción Is Nothing) Then
          MySqlTransacción.Dispose()
        End If
        If Not (MySqlConexión Is Nothing) Then
          MySqlConexión.Dispose()
        End If
      End Try
      ' Reached only when no exception escaped, so "" marks a completed save.
      RaiseEvent EstatusChanged("")
      Return regresar
    End Function

    ''' <summary>
    ''' Sends only changed columns. It returns 0 without touching the database when nothing differs
    ''' from RegistroOriginal, which must not be Nothing.
    ''' </summary>
    Public Function UpdateRecord() As Integer
      RaiseEvent EstatusChanged(esactualizando)
      Dim regresar As Integer = 0

      Dim SentenciaUpdate As String = ""

      Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      Dim MySqlComando As New MySqlCommand(SentenciaUpdate, MySqlConexión, MySqlTransacción)
      Try
        MySqlConexión.Open()
        MySqlTransacción = MySqlConexión.BeginTransaction

        SentenciaUpdate = Me.GetSentenciaUpdate
        If SentenciaUpdate <> "" Then
          MySqlComando.CommandText = SentenciaUpdate
          MySqlComando.Parameters.Clear()
          ' The snapshot values are bound first with the prioriginal suffix for the search
          ' condition, then the current values without a suffix for the SET list. Both calls may
          ' turn an empty ClienteParaAplicaciones into Nothing.
          AddParámetros(MySqlComando, Me.RegistroOriginal, prioriginal)
          AddParámetros(MySqlComando, Me)
          regresar = MySqlComando.ExecuteNonQuery()
          MySqlTransacción.Commit()
          ' The saved values become the new baseline, so an immediate second UpdateRecord call
          ' produces no statement and returns 0.
          Me.InicializaRegistro()
        Else
          MySqlTransacción.Rollback()
        End If
      Catch exMySQL As MySqlException
        If Not (MySqlTransacción Is Nothing) Then
          MySqlTransacción.Rollback()
        End If
        RaiseEvent EstatusChanged(errorapp)
        Throw exMySQL
      Catch ex As Exception
        If Not (MySqlTransacción Is Nothing) Then
          MySqlTransacción.Rollback()
        End If
        RaiseEvent EstatusChanged(errorapp)
        Throw ex
      Finally
        If Not (MySqlComando Is Nothing) Then
          MySqlComando.Dispose()
        End If
        If Not (MySqlTransacción Is Nothing) Then
          MySqlTransacción.Dispose()
        End If
        If Not (MySqlConexión Is Nothing) Then
          MySqlConexión.Dispose()
        End If
      End Try
      RaiseEvent EstatusChanged("")
      Return regresar
    End Function

    ''' <summary>
    ''' Deletes using the current field values of this object, not RegistroOriginal, and returns the
    ''' affected row count. When GetSentenciaDelete gives "", no connection is opened and the result
    ''' is 0.
    ''' </summary>
    Public Function DeleteRecord() As Integer
      RaiseEvent EstatusChanged(aseliminando)
      Dim regresar As Integer = 0

      Dim SentenciaDelete As String = GetSentenciaDelete()

      If SentenciaDelete <> "" Then
        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(SentenciaDelete, MySqlConexión, MySqlTransacción)
        MySqlComando.Parameters.Clear()
        ' Parameters are bound before the connection opens. Binding needs only the command, not a
        ' live connection.
        AddParámetros(MySqlComando, Me)
        Try
          MySqlConexión.Open()
          MySqlTransacción = MySqlConexión.BeginTransaction

          ' The count reflects rows matched by the condition in the delete statement; 0 means no
          ' row matched.
          regresar = MySqlComando.ExecuteNonQuery()

          MySqlTransacción.Commit()
        Catch exMySQL As MySqlException
          If Not (MySqlTransacción Is Nothing) Then
            MySqlTransacción.Rollback()
          End If
          RaiseEvent EstatusChanged(errorapp)
          Throw exMySQL
        Catch ex As Exception
          If Not (MySqlTransacción Is Nothing) Then
            MySqlTransacción.Rollback()
          End If
          RaiseEvent EstatusChanged(errorapp)
          Throw ex
        Finally
          If Not (MySqlComando Is Nothing) Then
            MySqlComando.Dispose()
          End If
          If Not (MySqlTransacción Is Nothing) Then
            MySqlTransacción.Dispose()
          End If
          If Not (MySqlConexión Is Nothing) Then
            MySqlConexión.Dispose()
          End If
        End Try
      End If

      ' Raised both after a completed delete and when the statement was empty, but not after an
      ' exception.
      RaiseEvent EstatusChanged("")

      Return regresar
    End Function

  End Class

End Namespace
