' Loads sales documents from MySQL into this list, one Registro per row, and can then load each
' document's lines, SAT information and applications through separate child loads. Each child
' filter is built from the document's branch code, type code and folio. These values are escaped
' with MySqlHelper.EscapeString and placed between fixed WHERE fragments. The loaders clear the
' list first and read every main row before starting any child load. Progress is reported through
' EstatusChanged. A lookup variant returns a DataTable and leaves the list untouched.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases

Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Ventas.Documentos

  Public Class Colección
    Inherits List(Of Registro)

    Public Event EstatusChanged(ByVal Estatus As String)

    Public Sub New()
      MyBase.New()
    End Sub

#Region "Lectura"

    ''' <summary>
    ''' The flags choose which child sets are loaded, and each adds one child load per document. For
    ''' example, 10 documents with all three flags on cost the main query plus 30 child loads.
    ''' </summary>
    Public Shadows Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing,
                                        Optional ByVal FillRenglones As Boolean = False,
                                        Optional ByVal FillInformaciónSAT As Boolean = False,
                                        Optional ByVal FillAplicaciones As Boolean = False) As Integer
      RaiseEvent EstatusChanged(_ConsultandoBaseDatos)
      Dim _RegistrosAfectados As Integer = 0
      ' Because the list is cleared first, a load that fails leaves only the documents added
      ' before the error, not the earlier contents.
      Me.Clear()
      Dim _SentenciaSelect As String = Registro.GetSentenciaSelect(, Parámetros)
      Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(_SentenciaSelect, MySqlConexión)
      Dim MySqlLector As MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()
        MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        Dim _Registro As Registro
        While MySqlLector.Read
          _Registro = New Registro
          _Registro.FillRecordFromDataReader(MySqlLector)
          ' Each document records its own copy of the values it was read with.
          _Registro.InicializaRegistro()
          Me.Add(_Registro)
        End While
        ' Child loads start only after every main row has been read, while the main reader is
        ' still open.
        If FillRenglones Then
          For Each _Objeto In Me
            With _Objeto.Renglones
              ' Lines are the only child set that is also given a fixed ordering.
              Dim ParámetrosRenglones As New Parámetros With {
                    .Where = $"{SentenciaWhere}{MySqlHelper.EscapeString(CStr(_Objeto.Sucursal.Código))}{SufijoSentenciaWhereTipo}{MySqlHelper.EscapeString(CStr(_Objeto.Tipo.Código))}{SufijoSentenciaWhereFolio}{MySqlHelper.EscapeString(CStr(_Objeto.Folio))}{SufijoSentenciaWhereFinal}",
                    .OrderBy = Renglones.Registro.SentenciaOrderByForFillRecords
                }
              .FillRecords(ParámetrosRenglones)
            End With
          Next
        End If
        If FillInformaciónSAT Then
          For Each _Objeto In Me
            With _Objeto.InformaciónSAT
              Dim ParámetrosInformaciónSAT As New Parámetros With {
                    .Where = $"{SentenciaWhereInformaciónSAT}{MySqlHelper.EscapeString(CStr(_Objeto.Sucursal.Código))}{SufijoSentenciaWhereTipo}{MySqlHelper.EscapeString(CStr(_Objeto.Tipo.Código))}{SufijoSentenciaWhereFolio}{MySqlHelper.EscapeString(CStr(_Objeto.Folio))}{SufijoSentenciaWhereFinal}"
                }
              ' SAT information is loaded as a single record per document, so FillRecord is used
              ' instead of FillRecords.
              .FillRecord(ParámetrosInformaciónSAT)
            End With
          Next
        End If
        If FillAplicaciones Then
          For Each _Objeto In Me
            With _Objeto.Aplicaciones
              Dim ParámetrosAplicaciones As New Parámetros With {
                    .Where = $"{SentenciaWhereAplicaciones}{MySqlHelper.EscapeString(CStr(_Objeto.Sucursal.Código))}{SufijoSentenciaWhereTipo}{MySqlHelper.EscapeString(CStr(_Objeto.Tipo.Código))}{SufijoSentenciaWhereFolio}{MySqlHelper.EscapeString(CStr(_Objeto.Folio))}{SufijoSentenciaWhereFinal}"
                }
              .FillRecords(ParámetrosAplicaciones)
            End With
          Next
        End If
        ' Counts documents only; child rows are not included.
        _RegistrosAfectados = Me.Count
      Catch ex As MySqlException
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        ' The exception is rethrown after the error status, and the final reset is skipped, so
        ' listeners keep the error status.
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Finally
        If MySqlLector IsNot Nothing Then MySqlLector.Close()
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(_Inicializador)
      Return _RegistrosAfectados
    End Function

    ''' <summary>
    ''' Runs the aliased lookup query and loads the whole reader into a new DataTable. When no rows
    ''' match, the table is returned empty.
    ''' </summary>
    Public Shadows Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable
      RaiseEvent EstatusChanged(_ConsultandoBaseDatos)
      Dim _DataTable As New DataTable
      Dim _SentenciaSelect As String = Registro.GetSentenciaSelectForFindRecord(, Parámetros)
      Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(_SentenciaSelect, MySqlConexión)
      Dim MySqlLector As MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()
        MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        _DataTable.Load(MySqlLector)
      Catch ex As MySqlException
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Finally
        If MySqlLector IsNot Nothing Then MySqlLector.Close()
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(_Inicializador)
      Return _DataTable
    End Function

    ''' <summary>
    ''' Loads the documents selected for the given Sucursal, Fecha and Caja, then always loads the
    ''' applications of each one. Returns the number of documents.
    ''' </summary>
    Public Function FillRecordsForCobranzaCorte(ByVal Sucursal As String, ByVal Fecha As DateTime, ByVal Caja As String) As Integer
      RaiseEvent EstatusChanged(_ConsultandoBaseDatos)
      Dim _RegistrosAfectados As Integer = 0
      Me.Clear()
      ' Registro builds the statement from the three arguments; no Parámetros object is used here.
      Dim _SentenciaSelect As String = Registro.GetSentenciaSelectForCobranzaCorte(Sucursal, Fecha, Caja)
      Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(_SentenciaSelect, MySqlConexión)
      Dim MySqlLector As MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()
        MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        Dim _Registro As Registro
        While MySqlLector.Read
          _Registro = New Registro
          _Registro.FillRecordFromDataReader(MySqlLector)
          _Registro.InicializaRegistro()
          Me.Add(_Registro)
        End While
        For Each _Objeto In Me
          With _Objeto.Aplicaciones
            Dim ParámetrosAplicaciones As New Parámetros With {
                  .Where = $"{SentenciaWhereAplicaciones}{MySqlHelper.EscapeString(CStr(_Objeto.Sucursal.Código))}{SufijoSentenciaWhereTipo}{MySqlHelper.EscapeString(CStr(_Objeto.Tipo.Código))}{SufijoSentenciaWhereFolio}{MySqlHelper.EscapeString(CStr(_Objeto.Folio))}{SufijoSentenciaWhereFinal}"
                }
            .FillRecords(ParámetrosAplicaciones)
          End With
        Next
        _RegistrosAfectados = Me.Count
      Catch ex As MySqlException
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Finally
        If MySqlLector IsNot Nothing Then MySqlLector.Close()
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(_Inicializador)
      Return _RegistrosAfectados
    End Function

#End Region

  End Class

End Namespace
