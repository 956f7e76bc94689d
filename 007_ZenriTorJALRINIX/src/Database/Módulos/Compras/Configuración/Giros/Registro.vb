' Represents one row of the comcfggir table and carries its own database operations. Values come
' in through FillRecordFromDataReader, and InicializaRegistro then copies them into
' RegistroOriginal. GetSentenciaUpdate compares the current Código and Nombre against that copy,
' so the snapshot must exist before any update. AddRecord, UpdateRecord and DeleteRecord each open
' their own connection and transaction. The shared helpers build the SQL text and bind parameters,
' and Colección reuses them for whole lists.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.Estilos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Compras.Configuración.Giros


    Public Class Registro
        Inherits Estructura

#Region "Funciones/Sub Generales"

        ''' <summary>
        ''' Reads the single row that OrderByCódigoDesc ranks first, passes its Código to
        ''' Folios.GetSiguienteFolio and returns the result in upper case. On an empty table the
        ''' temporary record keeps the empty Código set by its constructor, so GetSiguienteFolio
        ''' receives an empty string.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo() As String
            GetSiguienteCódigo = ""
            Dim Temp As New Registro
            ' Any error is passed on to the caller.
            Try
                Temp.FillRecord(New Core.Database.Parámetros With {.OrderBy = OrderByCódigoDesc, .NúmeroRegistros = 1})
                GetSiguienteCódigo = Temp.Código
                GetSiguienteCódigo = Folios.GetSiguienteFolio(GetSiguienteCódigo, True)
            Catch Ex As MySqlException
                Throw Ex
            Catch ex As Exception
                Throw ex
            End Try
            Return GetSiguienteCódigo.ToUpper()
        End Function

#End Region

#Region "Declaraciones"

        Public Event EstatusChanged(Estatus As String)

#End Region

#Region "Propiedades"

        Private _RegistroOriginal As Registro
        ''' <summary>
        ''' Snapshot of the last loaded or saved values; GetSentenciaUpdate reads its fields
        ''' directly, so InicializaRegistro must have set it before that call.
        ''' </summary>
        Public Property RegistroOriginal() As Registro
            Get
                Return _RegistroOriginal
            End Get
            Set(ByVal vRegistroOriginal As Registro)
                _RegistroOriginal = vRegistroOriginal
            End Set
        End Property

#End Region

#Region "Constructores"

        ''' <summary>
        ''' Both fields start as empty strings, so a field whose column is NULL stays empty after
        ''' FillRecordFromDataReader.
        ''' </summary>
        Public Sub New()
            Código = ""
            Nombre = ""
        End Sub

#End Region

#Region "Métodos Generales"

        ''' <summary>
        ''' Always replaces Destino with a new Registro, so the copy shares no object with the
        ''' source; only Código and Nombre are copied, not the source's own snapshot.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Código = Código
                .Nombre = Nombre
            End With
        End Sub

        Public Sub InicializaRegistro()
            ' The property is passed ByRef, so Visual Basic writes the new copy back through the
            ' setter; editing this record afterwards does not change the snapshot.
            Clonar(Me.RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Describes two left-aligned columns with no format, one for each field of the find-record
        ''' select list.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
            Return New List(Of Columna) From {
                New Columna With {.Texto = TextCódigo, .Campo = CampoCódigo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                New Columna With {.Texto = TextNombre, .Campo = CampoNombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""}
        }
        End Function

        ''' <summary>
        ''' Binds Código and Nombre under CampoCódigo and CampoNombre plus Sufijo; an empty Sufijo
        ''' gives the plain names, and two calls with different suffixes let one command carry two
        ''' sets of values.
        ''' </summary>
        Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(CampoCódigo & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(CampoNombre & Sufijo, .Nombre)
            End With
        End Sub

#End Region

#Region "Acciones con SELECT"

        ''' <summary>
        ''' Joins SelectCampos, the column list and FromTabla, then lets the core builder complete
        ''' the statement from Parámetros for a MySQL server; passing another list selects other
        ''' columns from the same table.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = Estructura.ListaCampos, Optional Parámetros As Core.Database.Parámetros = Nothing) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SelectCampos & ListaCampos & FromTabla, Parámetros, ServidoresEnum.MySQL, True)
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional Parámetros As Core.Database.Parámetros = Nothing) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SelectCampos & ListaCamposForFindRecord & FromTabla, Parámetros, ServidoresEnum.MySQL, True)
        End Function

        ''' <summary>
        ''' Uses the fixed SelectForReports text instead of a column list, so only Parámetros
        ''' changes the statement.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Core.Database.Parámetros = Nothing) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SelectForReports, Parámetros, ServidoresEnum.MySQL, True)
        End Function

#End Region

#Region "Acciones con INSERT"

        ''' <summary>
        ''' Returns fixed insert text; the values reach it only through AddParámetros.
        ''' </summary>
        Public Shared Function GetSentenciaInsert() As String
            Return InsertINTO
        End Function

