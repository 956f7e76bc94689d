Imports MySql.Data.MySqlClient
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.PuntoDeVenta.Temporales
    ''' -----------------------------------------------------------------------------
    ''' Class:	Temporales.Registro
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' La clase-registro Temporales.Registro representa un registro de la
    ''' tabla pvtempal.
    ''' </summary>
    ''' <history>
    ''' 	13/02/2008	Clase creada.
    ''' </history>
    Public Class Registro
        Inherits Estructura

#Region " Eventos "
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Este evento se dispara cuando cambia el estatus que se realiza sobre la tabla.
        ''' </summary>
        ''' <history>
        ''' 	14/02/2008	Documentado
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Event EstatusChanged(ByVal Estatus As String)

#End Region   ' Eventos


#Region " Accesos a Propiedades "
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Obtiene o asgina el valor del registro cargado inicialmente.
        ''' </summary>
        ''' <history>
        ''' 	25/03/2008	Creado
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Property RegistroOriginal() As Temporales.Registro

#End Region   ' Accesos a Propiedades

#Region " Constructor "
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Constructor por default de la clase.
        ''' </summary>
        ''' <history>
        ''' 	13/02/2008	Documentado
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Sub New()
            ' Every field starts as sNada, so a column that comes back NULL from the database
            ' leaves this default in place instead of Nothing.
            Me.Sucursal = sNada
            Me.Caja = sNada
            Me.Nombre = sNada
            Me.Información = sNada
        End Sub ' New
#End Region   ' Constructor

#Region " Métodos "

