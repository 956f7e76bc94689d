' Represents one rubro row and carries out its database work: reading by query, inserting,
' updating only changed columns, deleting, and proposing the next code. Every successful read,
' insert or update ends with InicializaRegistro, which copies the current values into
' RegistroOriginal. GetSentenciaUpdate compares against that copy and UpdateRecord binds it for
' the WHERE parameters, so the snapshot must exist before an update. Each operation opens its own
' connection, writes run inside a transaction, and EstatusChanged reports a start status, Falló
' before an error is rethrown, and Vacío on success.
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases

Namespace Database.Módulos.Bancos.Configuración.Rubros

  Public Class Registro
    Inherits Estructura

    ''' <summary>
    ''' Proposes the next code from the highest existing one. Errors are passed on to the caller.
    ''' The result is uppercased.
    ''' </summary>
    Public Shared Function GetSiguienteCódigo() As String

      Dim Resultado As String = Estatus.Vacío
      Dim Elemento As New Registro
      Try
        ' Sorting by code descending and reading a single row fetches the highest code; on an
        ' empty table no row is read and Código keeps the Estatus.Vacío set by the constructor,
        ' which is then what reaches GetSiguienteFolio.
        Elemento.FillRecord(New Core.Database.Parámetros With {.OrderBy = OrderByCódigoDesc, .NúmeroRegistros = 1})
        Resultado = Elemento.Código
        Resultado = Folios.GetSiguienteFolio(Resultado,
                                             True)
      Catch ExceptionMySql As MySqlException
        Throw ExceptionMySql
      Catch Exception As Exception
        Throw Exception
      End Try
      Return Resultado.ToUpper
    End Function

    ' Eventos públicos
    ' Cuando se cambia el estatus
    Public Event EstatusChanged(ByVal Estatus As String)
    ' Registro original
    Public Property RegistroOriginal As Registro

    ''' <summary>
    ''' Constructor de la clase
    ''' </summary>
    Sub New()

      ' Inicializamos las variables
      Me.Código = Estatus.Vacío
      ' Both values start as Estatus.Vacío, so a record that was never filled still has a value in
      ' each property for comparisons and parameter binding.
      Me.Nombre = Estatus.Vacío

    End Sub

    ''' <summary>
    ''' Clona el objeto actual
    ''' </summary>
    ''' <param name="Destino">Objeto destino en donde se copiarán los
    ''' datos del original</param>
    Public Sub Clonar(ByRef Destino As Registro)

      ' Creamos un objeto
      Destino = New Registro
      ' Pasamos las propiedades
      With Destino
        ' Destino is ByRef and replaced by a new instance, so the caller's variable ends up
        ' pointing at a separate object; only these two properties are copied.
        .Código = Código
        .Nombre = Nombre
      End With
    End Sub

    ''' <summary>
    ''' Inicializa el registro actual y su registro original
    ''' </summary>
    Public Sub InicializaRegistro()
      ' RegistroOriginal is a property passed ByRef, so Visual Basic writes the new instance that
      ' Clonar creates back into the property when the call returns.
      Clonar(RegistroOriginal)
    End Sub

    ' Columnas a cargar cuando se pasa a relacionarse con otro elemento
    Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)

      ' Declaramos las variables a utilizar
      Dim Resultado As New List(Of Columna)

      ' Creamos las columnas
      Resultado.Add(New Columna With {.Texto = Columnas.txtCódigo,
                                 .Campo = CampoCódigo,
                                 .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda,
                                 .Formato = Estatus.Vacío})
      Resultado.Add(New Columna With {.Texto = Columnas.txtNombre,
                                 .Campo = CampoNombre,
                                 .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda,
                                 .Formato = Estatus.Vacío})
      Return Resultado
    End Function

    ''' <summary>
    ''' Sufijo is appended to each parameter name so the same record type can be bound twice in one
    ''' command, as UpdateRecord does with RegistroOriginal under ParámetrosWhere and the current
    ''' values with no suffix.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand,
                                    ByVal Objeto As Registro,
                                    Optional ByVal Sufijo As String = "")

      With Objeto
        MySqlComando.Parameters.AddWithValue(ParámetroCódigo & Sufijo, .Código)
        MySqlComando.Parameters.AddWithValue(ParámetroNombre & Sufijo, .Nombre)
      End With
    End Sub

    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos,
                                              Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String

      ' The builder receives the table name, alias and both field lists as one space-separated
      ' string, with the ListaCampos argument in third place; GetSentenciaSelectForFindRecord
      ' differs only in the list it passes.
      Return Funciones.GetSentenciaSelect(NombreTabla & " " & [Alias] & " " & ListaCampos _
                                          & (" " & CamposListaCampos),
                                          Parámetros,
                                          Core.Database.Enumeraciones.ServidoresEnum.MySql,
                                          True)
    End Function

    Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord,
                                                           Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String

      Return Funciones.GetSentenciaSelect(NombreTabla & " " & [Alias] & " " & ListaCamposForFindRecord _
                                          & (" " & CamposListaCampos),
                                          Parámetros,
                                          Core.Database.Enumeraciones.ServidoresEnum.MySql,
                                          True)
    End Function

    Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String

      ' Unlike the other two builders, the report query passes only CamposReporte, without the
      ' table name or alias.
      Return Funciones.GetSentenciaSelect(CamposReporte,
                                          Parámetros,
                                          Core.Database.Enumeraciones.ServidoresEnum.MySql,
                                          True)
    End Function

    Public Shared Function GetSentenciaInsert() As String
      Return SentenciaInsert
    End Function

    Public Shared Function GetSentenciaDelete() As String
      Return SentenciaDelete
    End Function

    Public Function GetSentenciaUpdate() As String

      Dim R As String = Estatus.Vacío
      ' RegistroOriginal must already be set by InicializaRegistro; when neither value differs
      ' from it, the Estatus.Vacío result tells UpdateRecord to skip the write.
      If Código <> RegistroOriginal.Código OrElse
         Nombre <> RegistroOriginal.Nombre Then
        R = SentenciaUpdate
        If Código <> RegistroOriginal.Código Then R &= SentenciaUpdateCódigo
        If Nombre <> RegistroOriginal.Nombre Then R &= SentenciaUpdateNombre
        ' Example: if only Nombre changed, R is SentenciaUpdate followed by SentenciaUpdateNombre;
        ' the last character of that text is cut off before SentenciaUpdateWhere is added, and the
        ' same single cut applies when both fragments are appended.
        R = R.Substring(0, R.Length - 1)
        R &= SentenciaUpdateWhere
      End If
      Return R
    End Function

    Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer

      ' Si ya tiene definido un evento de escucha
      RaiseEvent EstatusChanged(Estatus.Leyendo)
      Dim R As Integer = 0
      Dim MySqlCadena As String = GetSentenciaSelect(ListaCampos,
                                                     Parámetros)
      Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(MySqlCadena, MySqlConexión)
      Dim DataReader As MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()
        DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        ' Each row read overwrites both properties and re-takes the snapshot, so with several
        ' matching rows the object ends holding the last one while R counts them all.
        Do While DataReader.Read
          FillRecordFromDataReader(DataReader)
          InicializaRegistro()
          R += 1
        Loop
      Catch ExceptionMySql As MySqlException
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw ExceptionMySql
      Catch Exception As Exception
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw Exception
      Finally
        If DataReader IsNot Nothing Then DataReader.Close()
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(Estatus.Vacío)
      Return R
    End Function

    Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
      ' A DBNull column leaves the property unchanged, so it keeps whatever value it had, such as
      ' the constructor's Estatus.Vacío or a previously read row.
      If Not IsDBNull(DataReader(CampoCódigo)) Then Código = CType(DataReader(CampoCódigo), String)
      If Not IsDBNull(DataReader(CampoNombre)) Then Nombre = CType(DataReader(CampoNombre), String)
    End Sub

    Public Function AddRecord() As Integer

      ' Si ya tiene definido un evento de escucha
      RaiseEvent EstatusChanged(Estatus.Agregando)
      Dim R As Integer = 0
      Dim MySqlCadena As String = Estatus.Vacío
      Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      Dim MySqlComando As New MySqlCommand(MySqlCadena, MySqlConexión, MySqlTransacción)
      Try
        MySqlConexión.Open()
        MySqlTransacción = MySqlConexión.BeginTransaction
        ' The INSERT text is fetched after the transaction starts; if GetSentenciaInsert returns
        ' Estatus.Vacío the transaction is rolled back and 0 is returned.
        MySqlCadena = GetSentenciaInsert()
        If MySqlCadena <> Estatus.Vacío Then
          With MySqlComando
            .CommandText = MySqlCadena
            .Parameters.Clear()
            AddParámetros(MySqlComando, Me)
            R = .ExecuteNonQuery
          End With
          MySqlTransacción.Commit()
          ' After the commit the inserted values become the baseline, so an immediate UpdateRecord
          ' finds no change and does nothing.
          InicializaRegistro()
        Else
          MySqlTransacción.Rollback()
        End If
      Catch ExceptionMySql As MySqlException
        ' A failure after BeginTransaction rolls back before Falló is raised and the exception is
        ' rethrown; the Finally block then disposes command, transaction and connection in that
        ' order.
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw ExceptionMySql
      Catch Exception As Exception
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw Exception
      Finally
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(Estatus.Vacío)
      Return R
    End Function

    Public Function UpdateRecord() As Integer

      ' Si ya tiene definido un evento de escucha
      RaiseEvent EstatusChanged(Estatus.Actualizando)
      Dim R As Integer = 0
      Dim MySqlCadena As String = Estatus.Vacío
      Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlTransacción As MySqlTransaction = Nothing
      Dim MySqlComando As New MySqlCommand(MySqlCadena, MySqlConexión, MySqlTransacción)
      Try
        MySqlConexión.Open()
        MySqlTransacción = MySqlConexión.BeginTransaction
        MySqlCadena = GetSentenciaUpdate()
        If MySqlCadena <> Estatus.Vacío Then
          With MySqlComando
            .CommandText = MySqlCadena
            .Parameters.Clear()
            ' The loaded values are bound under the ParámetrosWhere suffix, separately from the
            ' new values bound without a suffix, so SentenciaUpdateWhere can still refer to the
            ' stored values when Código itself was edited.
            AddParámetros(MySqlComando, RegistroOriginal, ParámetrosWhere)
            AddParámetros(MySqlComando, Me)
            R = .ExecuteNonQuery
          End With
          MySqlTransacción.Commit()
          ' Re-taking the snapshot after commit means a second UpdateRecord with no further edits
          ' builds no statement and returns 0.
          InicializaRegistro()
        Else
          MySqlTransacción.Rollback()
        End If
      Catch ExceptionMySql As MySqlException
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw ExceptionMySql
      Catch Exception As Exception
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw Exception
      Finally
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(Estatus.Vacío)
      Return R
    End Function

    Public Function DeleteRecord() As Integer

      ' Si ya tiene definido un evento de escucha
      RaiseEvent EstatusChanged(Estatus.Eliminando)
      Dim R As Integer = 0
      ' DeleteRecord binds the current values of Me, not RegistroOriginal, so edits made since
      ' loading change which values the DELETE receives.
      Dim MySqlCadena As String = GetSentenciaDelete()
      ' When the statement is Estatus.Vacío no connection is opened, 0 is returned, and Vacío is
      ' still raised after Eliminando.
      If MySqlCadena <> Estatus.Vacío Then
        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(MySqlCadena, MySqlConexión, MySqlTransacción)
        With MySqlComando
          .Parameters.Clear()
          AddParámetros(MySqlComando, Me)
        End With
        Try
          MySqlConexión.Open()
          MySqlTransacción = MySqlConexión.BeginTransaction
          R = MySqlComando.ExecuteNonQuery
          MySqlTransacción.Commit()
        Catch ExceptionMySql As MySqlException
          If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
          RaiseEvent EstatusChanged(Estatus.Falló)
          Throw ExceptionMySql
        Catch Exception As Exception
          If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
          RaiseEvent EstatusChanged(Estatus.Falló)
          Throw Exception
        Finally
          If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
          If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
          If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try

      End If
      RaiseEvent EstatusChanged(Estatus.Vacío)
      Return R
    End Function

  End Class

End Namespace