#End Region

#Region "Acciones con DELETE"

        Public Shared Function GetSentenciaDelete() As String
            Return DeleteFROM
        End Function

#End Region

#Region "Acciones con UPDATE"

        ''' <summary>
        ''' Builds an UPDATE that holds only the changed fields, or returns an empty string when
        ''' neither field differs from RegistroOriginal. For example, if only Nombre changed, the
        ''' result is UpdateSET plus UpdateNombre without its last character, followed by
        ''' UpdateWHEREKey.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            'Inicializa el UPDATE
            Dim StrColumnasAActualizar As String = ""

            'Construye el UPDATE
            If Código <> RegistroOriginal.Código OrElse
               Nombre <> RegistroOriginal.Nombre Then
                StrColumnasAActualizar = UpdateSET

                If Código <> RegistroOriginal.Código Then
                    StrColumnasAActualizar += UpdateCódigo
                End If
                If Nombre <> RegistroOriginal.Nombre Then
                    StrColumnasAActualizar += UpdateNombre
                End If

                ' Drops the final character of the joined column fragments before the key clause
                ' is appended; the condition above guarantees that at least one fragment was
                ' added.
                StrColumnasAActualizar = StrColumnasAActualizar.Substring(0, StrColumnasAActualizar.Length - 1)
                StrColumnasAActualizar += UpdateWHEREKey
            End If

            'Retorna sentencia UPDATE
            Return StrColumnasAActualizar
        End Function

#End Region

#Region "Operaciones con la BD"

        ''' <summary>
        ''' Loads the selected rows into this record and returns how many were read. With several
        ''' rows each one overwrites the previous, so the last row wins; with none, the record keeps
        ''' its current values and snapshot.
        ''' </summary>
        Public Function FillRecord(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(EstatusConectando)
            FillRecord = 0
            Dim StrSQL As String = GetSentenciaSelect(, Parámetros)
            Dim MySQLConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySQLComando As New MySqlCommand(StrSQL, MySQLConexión)
            Dim MySQLReader As MySqlDataReader = Nothing
            Try
                MySQLConexión.Open()
                MySQLReader = MySQLComando.ExecuteReader(CommandBehavior.CloseConnection)
                While MySQLReader.Read()
                    FillRecordFromDataReader(MySQLReader)
                    InicializaRegistro()
                    FillRecord += 1
                End While
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Finally
                If MySQLReader IsNot Nothing Then
                    MySQLReader.Close()
                End If
                If MySQLComando IsNot Nothing Then
                    MySQLComando.Dispose()
                End If
                If MySQLConexión IsNot Nothing Then
                    MySQLConexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged("")
            Return FillRecord
        End Function

        Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
            ' A NULL column leaves the field unchanged instead of storing an empty string, so a
            ' value from an earlier row or from the constructor can remain.
            If Not IsDBNull(DataReader(CampoCódigo)) Then Código = CStr(DataReader(CampoCódigo))
            If Not IsDBNull(DataReader(CampoNombre)) Then Nombre = CStr(DataReader(CampoNombre))
        End Sub

        ''' <summary>
        ''' Inserts this record's current values in its own transaction and returns the affected row
        ''' count; an empty insert text rolls back and returns 0.
        ''' </summary>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(EstatusActualizando)
            AddRecord = 0
            Dim StrSQL As String = ""
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySQLTransaction As MySqlTransaction = Nothing
            Dim MySQLComando As New MySqlCommand(StrSQL, MySqlConexión, MySQLTransaction)
            Try
                MySqlConexión.Open()
                MySQLTransaction = MySqlConexión.BeginTransaction
                StrSQL = GetSentenciaInsert()
                If StrSQL <> "" Then
                    MySQLComando.CommandText = StrSQL
                    MySQLComando.Parameters.Clear()
                    AddParámetros(MySQLComando, Me)
                    AddRecord = MySQLComando.ExecuteNonQuery()
                    MySQLTransaction.Commit()
                    ' The snapshot is refreshed after the commit, so a following UpdateRecord
                    ' compares against the inserted values.
                    InicializaRegistro()
                Else
                    MySQLTransaction.Rollback()
                End If
            Catch ex As MySqlException
                If MySQLTransaction IsNot Nothing Then
                    MySQLTransaction.Rollback()
                End If
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Catch ex As Exception
                If MySQLTransaction IsNot Nothing Then
                    MySQLTransaction.Rollback()
                End If
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Finally
                If MySQLComando IsNot Nothing Then
                    MySQLComando.Dispose()
                End If
                If MySQLTransaction IsNot Nothing Then
                    MySQLTransaction.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged("")
            Return AddRecord
        End Function

        ''' <summary>
        ''' Saves only the fields changed since the snapshot and returns the affected row count;
        ''' with no changes the transaction is rolled back and 0 is returned.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(EstatusActualizando)
            UpdateRecord = 0
            Dim StrSQL As String = ""
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySQLTransaction As MySqlTransaction = Nothing
            Dim MySQLComando As New MySqlCommand(StrSQL, MySqlConexión, MySQLTransaction)
            Try
                MySqlConexión.Open()
                MySQLTransaction = MySqlConexión.BeginTransaction
                StrSQL = GetSentenciaUpdate()
                If StrSQL <> "" Then
                    MySQLComando.CommandText = StrSQL
                    MySQLComando.Parameters.Clear()
                    ' Snapshot values carry the SufijoParámetroOriginal suffix and current values
                    ' carry none, so the statement can refer to both the stored and the edited
                    ' values.
                    AddParámetros(MySQLComando, RegistroOriginal, SufijoParámetroOriginal)
                    AddParámetros(MySQLComando, Me)
                    UpdateRecord = MySQLComando.ExecuteNonQuery()
                    MySQLTransaction.Commit()
                    ' The snapshot is refreshed only after a commit; if the update fails, it still
                    ' holds the old values.
                    InicializaRegistro()
                Else
                    MySQLTransaction.Rollback()
                End If
            Catch ex As MySqlException
                If MySQLTransaction IsNot Nothing Then
                    MySQLTransaction.Rollback()
                End If
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Catch ex As Exception
                If MySQLTransaction IsNot Nothing Then
                    MySQLTransaction.Rollback()
                End If
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Finally
                If MySQLComando IsNot Nothing Then
                    MySQLComando.Dispose()
                End If
                If MySQLTransaction IsNot Nothing Then
                    MySQLTransaction.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged("")
            Return UpdateRecord
        End Function

        ''' <summary>
        ''' Deletes using the current Código and Nombre, bound before the connection opens rather
        ''' than taken from the snapshot, and returns the affected row count; the object itself is
        ''' left unchanged.
        ''' </summary>
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(EstatusBorrando)
            DeleteRecord = 0
            Dim StrSQL As String = GetSentenciaDelete()
            If StrSQL <> "" Then
                Dim MysqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MysqlTransacción As MySqlTransaction = Nothing
                Dim MysqlComando As New MySqlCommand(StrSQL, MysqlConexión, MysqlTransacción)
                MysqlComando.Parameters.Clear()
                AddParámetros(MysqlComando, Me)
                Try
                    MysqlConexión.Open()
                    MysqlTransacción = MysqlConexión.BeginTransaction()
                    DeleteRecord = MysqlComando.ExecuteNonQuery()
                    MysqlTransacción.Commit()
                Catch ex As MySqlException
                    If MysqlTransacción IsNot Nothing Then
                        MysqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(EstatusError)
                    Throw ex
                Catch ex As Exception
                    If MysqlTransacción IsNot Nothing Then
                        MysqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(EstatusError)
                    Throw ex
                Finally
                    If MysqlComando IsNot Nothing Then
                        MysqlComando.Dispose()
                    End If
                    If MysqlTransacción IsNot Nothing Then
                        MysqlTransacción.Dispose()
                    End If
                    If MysqlConexión IsNot Nothing Then
                        MysqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged("")
            Return DeleteRecord
        End Function

#End Region

    End Class


End Namespace
