' Maps one row of the sales document-type table, a code and a name, to an object and runs its
' MySQL reads and writes. The GetSentencia functions supply the statement text and AddParámetros
' binds the values. The Fill, Add, Update and Delete methods each open their own connection and
' report progress through EstatusChanged. After each row is read, and after each successful insert
' or update, InicializaRegistro copies the current values into RegistroOriginal. The update path
' compares against that copy and binds it, so changes are detected against the last stored state.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones

Imports MySql.Data.MySqlClient


Namespace Database.Módulos.Ventas.Configuración.Tipos

  ''' <summary>
  ''' Tipos de documentos para bases de datos Ventas.
  ''' </summary>
  Public Class Registro
    Inherits Estructura

    ''' <summary>
    ''' Returns the code that follows the numerically highest type code. Errors are passed on to
    ''' the caller.
    ''' </summary>
    Public Shared Function GetSiguienteCódigo() As String
      Dim Código As String = _Inicializador

      Dim Objeto As New Registro

      Try
        ' Sorting by the code converted to a signed number picks the true highest code. For codes
        ' "2", "9" and "10", a descending text sort returns "9", while the numeric sort returns
        ' "10". Only one row is requested.
        Objeto.FillRecord(New Core.Database.Parámetros With {.OrderBy = $"CONVERT({ColumnaCódigoNombre}, SIGNED) DESC", .NúmeroRegistros = 1})
        ' When the table has no rows, nothing is read, so this keeps the initializer value set by
        ' the Registro constructor, and that value is passed to GetSiguienteFolio.
        Código = Objeto.Código
        Código = ZenriTor.Core.Funciones.Folios.GetSiguienteFolio(Código, True)

      Catch ex As MySqlException
        Throw ex
      Catch ex As Exception
        Throw ex
      End Try

      Return Código.ToUpper
    End Function

    ''' <summary>
    ''' Evento que indica el estatus de ejecución.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Holds a copy of the values as last read or written. GetSentenciaUpdate compares against it,
    ''' and UpdateRecord binds it under suffixed parameter names.
    ''' </summary>
    Private _RegistroOriginal As Registro
    Public Property RegistroOriginal() As Registro
      Get
        Return _RegistroOriginal
      End Get
      Set(ByVal Value As Registro)
        _RegistroOriginal = Value
      End Set
    End Property

    ''' <summary>
    ''' Both fields start at the initializer. FillRecordFromDataReader also leaves that value in
    ''' place when a column is NULL.
    ''' </summary>
    Public Sub New()
      MyBase.New()
      Código = _Inicializador
      Nombre = _Inicializador
    End Sub

    ''' <summary>
    ''' Destino is replaced by a new instance rather than modified, which is why it is passed ByRef.
    ''' When a property is passed, as InicializaRegistro does, Visual Basic writes the new object
    ''' back into that property. Only Código and Nombre are copied.
    ''' </summary>
    Public Overloads Sub Clonar(ByRef Destino As Registro)
      Destino = New Registro
      With Destino
        .Código = Me.Código
        .Nombre = Me.Nombre
      End With
    End Sub

    ''' <summary>
    ''' Runs after each row is read and after each successful insert or update, so later edits can
    ''' be detected against the stored state.
    ''' </summary>
    Public Sub InicializaRegistro()
      Clonar(Me.RegistroOriginal)
    End Sub

    ''' <summary>
    ''' Crea las columnas para buscar un registro.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
      Return New List(Of Columna) From {
        New Columna With {.Texto = "Código", .Campo = ColumnaCódigoNombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = _Inicializador},
        New Columna With {.Texto = "Nombre", .Campo = ColumnaNombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = _Inicializador}
      }
    End Function

    ''' <summary>
    ''' Agrega los campos del objeto.
    ''' </summary>
    Public Shared Shadows Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
      With Objeto
        ' Sufijo is appended to each parameter name so that two objects of this type can be bound
        ' in the same command. UpdateRecord does this with the original and the current values.
        MySqlComando.Parameters.AddWithValue($"{ParameterName_CodigoNombre}{Sufijo}", .Código)
        MySqlComando.Parameters.AddWithValue($"{ParameterName_NombreNombre}{Sufijo}", .Nombre)
      End With
    End Sub


#Region "Consultas"

    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "vct_cod,vct_nom",
                                              Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
      ' The field list sits between the fixed SELECT and FROM fragments. Parámetros, such as the
      ' ordering and row count used by GetSiguienteCódigo, are applied by the core helper for the
      ' MySQL dialect.
      Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect($"{_SentenciaSelect}{ListaCampos}{_SentenciaFrom}", Parámetros, ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' Devuelve una sentencia select que crea las columnas para buscar un registro.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "vct_cod AS Código,vct_nom AS Nombre",
                                                           Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
      ' The aliases give the result columns the names Código and Nombre, for use in a lookup grid.
      Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect($"{_SentenciaSelect}{ListaCamposForFindRecord}{_SentenciaFrom}", Parámetros, ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
      ' Uses a complete report statement instead of combining a field list with the fixed
      ' fragments.
      Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(_SentenciaSelectForReports, Parámetros, ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaInsert() As String
      Return _SentenciaInsert
    End Function
    Public Shared Function GetSentenciaDelete() As String
      Return _SentenciaDelete
    End Function
    Public Function GetSentenciaUpdate() As String
      ' Stays at the initializer when nothing changed. UpdateRecord treats that as no work: it
      ' rolls back and returns zero.
      Dim _Actualizaciones As String = _Inicializador
      ' RegistroOriginal is read directly, so the instance must have been filled or inserted, or
      ' had InicializaRegistro called, before this runs.
      If Me.Código <> RegistroOriginal.Código OrElse Me.Nombre <> RegistroOriginal.Nombre Then
        _Actualizaciones = _SentenciaUpdateSet
        ' Only changed fields are written. If only Nombre changed, the result is the SET fragment
        ' plus the name fragment minus its last character, followed by the WHERE fragment.
        If Me.Código <> RegistroOriginal.Código Then _Actualizaciones += _SentenciaUpdateCode
        If Me.Nombre <> RegistroOriginal.Nombre Then _Actualizaciones += _SentenciaUpdateName
        ' Drops the trailing character of the last appended fragment before the WHERE part is
        ' joined.
        _Actualizaciones = _Actualizaciones.Substring(0, _Actualizaciones.Length - 1)
        _Actualizaciones += _SentenciaUpdateWhere
      End If
      Return _Actualizaciones
    End Function

#End Region

#Region "Lectura"

    ''' <summary>
    ''' Each row read overwrites this object's fields and refreshes the stored copy, so with several
    ''' rows the last one wins. The return value is the number of rows read.
    ''' </summary>
    Public Shadows Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
      RaiseEvent EstatusChanged(_ConsultandoBaseDatos)
      Dim _RegistrosAfectados As Integer = 0
      Dim _SentenciaSelect As String = Me.GetSentenciaSelect(, Parámetros)
      Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(_SentenciaSelect, MySqlConexión)
      Dim MySqlLector As MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()
        ' CloseConnection makes closing the reader in Finally also close the connection.
        MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        While MySqlLector.Read
          FillRecordFromDataReader(MySqlLector)
          InicializaRegistro()
          _RegistrosAfectados += 1
        End While
      Catch ex As MySqlException
        ' The error status is raised and the exception is rethrown. The closing reset to the
        ' initializer is then skipped, so listeners keep the error status.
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

    Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
      ' A NULL column leaves the current value unchanged instead of failing in the conversion. For
      ' a new instance, that value is the initializer.
      If Not IsDBNull(DataReader(ColumnaCódigoNombre)) Then Me.Código = CStr(DataReader(ColumnaCódigoNombre))
      If Not IsDBNull(DataReader(ColumnaNombre)) Then Me.Nombre = CStr(DataReader(ColumnaNombre))
    End Sub

#End Region

#Region "Operaciones de escritura"

    ''' <summary>
    ''' Inserts the current values inside a transaction and returns the affected row count. On
    ''' success, the stored copy is refreshed so that a later UpdateRecord compares against what was
    ''' saved.
    ''' </summary>
    Public Shadows Function AddRecord() As Integer
      RaiseEvent EstatusChanged(_InsertandoRegistroBaseDatos)
      Dim _RegistrosAfectados As Integer = 0
      Dim _Sentencia As String = _Inicializador
      Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      Dim MySqlComando As New MySqlCommand(_Sentencia, MySqlConexión, MySqlTransacción)
      Try
        MySqlConexión.Open()
        MySqlTransacción = MySqlConexión.BeginTransaction
        _Sentencia = GetSentenciaInsert()
        ' An empty statement means there is nothing to run: the transaction is rolled back and
        ' zero is returned.
        If _Sentencia <> _Inicializador Then
          MySqlComando.CommandText = _Sentencia
          MySqlComando.Parameters.Clear()
          AddParámetros(MySqlComando, Me)
          _RegistrosAfectados = MySqlComando.ExecuteNonQuery
          MySqlTransacción.Commit()
          InicializaRegistro()
        Else
          MySqlTransacción.Rollback()
        End If
      Catch ex As MySqlException
        ' The transaction is rolled back only if it was started, meaning the failure came after
        ' BeginTransaction and not during Open.
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Catch ex As Exception
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Finally
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(_Inicializador)
      Return _RegistrosAfectados
    End Function

    ''' <summary>
    ''' Writes only the fields that differ from RegistroOriginal, inside a transaction. Zero is
    ''' returned when nothing changed.
    ''' </summary>
    Public Shadows Function UpdateRecord() As Integer
      RaiseEvent EstatusChanged(_ActualizandoRegistroBaseDatos)
      Dim _RegistrosAfectados As Integer = 0
      Dim _Sentencia As String = _Inicializador
      Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      Dim MySqlComando As New MySqlCommand(_Sentencia, MySqlConexión, MySqlTransacción)
      Try
        MySqlConexión.Open()
        MySqlTransacción = MySqlConexión.BeginTransaction
        _Sentencia = GetSentenciaUpdate()
        If _Sentencia <> _Inicializador Then
          MySqlComando.CommandText = _Sentencia
          MySqlComando.Parameters.Clear()
          ' The original values are bound under names ending in _SufijoOriginal and the current
          ' values without a suffix. This lets the statement find the stored row by its old values
          ' while setting the new ones.
          AddParámetros(MySqlComando, RegistroOriginal, _SufijoOriginal)
          AddParámetros(MySqlComando, Me)
          _RegistrosAfectados = MySqlComando.ExecuteNonQuery
          MySqlTransacción.Commit()
          ' Refreshing the copy means that a second call with no further edits finds no
          ' differences and returns zero.
          InicializaRegistro()
        Else
          MySqlTransacción.Rollback()
        End If
      Catch ex As MySqlException
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Catch ex As Exception
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(_ErrorConBaseDatos)
        Throw ex
      Finally
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(_Inicializador)
      Return _RegistrosAfectados
    End Function

    ''' <summary>
    ''' Parameters are bound before the connection opens. With an empty statement nothing runs and
    ''' zero is returned. Unlike insert and update, this does not refresh the stored copy.
    ''' </summary>
    Public Shadows Function DeleteRecord() As Integer
      RaiseEvent EstatusChanged(_EliminandoRegistroBaseDatos)
      Dim _RegistrosAfectados As Integer = 0
      Dim _Sentencia As String = GetSentenciaDelete()
      If _Sentencia <> _Inicializador Then
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(_Sentencia, MySqlConexión, MySqlTransacción)
        MySqlComando.Parameters.Clear()
        AddParámetros(MySqlComando, Me)
        Try
          MySqlConexión.Open()
          MySqlTransacción = MySqlConexión.BeginTransaction
          _RegistrosAfectados = MySqlComando.ExecuteNonQuery
          MySqlTransacción.Commit()
        Catch ex As MySqlException
          If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
          RaiseEvent EstatusChanged(_ErrorConBaseDatos)
          Throw ex
        Catch ex As Exception
          If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
          RaiseEvent EstatusChanged(_ErrorConBaseDatos)
          Throw ex
        Finally
          If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
          If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
          If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
      End If
      RaiseEvent EstatusChanged(_Inicializador)
      Return _RegistrosAfectados
    End Function

#End Region


  End Class


End Namespace
