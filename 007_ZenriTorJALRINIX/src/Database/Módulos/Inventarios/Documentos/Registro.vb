' Reads, inserts and cancels inventory documents (invdoc rows) together with their lines, stock
' balances, item costs, folio counters and serial numbers. FillRecord loads a header and its
' lines, then snapshots the header into RegistroOriginal through InicializaRegistro, and
' GetSentenciaUpdate later compares the current values with that snapshot. AddRecord and
' CancelRecord each open a connection and a transaction and hand one shared MySqlCommand to
' CreateDocument or CancelDocument. Those two reset the command's parameters and CommandText for
' every statement they run in turn. A transfer shipment makes CreateDocument call itself for the
' matching reception in the receiving branch, and makes CancelDocument call itself to cancel that
' reception.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Documentos.Renglones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes

Namespace Database.Módulos.Inventarios.Documentos
  ''' <summary>
  ''' One row of invdoc, together with its lines and serial numbers. RegistroOriginal holds the
  ''' last loaded or saved values, and updates are computed against it.
  ''' </summary>
  Public Class Registro
    Inherits Estructura

    ''' <summary>
    ''' Raised with a Core.Database.Estatus value when a read, save or cancel starts and with an
    ''' error value when it fails. It is raised with Texto.Vacío only when the operation ends
    ''' without an exception.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)
