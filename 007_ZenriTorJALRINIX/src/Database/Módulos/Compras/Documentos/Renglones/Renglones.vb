' Reads the rows of the comren table into a list of Registro objects or into a DataTable, and
' writes that list back with updates or deletes. Colección is the list and holds the data access
' methods. Estructura holds the table name, the column lists used to build queries, and one
' backing field and property per column. Each method opens its own MySQL connection from the
' global connection settings and raises EstatusChanged as it starts, when it fails and when it
' succeeds. UpdateRecords and DeleteRecords act only on records already in the list, so they come
' after FillRecords or after records are added by hand.
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Compras.Documentos.Renglones
    ''' <summary>
    ''' A List(Of Registro) that can load itself from the database and write its contents back; the
    ''' list contents are the only state shared between the load, update and delete methods.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

        ''' <summary>
        ''' Raised with a resource text at the start of each operation, with an error text just
        ''' before an exception is rethrown, and with the Listo text only after success, so a
        ''' listener never sees Listo after a failure.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Parámetros is passed unchanged to Registro.GetSentenciaSelect to shape the query;
        ''' Nothing is the default.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(My.Resources.Constantes.LeyendoDatos)

            FillRecords = 0
            ' The list is cleared before the query runs, so the old contents are lost even if the
            ' read fails; on an error the list keeps the rows added before it.
            Me.Clear()

            Dim SQL As String
            Dim Reader As MySqlDataReader
            Dim R As Registro
            Dim mySqlCmd As MySqlCommand

            SQL = Registro.GetSentenciaSelect(My.Resources.Constantes.TodosLosCampos, Parámetros)
            ' Each call builds a fresh connection from the global settings; no connection stays
            ' open between calls.
            Dim mySqlCnn As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            mySqlCmd = New MySqlCommand(SQL, mySqlCnn)
            Reader = Nothing

            Try
                mySqlCnn.Open()
                ' CloseConnection ties the connection to the reader, so closing the reader in
                ' Finally also closes the connection; the Dispose calls then release both objects.
                Reader = mySqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
                While Reader.Read
                    R = New Registro
                    R.FillRecordFromDataReader(Reader)
                    ' Initialisation runs after the fill, so it works on the values just loaded,
                    ' and before Add, so the list only ever holds initialised records.
                    R.InicializaRegistro()
                    Me.Add(R)
                End While
                ' The result equals the list size, e.g. 12 rows read gives 12; an empty result
                ' leaves the list empty and returns 0, while an exception means no value is
                ' returned.
                FillRecords = Me.Count

            Catch SQL_Ex As MySqlException
                RaiseEvent EstatusChanged(My.Resources.Constantes.ErrorEnLecturaDeDatos)
                Throw SQL_Ex
            Catch Ex As Exception
                RaiseEvent EstatusChanged(My.Resources.Constantes.ErrorEnLecturaDeDatos)
                Throw Ex
            Finally
                If Reader IsNot Nothing Then Reader.Close()
                If mySqlCmd IsNot Nothing Then mySqlCmd.Dispose()
                If mySqlCnn IsNot Nothing Then mySqlCnn.Dispose()
            End Try

            RaiseEvent EstatusChanged(My.Resources.Constantes.Listo)
        End Function

        ''' <summary>
        ''' Gives the rows as a DataTable instead of Registro objects and leaves the list untouched;
        ''' its column names are whatever the find-record select produces.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(My.Resources.Constantes.LeyendoDatos)

            FillRecordsForFindRecord = New DataTable

            Dim SQL As String
            Dim Reader As MySqlDataReader
            Dim mySqlCmd As MySqlCommand

            SQL = Registro.GetSentenciaSelectForFindRecord(My.Resources.Constantes.TodosLosCamposForFindRecord, Parámetros)
            Dim mySqlCnn As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            mySqlCmd = New MySqlCommand(SQL, mySqlCnn)
            Reader = Nothing

            Try
                mySqlCnn.Open()
                Reader = mySqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
                ' Load consumes the whole reader, so the table is complete before the reader is
                ' closed in Finally; a failure partway rethrows and the partly filled table is
                ' never returned.
                FillRecordsForFindRecord.Load(Reader)

            Catch SQL_Ex As MySqlException
                RaiseEvent EstatusChanged(My.Resources.Constantes.ErrorEnLecturaDeDatos)
                Throw SQL_Ex
            Catch Ex As Exception
                RaiseEvent EstatusChanged(My.Resources.Constantes.ErrorEnLecturaDeDatos)
                Throw Ex
            Finally
                If Reader IsNot Nothing Then Reader.Close()
                If mySqlCmd IsNot Nothing Then mySqlCmd.Dispose()
                If mySqlCnn IsNot Nothing Then mySqlCnn.Dispose()
            End Try

            RaiseEvent EstatusChanged(My.Resources.Constantes.Listo)
        End Function

        ''' <summary>
        ''' Returns the sum of rows affected by every statement run; with an empty list no
        ''' connection is opened and 0 is returned.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(My.Resources.Constantes.ActualizandoDatos)

            UpdateRecords = 0

            ' The Listo text doubles as a "no statement" marker: it is the placeholder command
            ' text, and any record whose GetSentenciaUpdate returns it is skipped.
            Dim SQL As String = My.Resources.Constantes.Listo

            If Me.Count > 0 Then
                Dim mySqlCnn As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim mySqlTrx As MySqlTransaction = Nothing
                Dim mySqlCmd As MySqlCommand = Nothing

                Try
                    mySqlCnn.Open()
                    ' All statements run inside one transaction, so a failure on any record rolls
                    ' back the records written before it.
                    mySqlTrx = mySqlCnn.BeginTransaction
                    mySqlCmd = New MySqlCommand(SQL, mySqlCnn, mySqlTrx)

                    For Each reg As Registro In Me
                        SQL = reg.GetSentenciaUpdate
                        If SQL <> My.Resources.Constantes.Listo Then
                            ' One command object serves every record; its parameters are cleared
                            ' first so the previous record's values are not sent with the next
                            ' one.
                            mySqlCmd.Parameters.Clear()
                            ' Parameters are bound twice, from the record's original values under
                            ' the Old tag and from its current values under the Listo tag, so the
                            ' statement can use both the loaded and the edited values.
                            Registro.AddParámetros(mySqlCmd, reg.RegistroOriginal, My.Resources.Constantes.Old)
                            Registro.AddParámetros(mySqlCmd, reg, My.Resources.Constantes.Listo)

                            mySqlCmd.CommandText = SQL
                            ' Example: three records where one returns Listo and the other two
                            ' each change one row give a result of 2.
                            UpdateRecords += mySqlCmd.ExecuteNonQuery()
                        End If
                    Next

                    mySqlTrx.Commit()

                    ' Records are reinitialised only after the commit; after a rollback they keep
                    ' the state they had before the call.
                    For Each reg As Registro In Me
                        reg.InicializaRegistro()
                    Next

                Catch mySQL_Ex As MySqlException
                    ' mySqlTrx is still Nothing when Open or BeginTransaction failed, so there is
                    ' nothing to roll back in that case.
                    If mySqlTrx IsNot Nothing Then mySqlTrx.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Constantes.ErrorEnLecturaDeDatos)
                    Throw mySQL_Ex
                Catch Ex As Exception
                    If mySqlTrx IsNot Nothing Then mySqlTrx.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Constantes.ErrorEnLecturaDeDatos)
                    Throw Ex
                Finally
                    If mySqlCmd IsNot Nothing Then mySqlCmd.Dispose()
                    If mySqlCnn IsNot Nothing Then mySqlCnn.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(My.Resources.Constantes.Listo)
        End Function

        ''' <summary>
        ''' Deletes the stored row of every record in the list in one transaction and returns the
        ''' total rows removed; an empty list returns 0 without opening a connection.
        ''' </summary>
        Public Function DeleteRecords() As Integer
            RaiseEvent EstatusChanged(My.Resources.Constantes.EliminandoDatos)

            DeleteRecords = 0

            Dim SQL As String = My.Resources.Constantes.Listo

            If Me.Count > 0 Then
                Dim mySqlCnn As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim mySqlTrx As MySqlTransaction = Nothing
                Dim mySqlCmd As MySqlCommand = Nothing

                Try
                    mySqlCnn.Open()
                    mySqlTrx = mySqlCnn.BeginTransaction
                    mySqlCmd = New MySqlCommand(SQL, mySqlCnn, mySqlTrx)

                    For Each reg As Registro In Me
                        ' GetSentenciaDelete is shared and takes no record, so every pass uses the
                        ' same text; only the bound parameters differ from one record to the next.
                        SQL = Registro.GetSentenciaDelete()

                        If SQL <> My.Resources.Constantes.Listo Then
                            mySqlCmd.Parameters.Clear()
                            ' Only the current values are bound here, with no Old set as in
                            ' UpdateRecords; a record that matches no row adds 0 to the count.
                            Registro.AddParámetros(mySqlCmd, reg, My.Resources.Constantes.Listo)

                            mySqlCmd.CommandText = SQL
                            DeleteRecords += mySqlCmd.ExecuteNonQuery()
                        End If
                    Next

                    mySqlTrx.Commit()
                    ' The list is emptied only after the commit; on failure the rollback leaves
                    ' every record in the list.
                    Me.Clear()

                Catch mySQL_Ex As MySqlException
                    If mySqlTrx IsNot Nothing Then mySqlTrx.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Constantes.ErrorEnLecturaDeDatos)
                    Throw mySQL_Ex
                Catch Ex As Exception
                    If mySqlTrx IsNot Nothing Then mySqlTrx.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Constantes.ErrorEnLecturaDeDatos)
                    Throw Ex
                Finally
                    If mySqlCmd IsNot Nothing Then mySqlCmd.Dispose()
                    If mySqlCnn IsNot Nothing Then mySqlCnn.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(My.Resources.Constantes.Listo)
        End Function
    End Class

    ''' <summary>
    ''' Holds the comren table name, the column lists used to build its selects, and one backing
    ''' field with a property for each of its 14 columns.
    ''' </summary>
    Public Class Estructura
        Public Const TableName As String = "comren"
        ''' <summary>
        ''' The 14 columns, in the same order as the backing fields below.
        ''' </summary>
        Public Const ListaCampos As String = "cren_suc,cren_tip,cren_fol,cren_pro,cren_ren,cren_can,cren_uni," &
            "cren_art,cren_des,cren_sub_uni,cren_imp_uni,cren_sub_tot,cren_imp_tot,cren_tot"
        ''' <summary>
        ''' The same 14 columns renamed to readable result names, e.g. cren_sub_uni comes back as
        ''' SubTotalUnitario.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "cren_suc AS Sucursal,cren_tip AS Tipo,cren_fol AS Folio,cren_pro AS Proveedor,cren_ren AS Renglón,cren_can AS Cantidad,cren_uni AS Unidad," &
            "cren_art AS Artículo,cren_des AS Descripción,cren_sub_uni AS SubTotalUnitario,cren_imp_uni AS ImpuestoUnitario,cren_sub_tot AS SubTotalTotal,cren_imp_tot AS ImpuestoTotal,cren_tot AS Total"
        ''' <summary>
        ''' Keeps 9 of the 14 columns, leaving out cren_suc, cren_tip, cren_fol, cren_pro and
        ''' cren_art, and prefixes each result name with Renglón_, e.g. cren_tot AS Renglón_Total.
        ''' </summary>
        Public Const ListaCamposForReports As String = "cren_ren AS Renglón_Renglón,cren_can AS Renglón_Cantidad,cren_uni AS Renglón_Unidad," &
            "cren_des AS Renglón_Descripción,cren_sub_uni AS Renglón_SubTotalUnitario,cren_imp_uni AS Renglón_ImpuestoUnitario,cren_sub_tot AS Renglón_SubTotalTotal,cren_imp_tot AS Renglón_ImpuestoTotal,cren_tot AS Renglón_Total"

        ''' <summary>
        ''' These variants carry the literal token [Alias] in both the column qualifier and the
        ''' result name, e.g. replacing it with r gives r.cren_suc or r.cren_suc AS r_Sucursal.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].cren_suc,[Alias].cren_tip,[Alias].cren_fol,[Alias].cren_pro,[Alias].cren_ren,[Alias].cren_can,[Alias].cren_uni," &
            "[Alias].cren_art,[Alias].cren_des,[Alias].cren_sub_uni,[Alias].cren_imp_uni,[Alias].cren_sub_tot,[Alias].cren_imp_tot,[Alias].cren_tot"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].cren_suc AS [Alias]_Sucursal,[Alias].cren_tip AS [Alias]_Tipo,[Alias].cren_fol AS [Alias]_Folio,[Alias].cren_pro AS [Alias]_Proveedor,[Alias].cren_ren AS [Alias]_Renglón,[Alias].cren_can AS [Alias]_Cantidad,[Alias].cren_uni AS [Alias]_Unidad," &
            "[Alias].cren_art AS [Alias]_Artículo,[Alias].cren_des AS [Alias]_Descripción,[Alias].cren_sub_uni AS [Alias]_SubTotalUnitario,[Alias].cren_imp_uni AS [Alias]_ImpuestoUnitario,[Alias].cren_sub_tot AS [Alias]_SubTotalTotal,[Alias].cren_imp_tot AS [Alias]_ImpuestoTotal,[Alias].cren_tot AS [Alias]_Total"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].cren_ren AS [Alias]_Renglón_Renglón,[Alias].cren_can AS [Alias]_Renglón_Cantidad,[Alias].cren_uni AS [Alias]_Renglón_Unidad," &
            "[Alias].cren_des AS [Alias]_Renglón_Descripción,[Alias].cren_sub_uni AS [Alias]_Renglón_SubTotalUnitario,[Alias].cren_imp_uni AS [Alias]_Renglón_ImpuestoUnitario,[Alias].cren_sub_tot AS [Alias]_Renglón_SubTotalTotal,[Alias].cren_imp_tot AS [Alias]_Renglón_ImpuestoTotal,[Alias].cren_tot AS [Alias]_Renglón_Total"

        Private m_Sucursal As String
        ''' <summary>
        ''' Int16, so a type value must fall within -32768 to 32767.
        ''' </summary>
        Private m_Tipo As Int16
        Private m_Folio As String
        Private m_Proveedor As String
        Private m_Renglon As Integer
        Private m_Cantidad As Decimal
        Private m_Unidad As String
        ''' <summary>
        ''' Unlike the other fields, the article is held as an inventory article record rather than
        ''' a plain value like the cren_art column.
        ''' </summary>
        Private m_Articulo As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
        Private m_Descripcion As String
        Private m_SubTotalUnitario As Decimal
        Private m_ImpuestoUnitario As Decimal
        Private m_SubTotalTotal As Decimal
        Private m_ImpuestoTotal As Decimal
        Private m_Total As Decimal

        ''' <summary>
        ''' The properties are plain pass-throughs with no validation, so nothing here rejects empty
        ''' strings or negative amounts.
        ''' </summary>
        Public Property Sucursal As String
            Get
                Return m_Sucursal
            End Get
            Set(value As String)
                m_Sucursal = value
            End Set
        End Property
        Public Property Tipo As Int16
            Get
                Return m_Tipo
            End Get
            Set(value As Int16)
                m_Tipo = value
            End Set
        End Property
        Public Property Folio As String
            Get
                Return m_Folio
            End Get
            Set(value As String)
                m_Folio = value
            End Set
        End Property
        Public Property Proveedor As String
            Get
                Return m_Proveedor
            End Get
            Set(value As String)
                m_Proveedor = value
            End Set
        End Property
        Public Property Renglón As Integer
            Get
                Return m_Renglon
            End Get
            Set(value As Integer)
                m_Renglon = value
            End Set
        End Property
        ''' <summary>
        ''' Changing Cantidad does not recompute SubTotalTotal, ImpuestoTotal or Total; each amount
        ''' has to be set on its own.
        ''' </summary>
        Public Property Cantidad As Decimal
            Get
                Return m_Cantidad
            End Get
            Set(value As Decimal)
                m_Cantidad = value
            End Set
        End Property
        Public Property Unidad As String
            Get
                Return m_Unidad
            End Get
            Set(value As String)
                m_Unidad = value
            End Set
        End Property
        Public Property Artículo As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
            Get
                Return m_Articulo
            End Get
            Set(value As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro)
                m_Articulo = value
            End Set
        End Property
        Public Property Descripción As String
            Get
                Return m_Descripcion
            End Get
            Set(value As String)
                m_Descripcion = value
            End Set
        End Property
        Public Property SubTotalUnitario As Decimal
            Get
                Return m_SubTotalUnitario
            End Get
            Set(value As Decimal)
                m_SubTotalUnitario = value
            End Set
        End Property
        Public Property ImpuestoUnitario As Decimal
            Get
                Return m_ImpuestoUnitario
            End Get
            Set(value As Decimal)
                m_ImpuestoUnitario = value
            End Set
        End Property
        Public Property SubTotalTotal As Decimal
            Get
                Return m_SubTotalTotal
            End Get
            Set(value As Decimal)
                m_SubTotalTotal = value
            End Set
        End Property
        Public Property ImpuestoTotal As Decimal
            Get
                Return m_ImpuestoTotal
            End Get
            Set(value As Decimal)
                m_ImpuestoTotal = value
            End Set
        End Property
        ''' <summary>
        ''' Total is stored exactly as given and is not derived from SubTotalTotal and
        ''' ImpuestoTotal, so the three can disagree unless set together.
        ''' </summary>
        Public Property Total As Decimal
            Get
                Return m_Total
            End Get
            Set(value As Decimal)
                m_Total = value
            End Set
        End Property
    End Class
End Namespace
