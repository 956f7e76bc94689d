' Loads point-of-sale ticket records from MySQL into a list and can attach each ticket's sales
' remission, raising that remission's balance by payments made on other days. FillRecords runs the
' main query and fills and snapshots each Registro. It then runs one remission query per ticket
' and, on request, payment and application queries per remission. FillRecordsForFindRecord returns
' the raw search result as a DataTable instead. Both report progress through EstatusChanged.
Namespace Database.Módulos.PuntoDeVenta.Documentos
Public Class Colección
  Inherits List(Of ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos.Registro)

  Public Event EstatusChanged(ByVal Estatus As String)

  Public Sub New()
    MyBase.New
  End Sub

  ''' <summary>
  ''' Escapes the text of a value so it can be placed inside single quotes in the WHERE filters
  ''' built below. Convert.ToString turns Nothing into an empty string.
  ''' </summary>
  Private Shared Function ValorLiteral(ByVal Valor As Object) As String
    Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(Valor))
  End Function

  ''' <summary>
  ''' Returns the number of tickets loaded; remissions, payments and applications are not counted.
  ''' FillPagos only has an effect when FillRemisión is also set, and FillRenglones and
  ''' FillInformaciónSAT are passed on to the remission load.
  ''' </summary>
  Public Overloads Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing, _
                                        Optional FillRemisión As Boolean = False, Optional FillPagos As Boolean = False, Optional FillRenglones As Boolean = True, Optional FillInformaciónSAT As Boolean = True) As Integer
    RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgLeyendoDeDB)
    Dim Afectados As Integer = 0
    ' The list is cleared first so repeated calls do not pile up tickets.
    Clear()
    Dim SQLQuery As String = Registro.GetSentenciaSelect(PreCampos, Parámetros)
    Dim DBConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    Dim DBComando As New MySql.Data.MySqlClient.MySqlCommand(SQLQuery, DBConexión)
    Dim DBDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
    Dim Filtro As ZenriTor.Core.Database.Parámetros, ImporteAplicado As Double
    Dim FechaPago As Date, FechaRemisión As Date, Pagos As ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Colección
    Dim Aplicación As ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro
    Try
      DBConexión.Open()
      DBDataReader = DBComando.ExecuteReader(CommandBehavior.CloseConnection)
      Do While DBDataReader.Read()
        Dim Nvo As New Registro
        Nvo.FillRecordFromDataReader(DBDataReader)
        Nvo.InicializaRegistro()
        Add(Nvo)
      Loop
      If FillRemisión = True Then
        For Each Ticket As Registro In Me
          With Ticket.Remisión
            Filtro = New ZenriTor.Core.Database.Parámetros
            ' The remission is found by branch code, reference type as an unquoted integer, and
            ' reference folio.
            Filtro.Where = ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro.TblCampos.Sucursal.Campo & "= '" & ValorLiteral(Ticket.Sucursal.Código) & "' AND " & ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro.TblCampos.TipoRef.Campo & "=" & CType(Ticket.ReferenciaTipo, Integer) & " AND " & _
              ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro.TblCampos.Referencia.Campo & "= '" & ValorLiteral(Ticket.ReferenciaFolio) & "'"
            .FillRecord(Filtro, FillRenglones, FillInformaciónSAT, False)
          End With
          If FillPagos = True Then
            With Ticket.Remisión
              .FillPagos()
              ' ImporteAplicado starts again at zero for each ticket, so one remission's payments
              ' never add to another's balance.
              ImporteAplicado = 0.0#
              For Each Pay As ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro In Ticket.Remisión.Pagos
                FechaPago = Pay.Fecha
                FechaRemisión = Ticket.Remisión.Fecha
                ' Payments dated the same day as the remission, compared in the cFmtFecAbrv
                ' format, are skipped; only payments from other days have their applications
                ' summed.
                If FechaPago.ToString(cFmtFecAbrv) <> FechaRemisión.ToString(cFmtFecAbrv) Then
                  Pagos = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Colección
                  With Pagos
                    Filtro = New ZenriTor.Core.Database.Parámetros
                    ' Matches the applications whose origin is this payment and whose target is
                    ' this remission.
                    Filtro.Where = ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro.TblCampos.SucOrig.Campo & "= '" & ValorLiteral(Pay.Sucursal.Código) & "' AND " & _
                      ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro.TblCampos.TipoDocOrig.Campo & "= '" & ValorLiteral(Pay.Tipo.Código) & "' AND " & _
                      ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro.TblCampos.FolioDocOrig.Campo & "= '" & ValorLiteral(Pay.Folio) & "' AND " & _
                      ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro.TblCampos.TipoDocApli.Campo & "= '" & CType(Ticket.Remisión.Tipo.Código, Integer) & "' AND " & _
                      ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro.TblCampos.FolioDocApli.Campo & "= '" & ValorLiteral(Ticket.Remisión.Folio) & "'"
                    .FillRecords(Filtro)
                    For Each Aplicación In Pagos
                      ImporteAplicado += Aplicación.Importe
                    Next
                  End With
                End If
              Next
              ' Example: a remission with one same-day payment and one later payment applied in
              ' parts of 100 and 50 has its Saldo raised by 150.
              Ticket.Remisión.Saldo += ImporteAplicado
            End With
          End If
        Next
      End If
      ' Set only after every optional load succeeds. Any failure rethrows, and the list may be
      ' left partly filled.
      Afectados = Count
    Catch myerror As MySql.Data.MySqlClient.MySqlException
      RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgErrorAlLeerDeDB) : Throw myerror
    Catch ex As Exception
      RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgErrorAlLeerDeDB) : Throw ex
    Finally
      If IsNothing(DBDataReader) = False Then DBDataReader.Close()
      If IsNothing(DBComando) = False Then DBComando.Dispose()
      If DBConexión IsNot Nothing Then DBConexión.Dispose()
    End Try
    RaiseEvent EstatusChanged("")
    Return Afectados
  End Function

  ''' <summary>
  ''' Loads the whole result of the search query into a DataTable, using the default column list of
  ''' GetSentenciaSelectForFindRecord.
  ''' </summary>
  Public Shadows Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
    RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgLeyendoDeDB)
    Dim Tabla As New DataTable
    Dim SQLQuery As String = Registro.GetSentenciaSelectForFindRecord(, Parámetros)
    Dim DBConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
    Dim DBComando As New MySql.Data.MySqlClient.MySqlCommand(SQLQuery, DBConexión)
    Dim DBDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
    Try
      DBConexión.Open()
      DBDataReader = DBComando.ExecuteReader(CommandBehavior.CloseConnection)
      Tabla.Load(DBDataReader)
    Catch myerror As MySql.Data.MySqlClient.MySqlException
      RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgErrorAlLeerDeDB) : Throw myerror
    Catch ex As Exception
      RaiseEvent EstatusChanged(ZenriTor.Core.Database.Mensajes.msgErrorAlLeerDeDB) : Throw ex
    Finally
      If IsNothing(DBDataReader) = False Then DBDataReader.Close()
      If IsNothing(DBComando) = False Then DBComando.Dispose()
      If DBConexión IsNot Nothing Then DBConexión.Dispose()
    End Try
    RaiseEvent EstatusChanged("")
    Return Tabla
  End Function
End Class

End Namespace