#Region " Estáticos "
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Crea una instancia de Registro y la inicializa con los
        ''' valores del registro actual.
        ''' </summary>
        ''' <param name="Destino">Instancia a Registro preexistente.</param>
        ''' -----------------------------------------------------------------------------
        Public Sub Clonar(ByRef Destino As Registro)
            ' Destino is ByRef and is always replaced by a new instance, so the object the caller
            ' held before is not modified. The copy gets only the four field values, and its own
            ' RegistroOriginal stays Nothing.
            Destino = New Registro
            With Destino
                .Sucursal = Me.Sucursal
                .Caja = Me.Caja
                .Nombre = Me.Nombre
                .Información = Me.Información
            End With
        End Sub ' Clonar
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Inicializa los valores del registro actual a los valores del registro
        ''' original. Se usa principalmente para actualizar el estatus "Es
        ''' Original", ya que en este punto el registro dice es igual al que se trajo
        ''' de la base de datos.
        ''' </summary>
        ''' <history>
        ''' 	25/03/2008	Creado
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Sub InicializaRegistro()
            ' RegistroOriginal is a property passed ByRef, so Visual Basic writes the new instance
            ' back into it after Clonar returns. The snapshot is a separate object, and later
            ' edits to Me do not change it.
            Clonar(Me.RegistroOriginal)
        End Sub
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Obtiene la colección de columnas que se mostrarán en el BusRec.
        ''' </summary>
        ''' <history>
        ''' 	23/09/2008	Creado
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
            ' Only Sucursal, Caja and Nombre are offered as columns, which matches the three
            ' fields selected by GetSentenciaSelectForFindRecord; Información is not listed.
            Return New List(Of Columna) From {
                New Columna With {.Texto = sEtiquetaSucursal, .Campo = sCampoSucursal, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = sNada},
                New Columna With {.Texto = sEtiquetaCaja, .Campo = sCampoCaja, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = sNada},
                New Columna With {.Texto = sEtiquetaNombre, .Campo = sCampoNombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = sNada}
            }

        End Function
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Agrega los parámetros de la sentencia a Objeto
        ''' </summary>
        ''' <history>
        ''' 	14/02/2008	Documentado
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Temporales.Registro, Optional ByVal Sufijo As String = "")
            ' Sufijo is appended to every parameter name so that one command can hold two copies
            ' of a record without name clashes. The empty default binds the plain names, and each
            ' call adds four parameters.
            With Objeto
                MySqlComando.Parameters.AddWithValue(sParSucursal & Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue(sParCaja & Sufijo, .Caja)
                MySqlComando.Parameters.AddWithValue(sParNombre & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue(sParInformación & Sufijo, .Información)
            End With
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Obtiene sentencia SQL que selecciona el registro actual.
        ''' </summary>
        ''' <history>
        ''' 	13/02/2008	Documentado
        ''' 	07/10/2008	Revisó y Actualizó las propiedades
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetSentenciaSelect(
            Optional ByVal ListaCampos As String = "pvtem_suc,pvtem_caj,pvtem_nom,pvtem_inf",
            Optional ByVal Parámetros As Parámetros = Nothing) As String
            ' ListaCampos goes into the SQL text exactly as given. Any custom list must still
            ' return every column that FillRecordFromDataReader reads by name, or reading a row
            ' fails.
            Return Funciones.GetSentenciaSelect(sSelect & ListaCampos & sFrom, Parámetros, ServidoresEnum.MySQL, True)

        End Function
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Obtiene sentencia SQL que selecciona el registro clave para el FindRecord.
        ''' </summary>
        ''' <history>
        ''' 	23/09/2008	Creado
        ''' </history>
        ''' <param name="ListaCamposForFindRecord"></param>
        ''' <param name="Parámetros"></param>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetSentenciaSelectForFindRecord(
            Optional ByVal ListaCamposForFindRecord As String = "pvtem_suc AS Sucursal,pvtem_caj AS Caja,pvtem_nom AS Nombre",
            Optional ByVal Parámetros As Parámetros = Nothing) As String
            ' This selects three aliased columns, not the four that FillRecord loads, so it is
            ' meant for listing rows rather than for filling a record.
            Return Funciones.GetSentenciaSelect(sSelect & ListaCamposForFindRecord & sFrom, Parámetros, ServidoresEnum.MySQL, True)

        End Function
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Obtiene sentencia SQL que selecciona los registros para los reportes.
        ''' </summary>
        ''' <history>
        ''' 	23/09/2008	Creado
        ''' </history>
        ''' <param name="Parámetros"></param>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(sSelect & sListaCamposForReports & sFrom, Parámetros, ServidoresEnum.MySQL, True)
        End Function
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Obtiene sentencia SQL que inserta este registro.
        ''' </summary>
        ''' <history>
        ''' 	14/02/2008	Documentado
        ''' 	07/10/2008	Revisó y Actualizó las propiedades
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetSentenciaInsert() As String
            ' GetSentenciaInsert and GetSentenciaDelete return the statements unchanged. AddRecord
            ' and DeleteRecord treat an empty result (sNada) as nothing to do, not as an error.
            Return sInsert
        End Function
        Public Shared Function GetSentenciaDelete() As String
            Return sDelete
        End Function


#End Region   ' Estáticos

#Region " No Estáticos "
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Obtiene los registros en Temporales.Registro que
        ''' cumplan con los parámetros.
        ''' </summary>
        ''' <param name="Parámetros">
        ''' Conjunto de parámetros en base a los cuales se obtendrán los registros.
        ''' </param>
        ''' <returns>
        ''' Número de registros obtenidos que cumplieron los parámetros.
        ''' </returns>
        ''' <history>
        ''' 	14/02/2008	Documentado
        '''     08/07/2008	Creó esta función y nueva versión de
        '''                         Temporales.Registro.Fill()
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Function FillRecord(
            Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            ' Status events come in a fixed order: this start status, then either sError followed
            ' by the rethrown exception, or sEstatusÉxito after the Finally block.
            RaiseEvent EstatusChanged(sEstatusSelect)
            Dim RecordsAffected As Integer = 0
            ' Uses the default field list so that every column FillRecordFromDataReader expects is
            ' present.
            Dim SentenciaSQL As String = GetSentenciaSelect(, Parámetros)

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión)
            Dim MySqlLectorDatos As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection ties the connection to the reader. Closing the reader in Finally
                ' also closes the connection; Finally disposes it too, for when no reader exists.
                MySqlLectorDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Each row overwrites the fields and retakes the snapshot. With several matching
                ' rows the record ends up holding the last one while the return value counts all
                ' of them. With no rows, the fields and RegistroOriginal keep their previous
                ' values and 0 is returned.
                Do While MySqlLectorDatos.Read()
                    FillRecordFromDataReader(MySqlLectorDatos)
                    InicializaRegistro()
                    RecordsAffected += 1
                Loop
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(sError)
                Throw ex
            Catch ex As System.Exception
                RaiseEvent EstatusChanged(sError)
                Throw ex
            Finally
                If MySqlLectorDatos IsNot Nothing Then
                    MySqlLectorDatos.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(sEstatusÉxito)
            Return RecordsAffected
        End Function
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Llena los campos con los valores obtenidos de un MySqlDataReader.
        ''' </summary>
        ''' <history>
        ''' 	13/02/2008	Documentado
        '''     08/07/2008	Creó esta función y nueva versión de
        '''                         Temporales.Registro.Fill()
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            ' Each column is read by name, so it must be in the result or Item throws. A NULL
            ' column is skipped and the field keeps its current value, which may come from an
            ' earlier row.
            If Not IsDBNull(DataReader.Item(sCampoSucursal)) Then
                Me.Sucursal = DataReader.Item(sCampoSucursal)
            End If
            If Not IsDBNull(DataReader.Item(sCampoCaja)) Then
                Me.Caja = DataReader.Item(sCampoCaja)
            End If
            If Not IsDBNull(DataReader.Item(sCampoNombre)) Then
                Me.Nombre = DataReader.Item(sCampoNombre)
            End If
            If Not IsDBNull(DataReader.Item(sCampoInformación)) Then
                Me.Información = DataReader.Item(sCampoInformación)
            End If
        End Sub ' Llena con datos de un DataReader
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Inserta un registro con los datos de la clase
        ''' </summary>
        ''' <history>
        ''' 	14/02/2008	Documentado
        '''     02/07/2008	Crea esta corrección porque no llamaba a
        '''                         InicializaRegistro() cuando guardaba por primera vez
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(sEstatusInsert)
            Dim RecordsAffected As Integer = 0
            Dim SentenciaSQL As String = sNada
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                ' The transaction starts only after Open succeeds. If Open throws,
                ' MySqlTransacción is still Nothing and the Catch blocks skip the rollback.
                MySqlTransacción = MySqlConexión.BeginTransaction()
                SentenciaSQL = GetSentenciaInsert()
                ' An empty insert statement is not an error: the transaction is rolled back, 0 is
                ' returned and sEstatusÉxito is still raised.
                If SentenciaSQL <> sNada Then
                    MySqlComando.CommandText = SentenciaSQL
                    ' Clearing first ensures the command holds only this record's four values.
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me)
                    RecordsAffected = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    ' The snapshot is retaken only after Commit, so a failed insert leaves
                    ' RegistroOriginal as it was before the call.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(sError)
                Throw ex
            Catch ex As System.Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(sError)
                Throw ex
            Finally
                ' Cleanup runs on both paths, in order: command, then transaction, then
                ' connection.
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged(sEstatusÉxito)
            Return RecordsAffected
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Borra un registro basándose en la clave primaria.
        ''' </summary>
        ''' <remarks>
        ''' Si el registro existe en la base de datos, se borrará el registro. El
        ''' proceso se ejecuta sólamente si existe la sentencia de borrado.
        ''' </remarks>
        ''' <history>
        ''' 	14/02/2008	Documentado
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(sEstatusDelete)
            Dim RecordsAffected As Integer = 0
            ' The statement is checked before any connection is opened. When it is empty, no
            ' database work happens and the method returns 0 with sEstatusÉxito.
            Dim SentenciaSQL As String = GetSentenciaDelete()
            If SentenciaSQL <> sNada Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                ' The current field values are bound, not RegistroOriginal, so values edited since
                ' loading are what the statement receives.
                AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    ' RecordsAffected is whatever ExecuteNonQuery reports. A result of 0 is
                    ' returned as is and is not treated as an error.
                    RecordsAffected = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Catch ex As MySqlException
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(sError)
                    Throw ex
                Catch ex As System.Exception
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(sError)
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then
                        MySqlComando.Dispose()
                    End If
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged(sEstatusÉxito)
            Return RecordsAffected
        End Function
#End Region   ' No Estáticos

#End Region   ' Métodos

    End Class ' Temporales.Registro
End Namespace