#Region "Datos de la tabla invdoc - Adicionales"

    ''' <summary>
    ''' Returns the next folio stored for a branch, the inventory module and a movement type. If
    ''' there is no counter row, the default Texto.String is returned. A database error while
    ''' reading is rethrown; other read failures also return Texto.String.
    ''' </summary>
    Public Shared Function GetSiguienteCódigo(Tipo As Integer, Optional Sucursal As String = Texto.Vacío) As String

      GetSiguienteCódigo = Texto.String
      Dim F As Folios.Registro = New Folios.Registro

      ' An omitted branch falls back to the working branch, so a document for another branch needs
      ' its code passed explicitly, as CreateDocument does with the document's own branch.
      If Sucursal = Texto.Vacío Then Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código

      Try
        ' The branch code is escaped before it is concatenated, while the module constant and the
        ' numeric type go in as they are. Only one counter row is requested.
        Call F.FillRecord(New Parámetros With {
                         .Where = " fol_suc = """ + MySqlHelper.EscapeString(Sucursal) + """ AND fol_mod = """ + Constantes.MóduloInventarios + """ AND fol_mov = " + CStr(Tipo),
                         .NúmeroRegistros = 1})

        ' An empty Siguiente keeps the default result, so a counter row without a value behaves
        ' like a missing row.
        If F.Siguiente <> Texto.Vacío Then

          GetSiguienteCódigo = F.Siguiente

        End If

      Catch exMy As MySqlException

        Throw exMy

      Catch ex As Exception

      End Try

      ' The folio is uppercased on its way out, so a stored "ab12" comes back as "AB12".
      Return GetSiguienteCódigo.ToUpper

    End Function

#End Region

#Region "Datos de la tabla invdoc"

    ''' <summary>
    ''' Is Nothing until InicializaRegistro first runs. GetSentenciaUpdate dereferences it, so
    ''' computing an update needs a prior load or save on this instance.
    ''' </summary>
    Public Property RegistroOriginal As Registro

    ''' <summary>
    ''' Starts a blank document with status active and a zero amount. The line and serial
    ''' collections are new, so nothing is shared with another instance.
    ''' </summary>
    Public Sub New()

      Me.Sucursal = New Database.Módulos.Generales.Sucursales.Registro
      Me.Tipo = New Database.Módulos.Inventarios.Configuración.Movimientos.Registro

      Me.Folio = Texto.String
      Me.Fecha = Nothing
      Me.Estatus = Constantes.EstatusActivo
      Me.Concepto = Texto.String
      Me.Importe = 0
      Me.ReferenciaMódulo = Texto.String
      Me.ReferenciaTipo = 0
      Me.ReferenciaFolio = Texto.String
      Me.ReferenciaEspecial = Texto.String
      Me.FechaDeCancelación = Nothing

      Me.Renglones = New Documentos.Renglones.Colección

      Me.NúmerosDeSerie = New List(Of String)

    End Sub

    ''' <summary>
    ''' Assigns a brand-new Registro to Destino and copies the header fields into it, with branch
    ''' and type going through their own Clonar. Renglones and NúmerosDeSerie are not copied, so the
    ''' copy keeps the empty collections its constructor made and RegistroOriginal holds header
    ''' values only.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)

      Destino = New Registro

      With Destino
        Call Sucursal.Clonar(.Sucursal)
        Call Tipo.Clonar(.Tipo)
        .Folio = Folio
        .Fecha = Fecha
        .Estatus = Estatus
        .Concepto = Concepto
        .Importe = Importe
        .ReferenciaMódulo = ReferenciaMódulo
        .ReferenciaTipo = ReferenciaTipo
        .ReferenciaFolio = ReferenciaFolio
        .ReferenciaEspecial = ReferenciaEspecial
        .FechaDeCancelación = FechaDeCancelación
      End With

    End Sub

    ''' <summary>
    ''' FillRecord, AddRecord and CancelRecord call this after they succeed, so later change
    ''' detection is relative to what was last read or written.
    ''' </summary>
    Public Sub InicializaRegistro()

      Call Clonar(Me.RegistroOriginal)

    End Sub

    ''' <summary>
    ''' Describes the search-grid columns. Every text column is left-aligned, and Importe is
    ''' right-aligned and uses the amounts format.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)

      Return New List(Of Core.Database.Bases.Columna) From {
        New Core.Database.Bases.Columna With {.Texto = Texto.Folio, .Campo = Campos.Folio, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Texto.String},
        New Core.Database.Bases.Columna With {.Texto = Texto.Fecha, .Campo = Campos.Fecha, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Texto.String},
        New Core.Database.Bases.Columna With {.Texto = Texto.Tipo, .Campo = Campos.TipoAbreviatura, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Texto.String},
        New Core.Database.Bases.Columna With {.Texto = Texto.Estatus, .Campo = Campos.Estatus, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Texto.String},
        New Core.Database.Bases.Columna With {.Texto = Texto.Concepto, .Campo = Campos.Concepto, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Texto.String},
        New Core.Database.Bases.Columna With {.Texto = Texto.Importe, .Campo = Campos.Importe, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = Formatos.Importes}
        }

    End Function

    ''' <summary>
    ''' Binds all twelve header values, with branch and type sent as their Código, under names that
    ''' match GetSentenciaInsert when Sufijo is empty. Sufijo lets one command carry a second set,
    ''' such as RegistroOriginal bound with Database.SufijoOriginal for the WHERE of
    ''' GetSentenciaUpdate. Both dates are sent as text formatted with Formatos.FechaHora.
    ''' </summary>
    Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = Texto.Vacío)

      With Objeto

        Call MySqlComando.Parameters.AddWithValue("@Sucursal" + Sufijo, .Sucursal.Código)
        Call MySqlComando.Parameters.AddWithValue("@Tipo" + Sufijo, .Tipo.Código)
        Call MySqlComando.Parameters.AddWithValue("@Folio" + Sufijo, .Folio)
        Call MySqlComando.Parameters.AddWithValue("@Fecha" + Sufijo, .Fecha.ToString(Formatos.FechaHora))
        Call MySqlComando.Parameters.AddWithValue("@Estatus" + Sufijo, .Estatus)
        Call MySqlComando.Parameters.AddWithValue("@Concepto" + Sufijo, .Concepto)
        Call MySqlComando.Parameters.AddWithValue("@Importe" + Sufijo, .Importe)
        Call MySqlComando.Parameters.AddWithValue("@ReferenciaMódulo" + Sufijo, .ReferenciaMódulo)
        Call MySqlComando.Parameters.AddWithValue("@ReferenciaTipo" + Sufijo, .ReferenciaTipo)
        Call MySqlComando.Parameters.AddWithValue("@ReferenciaFolio" + Sufijo, .ReferenciaFolio)
        Call MySqlComando.Parameters.AddWithValue("@ReferenciaEspecial" + Sufijo, .ReferenciaEspecial)
        Call MySqlComando.Parameters.AddWithValue("@FechaDeCancelación" + Sufijo, .FechaDeCancelación.ToString(Formatos.FechaHora))

      End With

    End Sub

    ''' <summary>
    ''' Reads the working branch's rows of invdoc (@SucursalDeTrabajo, which the command that
    ''' runs it carries), with their movement type from invcfgmov, its
    ''' branch (gensuc) and the type's next folio (folios), which the readers need.
    ''' A custom ListaCampos must still supply every column that FillRecordFromDataReader reads,
    ''' because the reader throws on a missing column.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "idoc_suc,idoc_tip,idoc_fol,idoc_fch,idoc_sta,idoc_con,idoc_imp,idoc_ref_mod,idoc_ref_tip,idoc_ref_fol,idoc_ref_esp,idoc_fch_can",
                                              Optional Parámetros As Parámetros = Nothing) As String

      ' invcfgmov and gensuc are inner joins, so a document whose type or branch row is missing is
      ' not returned. folios is a LEFT JOIN, so a document whose type has no counter row still
      ' comes back with fol_sig as NULL.
      Return Core.Database.Funciones.GetSentenciaSelect(" SELECT " + ListaCampos + ",gensuc.*,invcfgmov.*,fol_sig" _
                                  + " FROM invdoc JOIN invcfgmov ON idoc_tip = icm_cod JOIN gensuc ON gsuc_cod = idoc_suc LEFT JOIN folios ON fol_suc = idoc_suc AND fol_mod = """ + Constantes.MóduloInventarios + """ AND fol_mov = idoc_tip " _
                                  + " WHERE idoc_suc = @SucursalDeTrabajo", Parámetros, ServidoresEnum.MySql, True)

    End Function

    ''' <summary>
    ''' This lighter search query joins only invcfgmov, which supplies the type abbreviation. It has
    ''' no working-branch filter of its own, so any restriction must come through Parámetros.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "idoc_fol AS Folio,idoc_fch AS Fecha,icm_abr AS Tipo,idoc_sta AS Estatus,idoc_con AS Concepto,idoc_imp AS Importe",
                                                           Optional Parámetros As Parámetros = Nothing) As String

      Return Core.Database.Funciones.GetSentenciaSelect(" SELECT " + ListaCamposForFindRecord _
                                  + " FROM invdoc" _
                                  + " JOIN invcfgmov ON idoc_tip = icm_cod ", Parámetros, ServidoresEnum.MySql, True)

    End Function

    ''' <summary>
    ''' Uses ListaCamposForReports for the column list and joins only invcfgmov. Filters and
    ''' ordering come from Parámetros.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String

      Return Core.Database.Funciones.GetSentenciaSelect(" SELECT " + ListaCamposForReports + " FROM invdoc JOIN invcfgmov ON idoc_tip = icm_cod", Parámetros, ServidoresEnum.MySql, True)

    End Function

    ''' <summary>
    ''' The placeholders carry no suffix, so AddParámetros must be called without Sufijo before
    ''' running this.
    ''' </summary>
    Public Shared Function GetSentenciaInsert() As String

      Return "INSERT INTO invdoc" _
      + "(idoc_suc,idoc_tip,idoc_fol,idoc_fch,idoc_sta,idoc_con,idoc_imp,idoc_ref_mod,idoc_ref_tip,idoc_ref_fol,idoc_ref_esp,idoc_fch_can) " _
      + "VALUES (@Sucursal,@Tipo,@Folio,@Fecha,@Estatus,@Concepto,@Importe,@ReferenciaMódulo,@ReferenciaTipo,@ReferenciaFolio,@ReferenciaEspecial,@FechaDeCancelación)"

    End Function

    ''' <summary>
    ''' A document is identified by branch, type and folio together, and the same three-part key
    ''' appears in the update and cancel statements.
    ''' </summary>
    Public Shared Function GetSentenciaDelete() As String

      Return "DELETE FROM invdoc WHERE idoc_suc = @Sucursal AND idoc_tip = @Tipo AND idoc_fol = @Folio"

    End Function

    ''' <summary>
    ''' Returns the default Texto.String when no column differs, so a caller must not execute it in
    ''' that case. Otherwise it updates only the changed columns. The row is found by its stored
    ''' key, so the caller binds RegistroOriginal with the Database.SufijoOriginal suffix besides
    ''' the current values.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String

      GetSentenciaUpdate = Texto.String

      ' The combined test avoids building any statement when nothing changed. Each column is
      ' compared again below so that only its own assignment is added.
      If Me.Sucursal.Código <> Me.RegistroOriginal.Sucursal.Código _
      OrElse Me.Tipo.Código <> Me.RegistroOriginal.Tipo.Código _
      OrElse Me.Folio <> Me.RegistroOriginal.Folio _
      OrElse Me.Fecha <> Me.RegistroOriginal.Fecha _
      OrElse Me.Estatus <> Me.RegistroOriginal.Estatus _
      OrElse Me.Concepto <> Me.RegistroOriginal.Concepto _
      OrElse Me.Importe <> Me.RegistroOriginal.Importe _
      OrElse Me.ReferenciaMódulo <> Me.RegistroOriginal.ReferenciaMódulo _
      OrElse Me.ReferenciaTipo <> Me.RegistroOriginal.ReferenciaTipo _
      OrElse Me.ReferenciaFolio <> Me.RegistroOriginal.ReferenciaFolio _
      OrElse Me.ReferenciaEspecial <> Me.RegistroOriginal.ReferenciaEspecial _
      OrElse Me.FechaDeCancelación <> Me.RegistroOriginal.FechaDeCancelación _
      Then

        ' If only Concepto and Importe differ, the assignments below build "UPDATE invdoc SET
        ' idoc_con = @Concepto,idoc_imp = @Importe," and the trailing comma is cut next.
        GetSentenciaUpdate = "UPDATE invdoc SET "

        If Me.Sucursal.Código <> Me.RegistroOriginal.Sucursal.Código Then GetSentenciaUpdate += "idoc_suc = @Sucursal,"
        If Me.Tipo.Código <> Me.RegistroOriginal.Tipo.Código Then GetSentenciaUpdate += "idoc_tip = @Tipo,"
        If Me.Folio <> Me.RegistroOriginal.Folio Then GetSentenciaUpdate += "idoc_fol = @Folio,"
        If Me.Fecha <> Me.RegistroOriginal.Fecha Then GetSentenciaUpdate += "idoc_fch = @Fecha,"
        If Me.Estatus <> Me.RegistroOriginal.Estatus Then GetSentenciaUpdate += "idoc_sta = @Estatus,"
        If Me.Concepto <> Me.RegistroOriginal.Concepto Then GetSentenciaUpdate += "idoc_con = @Concepto,"
        If Me.Importe <> Me.RegistroOriginal.Importe Then GetSentenciaUpdate += "idoc_imp = @Importe,"
        If Me.ReferenciaMódulo <> Me.RegistroOriginal.ReferenciaMódulo Then GetSentenciaUpdate += "idoc_ref_mod = @ReferenciaMódulo,"
        If Me.ReferenciaTipo <> Me.RegistroOriginal.ReferenciaTipo Then GetSentenciaUpdate += "idoc_ref_tip = @ReferenciaTipo,"
        If Me.ReferenciaFolio <> Me.RegistroOriginal.ReferenciaFolio Then GetSentenciaUpdate += "idoc_ref_fol = @ReferenciaFolio,"
        If Me.ReferenciaEspecial <> Me.RegistroOriginal.ReferenciaEspecial Then GetSentenciaUpdate += "idoc_ref_esp = @ReferenciaEspecial,"
        If Me.FechaDeCancelación <> Me.RegistroOriginal.FechaDeCancelación Then GetSentenciaUpdate += "idoc_fch_can = @FechaDeCancelación,"

        ' Every condition of the outer test has a matching assignment below, so at least one was
        ' appended and the removed last character is always a comma.
        GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)

        ' Because the row is matched on the stored key, a change of branch, type or folio still
        ' finds the old row, and the current values fill the SET placeholders.
        GetSentenciaUpdate += " WHERE idoc_suc = @Sucursal" + Database.SufijoOriginal +
                              " AND idoc_tip = @Tipo" + Database.SufijoOriginal +
                              " AND idoc_fol = @Folio" + Database.SufijoOriginal

      End If

    End Function

    ''' <summary>
    ''' Only the status and the cancellation date change. The cancelled status goes into the text as
    ''' a constant, while the other four placeholders come from AddParámetros, which also binds
    ''' parameters this statement does not use.
    ''' </summary>
    Public Shared Function GetSentenciaCancel() As String

      Return "UPDATE invdoc" _
        + " SET idoc_sta = """ + Constantes.EstatusCancelado + """," _
        + " idoc_fch_can = @FechaDeCancelación" _
        + " WHERE idoc_suc = @Sucursal AND idoc_tip = @Tipo AND idoc_fol = @Folio"

    End Function

    ''' <summary>
    ''' Copies each returned row into this object in turn, so with several matches the last row's
    ''' values remain, and the result is the number of rows read. The lines are then loaded for
    ''' whatever key the object holds after the loop; with no rows, that is the key it had before
    ''' the call.
    ''' </summary>
    Public Overloads Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer

      RaiseEvent EstatusChanged(Core.Database.Estatus.LeyendoRegistro)

      FillRecord = 0

      ' Parámetros usually carries the Where for one document. The working-branch condition is
      ' always part of the statement as well.
      Dim MySqlSentencia As String = GetSentenciaSelect(Parámetros:=Parámetros)

      Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión)
      ' Supplies the @SucursalDeTrabajo placeholder that GetSentenciaSelect puts in its WHERE.
      MySqlComando.Parameters.AddWithValue("@SucursalDeTrabajo", VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código)

      Dim MySqlDataReader As MySqlDataReader = Nothing

      Try

        MySqlConexión.Open()

        ' CloseConnection ties the connection's closing to the reader's Close in the Finally
        ' block.
        MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

        Do While MySqlDataReader.Read

          Call FillRecordFromDataReader(MySqlDataReader)
          ' Each row refreshes the snapshot, so RegistroOriginal ends up matching the last row
          ' read.
          Call InicializaRegistro()

          FillRecord += 1

        Loop

        ' Lines are filtered by the document's branch, type and folio, with the text values
        ' escaped, and come back in descending line number.
        Call Me.Renglones.FillRecords(New Parámetros With {.Where = Campos.Sucursal + " = """ + MySqlHelper.EscapeString(Me.Sucursal.Código) + """ AND " + Campos.Tipo + " = " + CStr(Me.Tipo.Código) + " AND " + Campos.Folio + " = """ + MySqlHelper.EscapeString(Me.Folio) + """",
                                           .OrderBy = Documentos.Renglones.Campos.Renglón + " DESC"})

      Catch exMy As MySqlException

        ' The error status is raised before rethrowing, and the closing blank status at the end of
        ' the method is not raised on failure.
        RaiseEvent EstatusChanged(Core.Database.Estatus.ErrorAlLeerRegistro)

        Throw exMy

      Catch ex As Exception

        RaiseEvent EstatusChanged(Core.Database.Estatus.ErrorAlLeerRegistro)

        Throw ex

      Finally

        ' Runs on success and on failure. Closing the reader also closes the connection through
        ' CloseConnection, and the command and connection are disposed even when the reader was
        ' never opened.
        If Not MySqlDataReader Is Nothing Then Call MySqlDataReader.Close()
        If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

      End Try

      RaiseEvent EstatusChanged(Texto.Vacío)

    End Function

    ''' <summary>
    ''' Branch and type fill themselves from the same reader, which is why the select includes
    ''' gensuc.* and invcfgmov.*. A NULL column leaves its property unchanged, so on a reused object
    ''' a NULL keeps the previous row's value instead of clearing it.
    ''' </summary>
    Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)

      Call Me.Sucursal.FillRecordFromDataReader(DataReader)
      Call Me.Tipo.FillRecordFromDataReader(DataReader)

      If Not IsDBNull(DataReader.Item(Campos.Folio)) Then Me.Folio = CType(DataReader.Item(Campos.Folio), String)
      If Not IsDBNull(DataReader.Item(Campos.Fecha)) Then Me.Fecha = CType(DataReader.Item(Campos.Fecha), DateTime)
      If Not IsDBNull(DataReader.Item(Campos.Estatus)) Then Me.Estatus = CType(DataReader.Item(Campos.Estatus), String)
      If Not IsDBNull(DataReader.Item(Campos.Concepto)) Then Me.Concepto = CType(DataReader.Item(Campos.Concepto), String)
      If Not IsDBNull(DataReader.Item(Campos.Importe)) Then Me.Importe = CType(DataReader.Item(Campos.Importe), Decimal)
      If Not IsDBNull(DataReader.Item(Campos.ReferenciaMódulo)) Then Me.ReferenciaMódulo = CType(DataReader.Item(Campos.ReferenciaMódulo), String)
      If Not IsDBNull(DataReader.Item(Campos.ReferenciaTipo)) Then Me.ReferenciaTipo = CType(DataReader.Item(Campos.ReferenciaTipo), Short)
      If Not IsDBNull(DataReader.Item(Campos.ReferenciaFolio)) Then Me.ReferenciaFolio = CType(DataReader.Item(Campos.ReferenciaFolio), String)
      If Not IsDBNull(DataReader.Item(Campos.ReferenciaEspecial)) Then Me.ReferenciaEspecial = CType(DataReader.Item(Campos.ReferenciaEspecial), String)
      If Not IsDBNull(DataReader.Item(Campos.FechaDeCancelación)) Then Me.FechaDeCancelación = CType(DataReader.Item(Campos.FechaDeCancelación), DateTime)

    End Sub

    ''' <summary>
    ''' Saves this document as a new one inside a single transaction. SucursalReceptora is required
    ''' for transfer shipments, whose ReferenciaEspecial and reception document come from it, and
    ''' NúmerosDeSerie lists serials per item and line. On success the snapshot takes the values
    ''' CreateDocument set, such as the assigned folio.
    ''' </summary>
    Public Function AddRecord(Optional SucursalReceptora As Database.Módulos.Generales.Sucursales.Registro = Nothing,
                              Optional NúmerosDeSerie As List(Of JALRINIX.Módulos.Inventarios.ListadoDeSeries) = Nothing) As Integer

      RaiseEvent EstatusChanged(Core.Database.Estatus.GuardandoRegistro)

      AddRecord = 0

      Dim MySqlSentencia As String = Texto.Vacío

      Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      ' The same command object is reused for every statement. CreateDocument replaces its text
      ' and parameters each time.
      Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)

      Try

        MySqlConexión.Open()

        MySqlTransacción = MySqlConexión.BeginTransaction()

        Call CreateDocument(MySqlComando, Me, SucursalReceptora, NúmerosDeSerie)

        ' Commits only after every insert and update has succeeded, including those for a
        ' transfer's reception. Any exception before this point rolls all of them back.
        Call MySqlTransacción.Commit()

        ' The snapshot is taken only after the commit, so a failed save leaves RegistroOriginal as
        ' it was.
        Call InicializaRegistro()

      Catch exMy As MySqlException

        ' The transaction is still Nothing only if opening the connection or beginning the
        ' transaction failed, and in that case the rollback is skipped.
        If Not MySqlTransacción Is Nothing Then Call MySqlTransacción.Rollback()

        RaiseEvent EstatusChanged(Core.Database.Estatus.ErrorAlLeerRegistro)

        Throw exMy

      Catch ex As Exception

        If Not MySqlTransacción Is Nothing Then Call MySqlTransacción.Rollback()

        RaiseEvent EstatusChanged(Core.Database.Estatus.ErrorAlLeerRegistro)

        Throw ex

      Finally

        If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
        If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

      End Try

      RaiseEvent EstatusChanged(Texto.Vacío)

    End Function

    ''' <summary>
    ''' Cancels this document, its stock effects, its serial history and, for a transfer shipment,
    ''' its reception, all in one transaction. It works from the lines and reference fields already
    ''' in memory, so the document needs to have been loaded with FillRecord first.
    ''' </summary>
    Public Function CancelRecord() As Integer

      RaiseEvent EstatusChanged(Core.Database.Estatus.CancelandoRegistro)

      CancelRecord = 0

      Dim MySqlSentencia As String = Texto.Vacío

      Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)

      Try

        MySqlConexión.Open()

        MySqlTransacción = MySqlConexión.BeginTransaction()

        ' CancelDocument stamps FechaDeCancelación with the current time on this object, and
        ' InicializaRegistro then copies it into the snapshot. Only the table receives the
        ' cancelled status; Estatus in memory is left as it was.
        Call CancelDocument(MySqlComando, Me)

        Call MySqlTransacción.Commit()

        Call InicializaRegistro()

      Catch exMy As MySqlException

        If Not MySqlTransacción Is Nothing Then Call MySqlTransacción.Rollback()

        RaiseEvent EstatusChanged(Core.Database.Estatus.ErrorAlLeerRegistro)

        Throw exMy

      Catch ex As Exception

        If Not MySqlTransacción Is Nothing Then Call MySqlTransacción.Rollback()

        RaiseEvent EstatusChanged(Core.Database.Estatus.ErrorAlLeerRegistro)

        Throw ex

      Finally

        If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
        If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

      End Try

      RaiseEvent EstatusChanged(Texto.Vacío)

    End Function

    ''' <summary>
    ''' Inserts a document and applies it on the caller's command, which places every step in the
    ''' caller's transaction. In order, it writes the header, then each line with its stock change
    ''' and, for adding movements, the item cost. After that it updates the folio counter and
    ''' creates a shipment's reception, then handles serial numbers. Objeto is changed in place
    ''' (folio, ReferenciaEspecial, line keys), and the result is the header insert's row count.
    ''' </summary>
    Public Shared Function CreateDocument(MySqlComando As MySqlCommand, ByRef Objeto As Registro,
                                          Optional SucursalReceptora As Database.Módulos.Generales.Sucursales.Registro = Nothing,
                                          Optional NúmerosDeSerie As List(Of JALRINIX.Módulos.Inventarios.ListadoDeSeries) = Nothing) As Integer

      CreateDocument = 0

      Dim MySqlSentencia As String = Texto.Vacío

      Try

        With Objeto

          ' The next folio is read for the document's own branch and type, so the reception
          ' created further down takes the receiving branch's counter.
          Dim SiguienteCódigo As String = GetSiguienteCódigo(.Tipo.Código, .Sucursal.Código)

          ' A stored counter value overrides any folio the caller set. When the read yields an
          ' empty code, the caller's Folio is kept.
          If SiguienteCódigo.Length > 0 AndAlso SiguienteCódigo <> .Folio Then .Folio = SiguienteCódigo

          ' Clears the parameters left by any previous statement on this shared command before the
          ' header is bound.
          Call MySqlComando.Parameters.Clear()

          ' A shipment records the receiving branch code in ReferenciaEspecial, so
          ' SucursalReceptora cannot be Nothing for this type.
          If .Tipo.Código = Constantes.TipoEnvíoTraspaso Then .ReferenciaEspecial = SucursalReceptora.Código

          Call AddParámetros(MySqlComando, Objeto)

          MySqlSentencia = GetSentenciaInsert()
          MySqlComando.CommandText = MySqlSentencia
          CreateDocument = MySqlComando.ExecuteNonQuery()

          For Each Renglón As Documentos.Renglones.Registro In .Renglones

            ' Each line takes the final folio before it is bound, so lines match the header even
            ' when the folio was replaced above.
            Renglón.Folio = .Folio

            With Renglón

              Call MySqlComando.Parameters.Clear()
              Call Documentos.Renglones.Registro.AddParámetros(MySqlComando, Renglón)

              MySqlSentencia = Documentos.Renglones.Registro.GetSentenciaInsert()
              MySqlComando.CommandText = MySqlSentencia
              Call MySqlComando.ExecuteNonQuery()

              ' Computes the stock change in base units. With Cantidad 12 and FactorDeConversión
              ' 6, a purchase adds 12 unchanged, another adding movement adds 12 / 6 = 2, and a
              ' discounting movement adds -2. Any other movement kind leaves 0.
              Dim Cantidad As Double = 0

              Select Case Objeto.Tipo.Tipo
                Case JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo
                  If Objeto.Tipo.Código = Constantes.TipoCompra Then
                    Cantidad = CDbl(.Cantidad)
                  Else
                    Cantidad = CDbl(.Cantidad / .FactorDeConversión)
                  End If
                Case JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo
                  Cantidad = CDbl(-(.Cantidad / .FactorDeConversión))
              End Select

              ' This reuses the line's parameter set: @iren_can is the line's quantity parameter
              ' (Renglones.AddParámetros), and GetSentenciaUpdateExistencia reads it.
              MySqlComando.Parameters("@iren_can").Value = Cantidad

              MySqlSentencia = Existencias.Registro.GetSentenciaUpdateExistencia()
              MySqlComando.CommandText = MySqlSentencia

              ' When the update does not touch exactly one row, the stock row is treated as
              ' missing and a new one is inserted, holding this change as its balance. For a
              ' discount that starting balance is negative.
              If Not MySqlComando.ExecuteNonQuery() = 1 Then

                Dim RegistroExistencia As New Existencias.Registro With {.Sucursal = Renglón.Sucursal, .Artículo = Renglón.Artículo, .Existencia = CDec(Cantidad)}

                Call MySqlComando.Parameters.Clear()
                Call Existencias.Registro.AddParámetros(MySqlComando, RegistroExistencia)

                MySqlSentencia = Existencias.Registro.GetSentenciaInsert()
                MySqlComando.CommandText = MySqlSentencia
                Call MySqlComando.ExecuteNonQuery()

              End If

              ' Only adding movements update the item's cost; discounting movements leave it
              ' unchanged.
              If Objeto.Tipo.Tipo = JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then

                ' After the insert path above, the parameters left in the command are the stock
                ' row's, not the line's: GetSentenciaUpdateCosto reads @iart_cos and @iart_cod.
                If MySqlComando.Parameters.Contains("@iart_cos") Then
                  ' A purchase uses the unit amount as it is. Other adding movements multiply it
                  ' by the factor, so 10 with factor 6 gives 60, the counterpart of dividing the
                  ' quantity above.
                  If Objeto.Tipo.Código = Constantes.TipoCompra Then
                    MySqlComando.Parameters("@iart_cos").Value = Renglón.ImporteUnitario
                  Else
                    MySqlComando.Parameters("@iart_cos").Value = Renglón.ImporteUnitario * Renglón.FactorDeConversión
                  End If
                ElseIf Objeto.Tipo.Código = Constantes.TipoCompra Then
                  ' When @iart_cos is not in the command, it is added with the same
                  ' purchase-versus-other rule.
                  Call MySqlComando.Parameters.AddWithValue("@iart_cos", Renglón.ImporteUnitario)
                Else
                  Call MySqlComando.Parameters.AddWithValue("@iart_cos", Renglón.ImporteUnitario * Renglón.FactorDeConversión)
                End If

                Call MySqlComando.Parameters.AddWithValue("@iart_cod" + Database.SufijoOriginal, Renglón.Artículo)
                MySqlSentencia = Artículos.Registro.GetSentenciaUpdateCosto()
                MySqlComando.CommandText = MySqlSentencia
                Call MySqlComando.ExecuteNonQuery()

              End If

            End With

          Next

        End With

        ' After all lines are done, the counter is set to the value that GetSiguienteFolio derives
        ' from the folio actually used.
        Dim RegistroFolio As New Folios.Registro With {.Sucursal = Objeto.Sucursal.Código,
                                                       .Módulo = Constantes.MóduloInventarios,
                                                       .Movimiento = CShort(Objeto.Tipo.Código),
                                                       .Siguiente = Core.Funciones.Folios.GetSiguienteFolio(Objeto.Folio, True)}

        Call MySqlComando.Parameters.Clear()
        Call Folios.Registro.AddParámetros(MySqlComando, RegistroFolio)

        MySqlSentencia = Folios.Registro.GetSentenciaUpdate()
        MySqlComando.CommandText = MySqlSentencia

        ' An update that does not change exactly one row means no counter row exists yet, so one
        ' is inserted with the same parameters. The first document of a type in a branch creates
        ' its counter this way.
        If Not MySqlComando.ExecuteNonQuery() = 1 Then

          MySqlSentencia = Folios.Registro.GetSentenciaInsert()
          MySqlComando.CommandText = MySqlSentencia
          Call MySqlComando.ExecuteNonQuery()

        End If

        ' A shipment creates the receiving branch's reception here, on the same command and inside
        ' the same transaction.
        If Objeto.Tipo.Código = Constantes.TipoEnvíoTraspaso Then

          Dim Entrada As New Registro

          With Entrada

            Call SucursalReceptora.Clonar(.Sucursal)
            ' The reception's type is loaded from invcfgmov by the reception constant, so its
            ' Tipo.Tipo and Código come from configuration.
            Call .Tipo.FillRecord(New Parámetros With {.Where = "icm_cod = " + CStr(Constantes.TipoRecepciónTraspaso)})
            ' The recursive call below replaces this default folio with the receiving branch's
            ' next folio when one is stored.
            .Folio = Texto.String
            .Fecha = Objeto.Fecha
            .Estatus = Constantes.EstatusActivo
            .Concepto = Objeto.Concepto
            .Importe = Objeto.Importe
            .ReferenciaMódulo = Constantes.MóduloInventarios
            .ReferenciaFolio = Objeto.Folio
            .ReferenciaTipo = CShort(Objeto.Tipo.Código)
            ' The reception keeps the sending branch in ReferenciaEspecial, and its serial
            ' handling uses that value as the branch the serials leave.
            .ReferenciaEspecial = Objeto.Sucursal.Código
            ' The entry shares the same Renglones collection rather than a copy. The loop below
            ' re-keys the caller's own line objects for the entry, and they get the origin's
            ' branch, type and folio back once the entry has been created.
            .Renglones = Objeto.Renglones

            For Each Renglón As Documentos.Renglones.Registro In .Renglones
              Renglón.Sucursal = Entrada.Sucursal.Código
              Renglón.Tipo = CShort(Entrada.Tipo.Código)
              Renglón.Folio = Entrada.Folio
            Next

          End With

          ' No reception is created for a shipment without lines. The serial list is passed on, so
          ' serials move to the receiving branch in the recursive call while the shipment skips
          ' them below.
          If Entrada.Renglones.Count > 0 Then Call CreateDocument(MySqlComando, Entrada, Nothing, NúmerosDeSerie)

          For Each Renglón As Documentos.Renglones.Registro In Objeto.Renglones
            Renglón.Sucursal = Objeto.Sucursal.Código
            Renglón.Tipo = CShort(Objeto.Tipo.Código)
            Renglón.Folio = Objeto.Folio
          Next

        End If

        ' A shipment's own serials are skipped, because its reception handles them, so each serial
        ' is moved only once.
        If NúmerosDeSerie IsNot Nothing AndAlso NúmerosDeSerie.Count > 0 AndAlso Objeto.Tipo.Código <> Constantes.TipoEnvíoTraspaso Then

          Select Case Objeto.Tipo.Tipo

            Case JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo

              For Each Listado As JALRINIX.Módulos.Inventarios.ListadoDeSeries In NúmerosDeSerie

                For Each Serie As String In Listado.Series

                  Call MySqlComando.Parameters.Clear()
                  Call MySqlComando.Parameters.AddWithValue("@Artículo", Listado.Artículo)
                  Call MySqlComando.Parameters.AddWithValue("@Serie", Serie)
                  Call MySqlComando.Parameters.AddWithValue("@SucursalSerie", Objeto.Sucursal.Código)

                  ' A reception moves an existing serial from the sending branch
                  ' (ReferenciaEspecial) to this branch. Any other adding movement inserts a new
                  ' serial row instead.
                  If Objeto.Tipo.Código = Constantes.TipoRecepciónTraspaso Then
                    Call MySqlComando.Parameters.AddWithValue("@SucursalAnterior", Objeto.ReferenciaEspecial)
                    MySqlSentencia = "UPDATE invser SET iser_suc = @SucursalSerie WHERE iser_art = @Artículo AND iser_ser = @Serie AND iser_suc = @SucursalAnterior"
                  Else
                    MySqlSentencia = Series.Registro.GetSentenciaInsert()
                  End If

                  MySqlComando.CommandText = MySqlSentencia

                  ' An affected count of zero, such as for a serial not found in the sending
                  ' branch, raises an exception, so the caller rolls back the whole document.
                  If MySqlComando.ExecuteNonQuery() = 0 Then
                    Throw New Exception("No fue posible registrar el número de serie.")
                  End If

                  Call MySqlComando.Parameters.Clear()
                  Call MySqlComando.Parameters.AddWithValue("@Artículo", Listado.Artículo)
                  Call MySqlComando.Parameters.AddWithValue("@Serie", Serie)
                  ' Every serial also gets a history row, whose origin fields record the document
                  ' it came through.
                  Call MySqlComando.Parameters.AddWithValue("@Fecha", Objeto.Fecha.ToString(Formatos.FechaHora))

                  ' With no reference, the origin is this inventory document. With a reference,
                  ' the origin is the referenced document as seen from this branch, and the
                  ' destination stays blank.
                  If Objeto.ReferenciaMódulo = Texto.Vacío Then
                    Call MySqlComando.Parameters.AddWithValue("@OrigenSucursal", Objeto.Sucursal.Código)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenMódulo", Constantes.MóduloInventarios)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenTipo", Objeto.Tipo.Código)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenFolio", Objeto.Folio)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenRenglón", Listado.Renglón)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenEspecial", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoSucursal", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoMódulo", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoTipo", 0)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoFolio", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoEspecial", Texto.Vacío)
                  Else
                    Call MySqlComando.Parameters.AddWithValue("@OrigenSucursal", Objeto.Sucursal.Código)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenMódulo", Objeto.ReferenciaMódulo)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenTipo", Objeto.ReferenciaTipo)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenFolio", Objeto.ReferenciaFolio)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenRenglón", Listado.Renglón)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenEspecial", Objeto.ReferenciaEspecial)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoSucursal", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoMódulo", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoTipo", 0)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoFolio", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoEspecial", Texto.Vacío)

                    ' For a reception, the origin branch becomes the sender and the destination is
                    ' this reception. The origin type, folio and special value are the shipment's,
                    ' taken from the reference fields, so a shipment from branch A received in
                    ' branch B gets OrigenSucursal A and DestinoSucursal B.
                    If Objeto.Tipo.Código = Constantes.TipoRecepciónTraspaso Then
                      MySqlComando.Parameters("@OrigenSucursal").Value = Objeto.ReferenciaEspecial
                      MySqlComando.Parameters("@DestinoSucursal").Value = Objeto.Sucursal.Código
                      MySqlComando.Parameters("@DestinoMódulo").Value = Constantes.MóduloInventarios
                      MySqlComando.Parameters("@DestinoTipo").Value = Objeto.Tipo.Código
                      MySqlComando.Parameters("@DestinoFolio").Value = Objeto.Folio
                    End If
                  End If

                  MySqlSentencia = Series.Histórico.Registro.GetSentenciaInsert()
                  MySqlComando.CommandText = MySqlSentencia
                  Call MySqlComando.ExecuteNonQuery()

                Next

              Next

            ' A discounting movement takes each listed serial off this branch and fails if the
            ' serial is not there.
            Case JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo

              For Each Listado As JALRINIX.Módulos.Inventarios.ListadoDeSeries In NúmerosDeSerie

                For Each Serie As String In Listado.Series

                  Call MySqlComando.Parameters.Clear()
                  Call MySqlComando.Parameters.AddWithValue("@Artículo", Listado.Artículo)
                  Call MySqlComando.Parameters.AddWithValue("@Serie", Serie)
                  Call MySqlComando.Parameters.AddWithValue("@SucursalSerie", Objeto.Sucursal.Código)
                  ' The new branch parameter is given Nothing, so after the update the serial no
                  ' longer carries this branch's code.
                  Call MySqlComando.Parameters.AddWithValue("@SucursalNueva", Nothing)

                  MySqlSentencia = "UPDATE invser SET iser_suc = @SucursalNueva WHERE iser_art = @Artículo AND iser_ser = @Serie AND iser_suc = @SucursalSerie"
                  MySqlComando.CommandText = MySqlSentencia

                  If MySqlComando.ExecuteNonQuery() = 0 Then
                    Throw New Exception("No fue posible dar de baja el número de serie.")
                  End If

                  Call MySqlComando.Parameters.Clear()
                  Call MySqlComando.Parameters.AddWithValue("@Artículo", Listado.Artículo)
                  Call MySqlComando.Parameters.AddWithValue("@Serie", Serie)
                  Call MySqlComando.Parameters.AddWithValue("@Fecha", Objeto.Fecha.ToString(Formatos.FechaHora))

                  ' The history origin follows the same rule as for adding movements, and
                  ' discounting movements never set a destination.
                  If Objeto.ReferenciaMódulo = Texto.Vacío Then
                    Call MySqlComando.Parameters.AddWithValue("@OrigenSucursal", Objeto.Sucursal.Código)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenMódulo", Constantes.MóduloInventarios)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenTipo", Objeto.Tipo.Código)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenFolio", Objeto.Folio)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenRenglón", Listado.Renglón)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenEspecial", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoSucursal", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoMódulo", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoTipo", 0)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoFolio", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoEspecial", Texto.Vacío)
                  Else
                    Call MySqlComando.Parameters.AddWithValue("@OrigenSucursal", Objeto.Sucursal.Código)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenMódulo", Objeto.ReferenciaMódulo)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenTipo", Objeto.ReferenciaTipo)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenFolio", Objeto.ReferenciaFolio)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenRenglón", Listado.Renglón)
                    Call MySqlComando.Parameters.AddWithValue("@OrigenEspecial", Objeto.ReferenciaEspecial)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoSucursal", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoMódulo", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoTipo", 0)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoFolio", Texto.Vacío)
                    Call MySqlComando.Parameters.AddWithValue("@DestinoEspecial", Texto.Vacío)
                  End If

                  MySqlSentencia = Series.Histórico.Registro.GetSentenciaInsert()
                  MySqlComando.CommandText = MySqlSentencia
                  Call MySqlComando.ExecuteNonQuery()

                Next

              Next

          End Select

        End If

      Catch exMy As MySqlException

        Throw exMy

      Catch ex As Exception

        Throw ex

      End Try

    End Function

    ''' <summary>
    ''' Reverses a document on the caller's command. It marks the header cancelled with the current
    ''' time, undoes each line's stock change, cancels a shipment's reception and undoes serial
    ''' moves found in the history. The lines come from Objeto.Renglones, so they must already be
    ''' loaded.
    ''' </summary>
    Public Shared Function CancelDocument(MySqlComando As MySqlCommand, Objeto As Registro) As Integer

      CancelDocument = 0

      Dim MySqlSentencia As String = Texto.Vacío

      Try

        With Objeto

          ' The timestamp is set on the object before it is bound, so the snapshot the caller
          ' takes afterwards includes it.
          Objeto.FechaDeCancelación = Now

          Call MySqlComando.Parameters.Clear()
          Call AddParámetros(MySqlComando, Objeto)

          MySqlSentencia = GetSentenciaCancel()
          MySqlComando.CommandText = MySqlSentencia
          ' The result is the header update's row count, and the recursive cancellation of a
          ' reception does not change it.
          CancelDocument = MySqlComando.ExecuteNonQuery()

          For Each Renglón As Documentos.Renglones.Registro In .Renglones

            With Renglón

              Call MySqlComando.Parameters.Clear()
              Call Documentos.Renglones.Registro.AddParámetros(MySqlComando, Renglón)

              ' The signs are the opposite of CreateDocument's. With Cantidad 12 and
              ' FactorDeConversión 6, a purchase removes 12, another adding movement removes 2,
              ' and a discounting movement puts 2 back.
              Dim Cantidad As Double = 0

              Select Case Objeto.Tipo.Tipo
                Case JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo
                  If Objeto.Tipo.Código = Constantes.TipoCompra Then
                    Cantidad = CDbl(-.Cantidad)
                  Else
                    Cantidad = CDbl(-(.Cantidad / .FactorDeConversión))
                  End If
                Case JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo
                  Cantidad = CDbl(.Cantidad / .FactorDeConversión)
              End Select

              ' The line's own quantity parameter is overwritten with the signed base-unit change
              ' before the stock statement runs.
              MySqlComando.Parameters("@iren_can").Value = Cantidad

              MySqlSentencia = Existencias.Registro.GetSentenciaUpdateExistencia()
              MySqlComando.CommandText = MySqlSentencia
              Call MySqlComando.ExecuteNonQuery()

            End With

          Next

          ' The matching entry is found by the same reference fields that CreateDocument wrote on
          ' it: ReferenciaTipo and ReferenciaFolio of this document, and ReferenciaEspecial set to
          ' this branch. The entry is cancelled on the command passed in here, inside the same
          ' transaction.
          If Objeto.Tipo.Código = Constantes.TipoEnvíoTraspaso Then

            Dim Entrada As New Registro

            Call Entrada.FillRecord(New Parámetros With {.Where = "idoc_tip = " + CStr(Constantes.TipoRecepciónTraspaso) +
                                                                 " AND idoc_ref_mod = """ + Constantes.MóduloInventarios +
                                                                 """ AND idoc_ref_tip = " + CStr(Objeto.Tipo.Código) +
                                                                 " AND idoc_ref_fol = """ + MySqlHelper.EscapeString(Objeto.Folio) +
                                                                 """ AND idoc_ref_esp = """ + MySqlHelper.EscapeString(Objeto.Sucursal.Código) + """"})

            ' The reception's stock changes are reversed by the same rules, on the same command.
            Call CancelDocument(MySqlComando, Entrada)

          End If

          ' At most one serial reversal runs, chosen in this order: purchase reference, sales
          ' reference, unreferenced adding movement, unreferenced discounting movement, shipment.
          ' A reception references the inventory module, so none of them matches it. Its serials
          ' are restored when the shipment is cancelled, because the reception's history rows
          ' carry the shipment's branch, type and folio as their origin.
          If Objeto.ReferenciaMódulo = Constantes.MóduloCompras Then

            Dim HistóricoCompras As New Series.Histórico.Colección

            ' The filter matches the history rows CreateDocument wrote for a purchase-referenced
            ' entry: this branch plus the purchase's type, folio and special value.
            Call HistóricoCompras.FillRecords(New Parámetros With {.Where = "iserh_ori_suc = """ + MySqlHelper.EscapeString(Objeto.Sucursal.Código) +
                                                                           """ AND iserh_ori_mod = """ + Constantes.MóduloCompras +
                                                                           """ AND iserh_ori_tip = " + CStr(Objeto.ReferenciaTipo) +
                                                                           " AND iserh_ori_fol = """ + MySqlHelper.EscapeString(Objeto.ReferenciaFolio) +
                                                                           """ AND iserh_ori_esp = """ + MySqlHelper.EscapeString(Objeto.ReferenciaEspecial) + """"})

            For Each Histórico As Series.Histórico.Registro In HistóricoCompras

              Call MySqlComando.Parameters.Clear()
              Call MySqlComando.Parameters.AddWithValue("@Artículo", Histórico.Artículo)
              Call MySqlComando.Parameters.AddWithValue("@Serie", Histórico.Serie)

              ' Serials that came in through the purchase are deleted, and their history rows are
              ' removed after the loop.
              MySqlSentencia = Series.Registro.GetSentenciaDelete()
              MySqlComando.CommandText = MySqlSentencia
              Call MySqlComando.ExecuteNonQuery()

            Next

            Call HistóricoCompras.DeleteRecords()

          ElseIf Objeto.ReferenciaMódulo = Constantes.MóduloVentas Then

            Dim HistóricoVentas As New Series.Histórico.Colección

            Call HistóricoVentas.FillRecords(New Parámetros With {.Where = "iserh_ori_suc = """ + MySqlHelper.EscapeString(Objeto.Sucursal.Código) +
                                                                          """ AND iserh_ori_mod = """ + Constantes.MóduloVentas +
                                                                          """ AND iserh_ori_tip = " + CStr(Objeto.ReferenciaTipo) +
                                                                          " AND iserh_ori_fol = """ + MySqlHelper.EscapeString(Objeto.ReferenciaFolio) +
                                                                          """ AND iserh_ori_esp = """ + MySqlHelper.EscapeString(Objeto.ReferenciaEspecial) + """"})

            For Each Histórico As Series.Histórico.Registro In HistóricoVentas

              Call MySqlComando.Parameters.Clear()
              Call MySqlComando.Parameters.AddWithValue("@Artículo", Histórico.Artículo)
              Call MySqlComando.Parameters.AddWithValue("@Serie", Histórico.Serie)
              ' A sale had taken the serial off the branch. It is put back in the history's origin
              ' branch, which CreateDocument set to this branch.
              Call MySqlComando.Parameters.AddWithValue("@SucursalSerie", Histórico.OrigenSucursal)

              MySqlSentencia = "UPDATE invser SET iser_suc = @SucursalSerie WHERE iser_art = @Artículo AND iser_ser = @Serie"
              MySqlComando.CommandText = MySqlSentencia
              Call MySqlComando.ExecuteNonQuery()

            Next

            Call HistóricoVentas.DeleteRecords()

          ElseIf Objeto.Tipo.Tipo = JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo AndAlso Objeto.ReferenciaMódulo = Texto.Vacío Then

            Dim HistóricoEntradas As New Series.Histórico.Colección

            ' The history rows of an unreferenced entry are found by this document's own inventory
            ' type and folio, and the serials they created are deleted.
            Call HistóricoEntradas.FillRecords(New Parámetros With {.Where = "iserh_ori_suc = """ + MySqlHelper.EscapeString(Objeto.Sucursal.Código) +
                                                                            """ AND iserh_ori_mod = """ + Constantes.MóduloInventarios +
                                                                            """ AND iserh_ori_tip = " + CStr(Objeto.Tipo.Código) +
                                                                            " AND iserh_ori_fol = """ + MySqlHelper.EscapeString(Objeto.Folio) + """"})

            For Each Histórico As Series.Histórico.Registro In HistóricoEntradas

              Call MySqlComando.Parameters.Clear()
              Call MySqlComando.Parameters.AddWithValue("@Artículo", Histórico.Artículo)
              Call MySqlComando.Parameters.AddWithValue("@Serie", Histórico.Serie)

              MySqlSentencia = Series.Registro.GetSentenciaDelete()
              MySqlComando.CommandText = MySqlSentencia
              Call MySqlComando.ExecuteNonQuery()

            Next

            Call HistóricoEntradas.DeleteRecords()

          ElseIf Objeto.Tipo.Tipo = JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo AndAlso Objeto.ReferenciaMódulo = Texto.Vacío Then

            Dim HistóricoSalidas As New Series.Histórico.Colección

            ' This uses the same filter as the previous case, and a discount is undone by
            ' returning each serial to the history's origin branch.
            Call HistóricoSalidas.FillRecords(New Parámetros With {.Where = "iserh_ori_suc = """ + MySqlHelper.EscapeString(Objeto.Sucursal.Código) +
                                                                           """ AND iserh_ori_mod = """ + Constantes.MóduloInventarios +
                                                                           """ AND iserh_ori_tip = " + CStr(Objeto.Tipo.Código) +
                                                                           " AND iserh_ori_fol = """ + MySqlHelper.EscapeString(Objeto.Folio) + """"})

            For Each Histórico As Series.Histórico.Registro In HistóricoSalidas

              Call MySqlComando.Parameters.Clear()
              Call MySqlComando.Parameters.AddWithValue("@Artículo", Histórico.Artículo)
              Call MySqlComando.Parameters.AddWithValue("@Serie", Histórico.Serie)
              Call MySqlComando.Parameters.AddWithValue("@SucursalSerie", Histórico.OrigenSucursal)

              MySqlSentencia = "UPDATE invser SET iser_suc = @SucursalSerie WHERE iser_art = @Artículo AND iser_ser = @Serie"
              MySqlComando.CommandText = MySqlSentencia
              Call MySqlComando.ExecuteNonQuery()

            Next

            Call HistóricoSalidas.DeleteRecords()

          ElseIf Objeto.Tipo.Código = Constantes.TipoEnvíoTraspaso Then

            Dim HistóricoTraspasos As New Series.Histórico.Colección

            ' This matches the history rows written by the reception, whose origin is this
            ' shipment, and each serial returns to OrigenSucursal, which the reception set to the
            ' sending branch. The filter and the restore are the same as in the discounting case
            ' above, so a shipment gets the same result whichever of the two it reaches.
            Call HistóricoTraspasos.FillRecords(New Parámetros With {.Where = "iserh_ori_suc = """ + MySqlHelper.EscapeString(Objeto.Sucursal.Código) +
                                                                             """ AND iserh_ori_mod = """ + Constantes.MóduloInventarios +
                                                                             """ AND iserh_ori_tip = " + CStr(Objeto.Tipo.Código) +
                                                                             " AND iserh_ori_fol = """ + MySqlHelper.EscapeString(Objeto.Folio) + """"})

            For Each Histórico As Series.Histórico.Registro In HistóricoTraspasos

              Call MySqlComando.Parameters.Clear()
              Call MySqlComando.Parameters.AddWithValue("@Artículo", Histórico.Artículo)
              Call MySqlComando.Parameters.AddWithValue("@Serie", Histórico.Serie)
              Call MySqlComando.Parameters.AddWithValue("@SucursalSerie", Histórico.OrigenSucursal)

              MySqlSentencia = "UPDATE invser SET iser_suc = @SucursalSerie WHERE iser_art = @Artículo AND iser_ser = @Serie"
              MySqlComando.CommandText = MySqlSentencia
              Call MySqlComando.ExecuteNonQuery()

            Next

            Call HistóricoTraspasos.DeleteRecords()

          End If

        End With

      Catch exMy As MySqlException

        Throw exMy

      Catch ex As Exception

        Throw ex

      End Try

    End Function

#End Region

  End Class

End Namespace
