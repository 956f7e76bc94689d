' Loads, saves and deletes bank document rows, and describes their columns. Colección is a list of
' Registro that talks to MySQL through the global connection string and raises EstatusChanged
' before and after each operation, and on failure. FillRecords replaces the list's contents with
' query results; UpdateRecords and DeleteRecords then write those same records back inside one
' transaction. Estructura holds the table name and column lists used to build statements, along
' with a property for each column. Constantes gives two numeric type codes.
Namespace Database.Módulos.Bancos.Documentos
  Public Class Colección
    Inherits List(Of Registro)

    ''' <summary>
    ''' Raised with a "working" status when an operation starts, an error status just before a
    ''' failure is rethrown, and cEstatusLecturaExitosa when it ends without an exception.
    ''' </summary>
    Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Returns the number of rows loaded; the optional Parámetros both shape the SELECT and supply
    ''' its bound values.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer

      RaiseEvent EstatusChanged(cEstatusEnLectura)

      Dim Resultado As Integer = 0

      ' The list is emptied before the query runs, so old records never mix with new ones. If
      ' reading fails partway, the rows added before the failure stay in the list.
      Clear()

      Dim SentenciaSQL As String = Registro.GetSentenciaSelect(ListaCamposRegistro, Parámetros)
      Dim Cnn As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, Cnn)
      ZenriTor.Core.Database.Funciones.AgregarValores(Cmd, Parámetros)
      Dim Dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing

      Try

        Cnn.Open()

        ' CloseConnection ties the connection's lifetime to the reader, so closing Dr in Finally
        ' also closes Cnn.
        Dr = Cmd.ExecuteReader(CommandBehavior.CloseConnection)

        Do While Dr.Read()
          Dim Registro As New Registro
          Registro.FillRecordFromDataReader(Dr)
          ' Each record is reset right after loading, the same call UpdateRecords makes after a
          ' commit.
          Registro.InicializaRegistro()
          Add(Registro)
        Loop

        ' Count equals the number of rows read, since the list was cleared first.
        Resultado = Count

      Catch ex As MySql.Data.MySqlClient.MySqlException
        RaiseEvent EstatusChanged(cEstatusEnError)
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(cEstatusEnError)
        Throw ex
      Finally
        If Dr IsNot Nothing Then
          Dr.Close()
        End If
        If Cmd IsNot Nothing Then
          Cmd.Dispose()
        End If
        If Cnn IsNot Nothing Then
          Cnn.Dispose()
        End If
      End Try

      RaiseEvent EstatusChanged(cEstatusLecturaExitosa)

      Return Resultado

    End Function

    ''' <summary>
    ''' Returns a plain DataTable for a search grid instead of filling the list, so the collection's
    ''' contents are left untouched. Parámetros is passed only to the statement builder; no values
    ''' are bound to Cmd here.
    ''' </summary>
    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable

      RaiseEvent EstatusChanged(cEstatusEnLectura)

      Dim Resultado As New DataTable

      Dim SentenciaSQL As String = Registro.GetSentenciaSelectForFindRecord(ReportesES.cListaCamposForFindRecord, Parámetros)
      Dim Cnn As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, Cnn)
      Dim Dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing

      Try

        Cnn.Open()

        Dr = Cmd.ExecuteReader(CommandBehavior.CloseConnection)

        ' DataTable.Load reads every remaining row and takes its columns from the reader's result
        ' set.
        Resultado.Load(Dr)

      Catch ex As MySql.Data.MySqlClient.MySqlException
        RaiseEvent EstatusChanged(cEstatusEnError)
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(cEstatusEnError)
        Throw ex
      Finally
        If Dr IsNot Nothing Then
          Dr.Close()
        End If
        If Cmd IsNot Nothing Then
          Cmd.Dispose()
        End If
        If Cnn IsNot Nothing Then
          Cnn.Dispose()
        End If
      End Try

      RaiseEvent EstatusChanged(cEstatusLecturaExitosa)

      Return Resultado

    End Function

    ''' <summary>
    ''' Returns the total number of rows affected by all UPDATEs. For example, with three records
    ''' where two produce a statement affecting one row each, the result is 2. An empty list opens
    ''' no connection and returns 0, but still raises both status events.
    ''' </summary>
    Public Function UpdateRecords() As Integer

      RaiseEvent EstatusChanged(cEstatusEnActualización)

      Dim Resultado As Integer = 0

      ' cEstatusLecturaExitosa serves here as a "no statement" marker. The initial command text is
      ' this value, and any record whose GetSentenciaUpdate returns it is skipped.
      Dim SentenciaSQL As String = cEstatusLecturaExitosa
      If Count > 0 Then

        Dim Cnn As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Trs As MySql.Data.MySqlClient.MySqlTransaction = Nothing
        Dim Cmd As MySql.Data.MySqlClient.MySqlCommand = Nothing

        Try

          Cnn.Open()

          ' Every update runs in one transaction, so either all of the list's changes are kept or
          ' none are.
          Trs = Cnn.BeginTransaction
          Cmd = New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, Cnn, Trs)

          For Each Registro As Registro In Me
            SentenciaSQL = Registro.GetSentenciaUpdate
            If SentenciaSQL <> cEstatusLecturaExitosa Then

              ' Parameters are cleared for each record so that one record's values never carry
              ' over into the next statement.
              Cmd.Parameters.Clear()
              ' The original snapshot is bound first, with cWhereClausePk, and then the current
              ' values are bound. The statement therefore sees both the old and the new values of
              ' the record.
              Registro.AddParámetros(Cmd, Registro.RegistroOriginal, cWhereClausePk)
              Registro.AddParámetros(Cmd, Registro, cEstatusLecturaExitosa)

              Cmd.CommandText = SentenciaSQL
              Resultado += Cmd.ExecuteNonQuery

            End If
          Next

          Trs.Commit()

          ' Records are reset only after Commit succeeds. After a rollback they keep their pending
          ' changes, so the same update can be attempted again.
          For Each Registro As Registro In Me
            Registro.InicializaRegistro()
          Next

        Catch ex As MySql.Data.MySqlClient.MySqlException
          ' Trs is Nothing when Open or BeginTransaction failed, and in that case there is nothing
          ' to roll back.
          If Trs IsNot Nothing Then
            Trs.Rollback()
          End If
          RaiseEvent EstatusChanged(cEstatusEnError)
          Throw ex
        Catch ex As Exception
          If Trs IsNot Nothing Then
            Trs.Rollback()
          End If
          RaiseEvent EstatusChanged(cEstatusEnError)
          Throw ex
        Finally
          If Cmd IsNot Nothing Then
            Cmd.Dispose()
          End If
          If Cnn IsNot Nothing Then
            Cnn.Dispose()
          End If
        End Try

      End If

      RaiseEvent EstatusChanged(cEstatusLecturaExitosa)

      Return Resultado

    End Function

    ''' <summary>
    ''' Deletes every record in the list inside one transaction and returns the total number of rows
    ''' affected. An empty list returns 0 without touching the database.
    ''' </summary>
    Public Function DeleteRecords() As Integer

      RaiseEvent EstatusChanged(cEstatusEnEliminación)

      Dim Resultado As Integer = 0

      Dim SentenciaSQL As String = cEstatusLecturaExitosa
      If Count > 0 Then

        Dim Cnn As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Trs As MySql.Data.MySqlClient.MySqlTransaction = Nothing
        Dim Cmd As MySql.Data.MySqlClient.MySqlCommand = Nothing

        Try

          Cnn.Open()

          Trs = Cnn.BeginTransaction
          Cmd = New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, Cnn, Trs)

          For Each Registro As Registro In Me
            ' Records whose GetSentenciaDelete returns the marker value are skipped and add
            ' nothing to the total.
            SentenciaSQL = Registro.GetSentenciaDelete
            If SentenciaSQL <> cEstatusLecturaExitosa Then

              Cmd.Parameters.Clear()
              ' Only the current values are bound here. Unlike the update path, no original
              ' snapshot is used.
              Registro.AddParámetros(Cmd, Registro, cEstatusLecturaExitosa)

              Cmd.CommandText = SentenciaSQL
              Resultado += Cmd.ExecuteNonQuery

            End If
          Next

          Trs.Commit()

          ' The list is emptied only after Commit. On failure it keeps every record, matching the
          ' rolled-back database.
          Clear()

        Catch ex As MySql.Data.MySqlClient.MySqlException
          If Trs IsNot Nothing Then
            Trs.Rollback()
          End If
          RaiseEvent EstatusChanged(cEstatusEnError)
          Throw ex
        Catch ex As Exception
          If Trs IsNot Nothing Then
            Trs.Rollback()
          End If
          RaiseEvent EstatusChanged(cEstatusEnError)
          Throw ex
        Finally
          If Cmd IsNot Nothing Then
            Cmd.Dispose()
          End If
          If Cnn IsNot Nothing Then
            Cnn.Dispose()
          End If
        End Try

      End If

      RaiseEvent EstatusChanged(cEstatusLecturaExitosa)

      Return Resultado

    End Function

  End Class

  Public Class Constantes

    Public Const TipoCheque As Integer = 1
    Public Const TipoTransferencia As Integer = 2

  End Class

  Public Class Estructura

    ''' <summary>
    ''' Table that ListaCampos and the other column lists below refer to.
    ''' </summary>
    Public Const TableName As String = "bandoc"
    ''' <summary>
    ''' Fourteen columns in the order of the properties declared below. The report and alias
    ''' variants list the same columns in the same order.
    ''' </summary>
    Public Const ListaCampos As String = "bdoc_cta,bdoc_tip,bdoc_fol,bdoc_rub,bdoc_fch,bdoc_sta,bdoc_ben,bdoc_imp,bdoc_con,bdoc_ref_mod,bdoc_ref_tip,bdoc_ref_fol,bdoc_ref_esp,bdoc_fch_can"
    ''' <summary>
    ''' bcm_abr and bcta_nom are not among the ListaCampos columns, so a query using this list needs
    ''' other tables in its FROM clause to supply them.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "bdoc_fol AS Folio,bdoc_fch AS Fecha,bcm_abr AS Tipo,bdoc_sta AS Estatus,bcta_nom AS Cuenta,bdoc_con AS Concepto,bdoc_imp AS Total"
    Public Const ListaCamposForReports As String = "bdoc_cta AS Documento_Cuenta,bdoc_tip AS Documento_Tipo,bdoc_fol AS Documento_Folio,bdoc_rub AS Documento_Rubro,bdoc_fch AS Documento_Fecha,bdoc_sta AS Documento_Estatus,bdoc_ben AS Documento_Beneficiario,bdoc_imp AS Documento_Importe,bdoc_con AS Documento_Concepto,bdoc_ref_mod AS Documento_ReferenciaMódulo,bdoc_ref_tip AS Documento_ReferenciaTipo,bdoc_ref_fol AS Documento_ReferenciaFolio,bdoc_ref_esp AS Documento_ReferenciaEspecial,bdoc_fch_can AS Documento_FechaDeCancelación"

    ''' <summary>
    ''' [Alias] is a literal token standing where a table prefix goes. It must be replaced before
    ''' the string can be used in SQL.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].bdoc_cta,[Alias].bdoc_tip,[Alias].bdoc_fol,[Alias].bdoc_rub,[Alias].bdoc_fch,[Alias].bdoc_sta,[Alias].bdoc_ben,[Alias].bdoc_imp,[Alias].bdoc_con,[Alias].bdoc_ref_mod,[Alias].bdoc_ref_tip,[Alias].bdoc_ref_fol,[Alias].bdoc_ref_esp,[Alias].bdoc_fch_can"
    ''' <summary>
    ''' bcm_abr and bcta_nom have no [Alias] prefix, for the same reason as in
    ''' ListaCamposForFindRecord: they are not columns of this table.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].bdoc_fol AS [Alias]_Folio,[Alias].bdoc_fch AS [Alias]_Fecha,bcm_abr AS [Alias]_Tipo,[Alias].bdoc_sta AS [Alias]_Estatus,bcta_nom AS [Alias]_Cuenta,[Alias].bdoc_con AS [Alias]_Concepto,[Alias].bdoc_imp AS [Alias]_Total"
    ''' <summary>
    ''' Each output name is prefixed with [Alias]_, so several aliased copies of this table can
    ''' appear in one report without name clashes.
    ''' </summary>
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].bdoc_cta AS [Alias]_Documento_Cuenta,[Alias].bdoc_tip AS [Alias]_Documento_Tipo,[Alias].bdoc_fol AS [Alias]_Documento_Folio,[Alias].bdoc_rub AS [Alias]_Documento_Rubro,[Alias].bdoc_fch AS [Alias]_Documento_Fecha,[Alias].bdoc_sta AS [Alias]_Documento_Estatus,[Alias].bdoc_ben AS [Alias]_Documento_Beneficiario,[Alias].bdoc_imp AS [Alias]_Documento_Importe,[Alias].bdoc_con AS [Alias]_Documento_Concepto,[Alias].bdoc_ref_mod AS [Alias]_Documento_ReferenciaMódulo,[Alias].bdoc_ref_tip AS [Alias]_Documento_ReferenciaTipo,[Alias].bdoc_ref_fol AS [Alias]_Documento_ReferenciaFolio,[Alias].bdoc_ref_esp AS [Alias]_Documento_ReferenciaEspecial,[Alias].bdoc_fch_can AS [Alias]_Documento_FechaDeCancelación"

    ''' <summary>
    ''' Account, movement type and category are held as whole records of other modules rather than
    ''' as the raw column values.
    ''' </summary>
    Private aCuenta As Cuentas.Registro
    Property Cuenta As Cuentas.Registro
      Get
        Return aCuenta
      End Get
      Set(ByVal Value As Cuentas.Registro)
        aCuenta = Value
      End Set
    End Property

    Private aTipo As Configuración.Movimientos.Registro
    Property Tipo As Configuración.Movimientos.Registro
      Get
        Return aTipo
      End Get
      Set(ByVal Value As Configuración.Movimientos.Registro)
        aTipo = Value
      End Set
    End Property

    Private aFolio As String
    Property Folio As String
      Get
        Return aFolio
      End Get
      Set(ByVal Value As String)
        aFolio = Value
      End Set
    End Property

    Private aRubro As Configuración.Rubros.Registro
    Property Rubro As Configuración.Rubros.Registro
      Get
        Return aRubro
      End Get
      Set(ByVal Value As Configuración.Rubros.Registro)
        aRubro = Value
      End Set
    End Property

    Private aFecha As Date
    Property Fecha As Date
      Get
        Return aFecha
      End Get
      Set(ByVal Value As Date)
        aFecha = Value
      End Set
    End Property

    Private aEstatus As String
    Property Estatus As String
      Get
        Return aEstatus
      End Get
      Set(ByVal Value As String)
        aEstatus = Value
      End Set
    End Property

    Private aBeneficiario As String
    Property Beneficiario As String
      Get
        Return aBeneficiario
      End Get
      Set(ByVal Value As String)
        aBeneficiario = Value
      End Set
    End Property

    Private aImporte As Decimal
    Property Importe As Decimal
      Get
        Return aImporte
      End Get
      Set(ByVal Value As Decimal)
        aImporte = Value
      End Set
    End Property

    Private aConcepto As String
    Property Concepto As String
      Get
        Return aConcepto
      End Get
      Set(ByVal Value As String)
        aConcepto = Value
      End Set
    End Property

    Private aReferenciaMódulo As String
    Property ReferenciaMódulo As String
      Get
        Return aReferenciaMódulo
      End Get
      Set(ByVal Value As String)
        aReferenciaMódulo = Value
      End Set
    End Property

    Private aReferenciaTipo As Short
    Property ReferenciaTipo As Short
      Get
        Return aReferenciaTipo
      End Get
      Set(ByVal Value As Short)
        aReferenciaTipo = Value
      End Set
    End Property

    Private aReferenciaFolio As String
    Property ReferenciaFolio As String
      Get
        Return aReferenciaFolio
      End Get
      Set(ByVal Value As String)
        aReferenciaFolio = Value
      End Set
    End Property

    Private aReferenciaEspecial As String
    Property ReferenciaEspecial As String
      Get
        Return aReferenciaEspecial
      End Get
      Set(ByVal Value As String)
        aReferenciaEspecial = Value
      End Set
    End Property

    Private aFechaDeCancelación As Date
    Property FechaDeCancelación As Date
      Get
        Return aFechaDeCancelación
      End Get
      Set(ByVal Value As Date)
        aFechaDeCancelación = Value
      End Set
    End Property

    ''' <summary>
    ''' Created with the instance, so it is non-Nothing until a caller assigns Nothing through the
    ''' setter.
    ''' </summary>
    Private aAplicaciones As New Compras.Aplicaciones.Colección
    Property Aplicaciones As Compras.Aplicaciones.Colección
      Get
        Return aAplicaciones
      End Get
      Set(ByVal Value As Compras.Aplicaciones.Colección)
        aAplicaciones = Value
      End Set
    End Property

  End Class

End Namespace
