' Reads and writes rows of a MySQL cash table for point-of-sale branches and registers. Estructura
' holds the table name, column lists and six typed fields. Registro adds SQL building, parameter
' binding, single-record loading and insert, and Colección loads many Registro objects or a
' DataTable for search grids. Every load path runs FillRecordFromDataReader and then
' InicializaRegistro, so RegistroOriginal holds a snapshot that GetSentenciaUpdate compares
' against to emit only changed columns. Each database method opens its own connection from the
' global connection string, raises EstatusChanged before and after the work, and rethrows failures
' after raising an error status.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.JALRINIX.Database.Módulos.Generales

Namespace Database.Módulos.PuntoDeVenta.Efectivo
    ''' <summary>
    ''' A list of Registro objects that can refill itself from the database. EstatusChanged is
    ''' raised with a reading message, then an empty string on success or an error message on
    ''' failure.
    ''' </summary>
    Public Class Colección : Inherits List(Of Registro)
        Public Event EstatusChanged(ByVal Estatus As String)
        ''' <summary>
        ''' Returns the number of rows loaded, which equals Count after the loop. When an exception
        ''' is rethrown the final empty status is not raised, and the list may hold the rows read
        ''' before the failure.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            FillRecords = 0
            RaiseEvent EstatusChanged(My.Resources.Leyendo)
            ' Clearing first means repeated calls replace the contents instead of appending to
            ' them.
            Clear()
            Dim Comando = Registro.GetSentenciaSelect(My.Resources._pvefe, Parámetros)
            Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Comando, Conexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                Conexión.Open()
                ' CloseConnection ties the connection to the reader. The Finally block also
                ' disposes the connection, for when no reader was created.
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Each row gets a fresh Registro, so columns that are DBNull keep the constructor
                ' defaults rather than values from an earlier row. InicializaRegistro snapshots
                ' each object so later edits can be turned into an UPDATE.
                While DataReader.Read
                    Dim Objeto As New Registro()
                    Objeto.FillRecordFromDataReader(DataReader)
                    Objeto.InicializaRegistro()
                    Add(Objeto)
                End While
                FillRecords = Count
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Finally
                ' The reader is closed before the command and connection are disposed. The
                ' connection is disposed here in every case, including when ExecuteReader never
                ' ran.
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Cadena_Vacía)
        End Function
        ''' <summary>
        ''' Returns a DataTable for search screens instead of typed objects, using the aliased
        ''' column list, so the column names are Sucursal, Caja, Tipo and so on. On an empty result
        ''' the table is empty but not Nothing.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(My.Resources.Leyendo)
            FillRecordsForFindRecord = New DataTable
            Dim Comando = Registro.GetSentenciaSelectForFindRecord(My.Resources._pvefe2, Parámetros)
            Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Comando, Conexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                Conexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' DataTable.Load consumes the whole reader, so the Finally block only has to close
                ' it.
                FillRecordsForFindRecord.Load(DataReader)
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Cadena_Vacía)
        End Function
    End Class
    ''' <summary>
    ''' Holds the table name, ready-made column lists and the six field properties shared by
    ''' Registro. Each list gives the same six columns in the same order: branch, register, type,
    ''' date, comment, total.
    ''' </summary>
    Public Class Estructura
        Public Const TableName As String = "pvtaefe"
        Public Const ListaCampos As String = "pvefe_suc,pvefe_caj,pvefe_tip,pvefe_fch,pvefe_com,pvefe_tot"
        Public Const ListaCamposForFindRecord As String = "pvefe_suc AS Sucursal,pvefe_caj AS Caja,pvefe_tip AS Tipo,pvefe_fch AS Fecha,pvefe_com AS Comentario,pvefe_tot AS Total"
        ''' <summary>
        ''' Report aliases carry an Efectivo_ prefix, for example pvefe_tot becomes Efectivo_Total,
        ''' so they can be joined with other tables' report columns without name clashes.
        ''' </summary>
        Public Const ListaCamposForReports As String = "pvefe_suc AS Efectivo_Sucursal,pvefe_caj AS Efectivo_Caja,pvefe_tip AS Efectivo_Tipo,pvefe_fch AS Efectivo_Fecha,pvefe_com AS Efectivo_Comentario,pvefe_tot AS Efectivo_Total"
        ''' <summary>
        ''' These variants contain the literal token [Alias] wherever a table qualifier goes; the
        ''' text is not usable SQL until that token is replaced.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].pvefe_suc,[Alias].pvefe_caj,[Alias].pvefe_tip,[Alias].pvefe_fch,[Alias].pvefe_com,[Alias].pvefe_tot"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].pvefe_suc AS [Alias]_Sucursal,[Alias].pvefe_caj AS [Alias]_Caja,[Alias].pvefe_tip AS [Alias]_Tipo,[Alias].pvefe_fch AS [Alias]_Fecha,[Alias].pvefe_com AS [Alias]_Comentario,[Alias].pvefe_tot AS [Alias]_Total"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].pvefe_suc AS [Alias]_Efectivo_Sucursal,[Alias].pvefe_caj AS [Alias]_Efectivo_Caja,[Alias].pvefe_tip AS [Alias]_Efectivo_Tipo,[Alias].pvefe_fch AS [Alias]_Efectivo_Fecha,[Alias].pvefe_com AS [Alias]_Efectivo_Comentario,[Alias].pvefe_tot AS [Alias]_Efectivo_Total"
#Region "Campos de la tabla"
        '00. Sucursal
        Public Property Sucursal() As Sucursales.Registro
        '01. Caja
        Public Property Caja() As String
        '02. Tipo
        Public Property Tipo() As Int16
        '03. Fecha
        Public Property Fecha() As DateTime
        '04. Comentario
        Public Property Comentario() As String
        '05. Total
        Public Property Total() As Decimal
#End Region
    End Class
    ''' <summary>
    ''' One cash record with the SQL helpers for its table. The instance methods depend on
    ''' RegistroOriginal having been set by InicializaRegistro.
    ''' </summary>
    Public Class Registro : Inherits Estructura
        Public Event EstatusChanged(ByVal Estatus As String)
        ''' <summary>
        ''' Snapshot of the values as last loaded or saved. GetSentenciaUpdate reads it without a
        ''' null check, so it must be set before that method is called.
        ''' </summary>
        Public Property RegistroOriginal() As Registro
        ''' <summary>
        ''' Sucursal is created here so that FillRecordFromDataReader and AddParámetros can reach
        ''' Sucursal members on a new record.
        ''' </summary>
        Public Sub New()
            Sucursal = New Sucursales.Registro
            Caja = My.Resources.Cadena_Vacía
            Tipo = 0
            ' Assigning Nothing to a DateTime gives DateTime.MinValue, and that value is what gets
            ' bound on insert if no date was loaded.
            Fecha = Nothing
            Comentario = My.Resources.Cadena_Vacía
            Total = 0
        End Sub
        ''' <summary>
        ''' Always replaces Destino with a new Registro and copies each field into it. The branch
        ''' copy is delegated to Sucursal.Clonar, which receives the new object's Sucursal.
        ''' </summary>
        Public Overloads Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                Sucursal.Clonar(.Sucursal)
                .Caja = Caja
                .Tipo = Tipo
                .Fecha = Fecha
                .Comentario = Comentario
                .Total = Total
            End With
        End Sub
        ''' <summary>
        ''' Passing the RegistroOriginal property ByRef makes VB write the new clone back into the
        ''' property when Clonar returns. Because it is a copy, later edits to this object do not
        ''' change the snapshot.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub
        ''' <summary>
        ''' Describes the search grid columns. Tipo and Total are right-aligned with numeric
        ''' formats. Comentario has no column, and CarpetaRegEdit is not read.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
            Return New List(Of Columna) From {
                New Columna With {.Texto = My.Resources._Sucursal, .Campo = "pvefe_suc", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadena_Vacía},
                New Columna With {.Texto = My.Resources._Caja, .Campo = My.Resources.pvefe_caj, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadena_Vacía},
                New Columna With {.Texto = My.Resources._Tipo, .Campo = My.Resources.pvefe_tip, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = My.Resources.Formato_Entero2},
                New Columna With {.Texto = My.Resources._Fecha, .Campo = My.Resources.pvefe_fch, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Cadena_Vacía},
                New Columna With {.Texto = My.Resources._Total, .Campo = My.Resources.pvefe_tot, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = My.Resources.Formato_Moneda2}
            }
        End Function
        ''' <summary>
        ''' Binds all six fields by name. Sufijo is appended to every parameter name, so one command
        ''' can hold the parameters of several records without name clashes. The branch is bound by
        ''' its Código, not by the whole object.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(My.Resources._pvefe_suc & Sufijo, .Sucursal.Código)
                MySqlComando.Parameters.AddWithValue(My.Resources._pvefe_caj & Sufijo, .Caja)
                MySqlComando.Parameters.AddWithValue(My.Resources._pvefe_tip & Sufijo, .Tipo)
                ' The date is sent as a formatted string rather than a DateTime value.
                MySqlComando.Parameters.AddWithValue(My.Resources._pvefe_fch & Sufijo, .Fecha.ToString(My.Resources.Formato_FechaMySQL_Completo))
                MySqlComando.Parameters.AddWithValue(My.Resources._pvefe_com & Sufijo, .Comentario)
                MySqlComando.Parameters.AddWithValue(My.Resources._pvefe_tot & Sufijo, .Total)
            End With
        End Sub
        ''' <summary>
        ''' The default field list has the same text as Estructura.ListaCampos. Callers in this file
        ''' pass a resource value instead, and Parámetros is combined by the shared Core helper for
        ''' MySQL.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "pvefe_suc,pvefe_caj,pvefe_tip,pvefe_fch,pvefe_com,pvefe_tot", Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(My.Resources.SELECT_FROM & ListaCampos & My.Resources._FROM_pvefe_WHERE_pvefe_seg, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "pvefe_suc AS Sucursal,pvefe_caj AS Caja,pvefe_tip AS Tipo,pvefe_fch AS Fecha,pvefe_com AS Comentario,pvefe_tot AS Total", Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(My.Resources.SELECT_FROM & ListaCamposForFindRecord & My.Resources._FROM_pvefe_WHERE_pvefe_seg2, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(My.Resources.pvefe_suc_2_pvefe_caj_3_pvefe_tip_3_pvefe_fch_3_pvefe_com_3_pvefe_tot_3_FROM_pvefe_WHERE_pvefe_seg, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function
        Public Shared Function GetSentenciaInsert() As String
            Return My.Resources.INSERT_INTO_pvefe_VALUES_pvefe_seg_suc_pvefe_seg_pvefe_seg_caj_pvefe_seg_pvefe_seg_tip_pvefe_seg_pvefe_seg_fch_pvefe_seg_pvefe_seg_com_pvefe_seg_pvefe_seg_tot_pvefe_seg_pvefe_seg
        End Function
        Public Shared Function GetSentenciaDelete() As String
            Return My.Resources.DELETE_FROM_pvefe_WHERE_pvefe_seg
        End Function
        ''' <summary>
        ''' Returns an empty string when no field differs from RegistroOriginal, so callers can skip
        ''' the database call. Otherwise it starts from the UPDATE prefix and appends one SET
        ''' fragment for each changed field.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            GetSentenciaUpdate = My.Resources.Cadena_Vacía
            ' The branch is compared by Código only. A DateTime comparison counts any difference,
            ' including seconds.
            If Sucursal.Código <> RegistroOriginal.Sucursal.Código OrElse Caja <> RegistroOriginal.Caja OrElse Tipo <> RegistroOriginal.Tipo OrElse Fecha <> RegistroOriginal.Fecha OrElse Comentario <> RegistroOriginal.Comentario OrElse Total <> RegistroOriginal.Total Then
                GetSentenciaUpdate = My.Resources.UPDATE_pvefe_SET
                If Sucursal.Código <> RegistroOriginal.Sucursal.Código Then
                    GetSentenciaUpdate &= My.Resources.pvefe_seg_suc_pvefe_seg_pvefe_seg
                End If
                If Caja <> RegistroOriginal.Caja Then
                    GetSentenciaUpdate &= My.Resources.pvefe_seg_caj_pvefe_seg_pvefe_seg
                End If
                If Tipo <> RegistroOriginal.Tipo Then
                    GetSentenciaUpdate &= My.Resources.pvefe_seg_tip_pvefe_seg_pvefe_seg
                End If
                If Fecha <> RegistroOriginal.Fecha Then
                    GetSentenciaUpdate &= My.Resources.pvefe_seg_fch_pvefe_seg_pvefe_seg
                End If
                If Comentario <> RegistroOriginal.Comentario Then
                    GetSentenciaUpdate &= My.Resources.pvefe_seg_com_pvefe_seg_pvefe_seg
                End If
                If Total <> RegistroOriginal.Total Then
                    GetSentenciaUpdate &= My.Resources.pvefe_seg_tot_pvefe_seg_pvefe_seg
                End If
                ' Removes the last character of the assembled SET list before the WHERE fragment
                ' is added. For example, if only Caja and Total changed, the prefix gets two
                ' fragments and then loses one trailing character.
                GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)
                GetSentenciaUpdate &= My.Resources.WHERE_pvefe_suc_pvefe_seg_pvefe_seg_AND_pvefe_caj_pvefe_seg_pvefe_seg_AND_pvefe_tip_pvefe_seg_pvefe_seg
            End If
        End Function
        ''' <summary>
        ''' Loads into this instance and returns how many rows were read. Each row overwrites the
        ''' same fields, so with several matches the object ends up holding the last row. A DBNull
        ''' column keeps whatever value the field already had.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(My.Resources.Trayendo_Datos)
            FillRecord = 0
            Dim Comando = GetSentenciaSelect(My.Resources._pvefe, Parámetros)
            Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Comando, Conexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                Conexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                While DataReader.Read
                    FillRecordFromDataReader(DataReader)
                    InicializaRegistro()
                    FillRecord += 1
                End While
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Cadena_Vacía)
        End Function
        ''' <summary>
        ''' Sucursal fills itself from the same reader. Every other column is read by name, and a
        ''' DBNull value leaves the current field value unchanged rather than resetting it.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            Sucursal.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader(My.Resources.pvefe_caj)) Then
                Caja = CType(DataReader(My.Resources.pvefe_caj), String)
            End If
            If Not IsDBNull(DataReader(My.Resources.pvefe_tip)) Then
                Tipo = CType(DataReader(My.Resources.pvefe_tip), Int16)
            End If
            If Not IsDBNull(DataReader(My.Resources.pvefe_fch)) Then
                Fecha = CType(DataReader(My.Resources.pvefe_fch), DateTime)
            End If
            If Not IsDBNull(DataReader(My.Resources.pvefe_com)) Then
                Comentario = CType(DataReader(My.Resources.pvefe_com), String)
            End If
            If Not IsDBNull(DataReader(My.Resources.pvefe_tot)) Then
                Total = CType(DataReader(My.Resources.pvefe_tot), Decimal)
            End If
        End Sub
        ''' <summary>
        ''' Inserts this record inside a transaction and returns the number of affected rows, which
        ''' stays 0 if the insert text is empty. Every failure rolls the transaction back, raises an
        ''' error status and rethrows.
        ''' </summary>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(My.Resources.Guardando)
            AddRecord = 0
            Dim Comando As String = My.Resources.Cadena_Vacía
            Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim Transacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Comando, Conexión, Transacción)
            Try
                Conexión.Open()
                Transacción = Conexión.BeginTransaction
                Comando = GetSentenciaInsert()
                ' An empty insert text is rolled back instead of executed.
                If Comando <> My.Resources.Cadena_Vacía Then
                    MySqlComando.CommandText = Comando
                    ' Clearing first removes any parameters from a previous use, so AddParámetros
                    ' can bind the six names again.
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me, My.Resources.Cadena_Vacía)
                    AddRecord = MySqlComando.ExecuteNonQuery()
                    Transacción.Commit()
                    ' Resnapshotting after commit makes a later GetSentenciaUpdate compare against
                    ' the values that were just stored.
                    InicializaRegistro()
                Else
                    Transacción.Rollback()
                End If
            Catch ex As MySql.Data.MySqlClient.MySqlException
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Catch ex As Exception
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If Transacción IsNot Nothing Then
                    Transacción.Dispose()
                End If
                If Conexión IsNot Nothing Then
                    Conexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged(My.Resources.Cadena_Vacía)
        End Function
    End Class
End Namespace
