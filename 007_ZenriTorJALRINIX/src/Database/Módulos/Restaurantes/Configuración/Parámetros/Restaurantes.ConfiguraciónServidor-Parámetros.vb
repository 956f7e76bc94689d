Imports MySql.Data.MySqlClient
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Restaurantes.Configuración.Parámetros
    ''' <summary>
    '''   La clase-registro Parámetros.Estructura representa la
    '''   estructura de un registro de rescfgpar.
    ''' </summary>
    ''' <history>
    '''   16/08/2022  Clase creada.
    ''' </history>
    Public Class Estructura
        ''' <summary>
        '''   Nombre de la tabla en la base de datos que corresponde al registro.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Const TableName As String = "rescfgpar"

        ''' <summary>
        '''   Lista de campos que regresará la consulta SQL de Select.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Const ListaCampos As String = "rcp_cfg_pre,rcp_cfg_srv_tip"

        ''' <summary>
        '''   Lista de campos que regresará la consulta SQL de Select
        '''   del método FindRecord, siempre retorna un alias.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Const ListaCamposForFindRecord As String = "rcp_cfg_pre AS ConfiguraciónPreparación,rcp_cfg_srv_tip AS TipoVentaServidor"

        ''' <summary>
        '''   Lista de campos que regresará la consulta SQL de
        '''   Select para su envio a los reportes impresos.
        '''   Siempre retorna Alias, el cual por lo general es el nombre del campo anteponiendo "Parámetros_"
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Const ListaCamposForReports As String = "rcp_cfg_pre AS Parámetros_ConfiguraciónPreparación,rcp_cfg_srv_tip AS Parámetros_TipoVentaServidor"

        ''' <summary>
        '''   Lista de campos que regresará la consulta SQL de Select
        '''   con Alias, en lugar del Alias pondrá un Keywor de VB
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Const ListaCamposWithAlias As String = "[Alias].rcp_cfg_pre,[Alias].rcp_cfg_srv_tip"

        ''' <summary>
        '''   Lista de campos que regresará la consulta SQL de Select
        '''   del método FindRecord, con Alias, en lugar del Alias pondrá un Keywor de VB
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].rcp_cfg_pre AS [Alias]_ConfiguraciónPreparación,[Alias].rcp_cfg_srv_tip AS [Alias]_TipoVentaServidor"

        ''' <summary>
        '''   Lista de campos que regresará la consulta SQL de Select
        '''   para su envio a los reportes impresos, con Alias, en lugar
        ''' del Alias pondrá un Keywor de VB
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].rcp_cfg_pre AS [Alias]_Parámetros_ConfiguraciónPreparación,[Alias].rcp_cfg_srv_tip AS [Alias]_Parámetros_TipoVentaServidor"
#Region " Accesos a Campos Físicos "

        ''' <summary>
        '''   Obtiene o asigna la configuración de preparación
        '''   que contiene este registro.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Property ConfiguraciónPreparación As String

        ''' <summary>
        '''   Obtiene o asigna el tipo de venta que contiene este registro
        '''   servidor
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Property TipoVentaServidor As Short

#End Region ' Accesos a Campos Físicos

    End Class ' Estructura
    ''' -----------------------------------------------------------------------------
    ''' Class:	Parámetros.Registro
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   La clase-registro Parámetros.Registro representa un registro
    '''   de la tabla rescfgpar.
    ''' </summary>
    ''' <history>
    '''   16/08/2022  Documentado.
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Class Registro
        Inherits Estructura

#Region " Eventos "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Este evento se dispara cuando cambia el estatus que se realiza
        '''   sobre la tabla. El estatus puede ser que se haya borrado, insertado,
        '''   modificado, etc.
        ''' </summary>
        ''' <param name="Estatus">Estatus de la tabla, puede ser que se
        '''   esté modificando, borrando, insertando, un error, ejecutado
        '''   con éxito, etc.</param>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Event EstatusChanged(ByVal Estatus As String)

#End Region ' Eventos

#Region " Accesos a Propiedades "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Obtiene o asgina el valor del registro cargado inicialmente.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Property RegistroOriginal As Parámetros.Registro

#End Region ' Accesos a Propiedades

#Region " Constructor "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Constructor por default de la clase.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Sub New()
            ' ConfiguraciónPreparación starts at sNada and TipoVentaServidor at 0. A NULL column
            ' read later leaves these defaults in place.
            Me.ConfiguraciónPreparación = sNada
            Me.TipoVentaServidor = 0
        End Sub ' New

#End Region ' Constructor

#Region " Métodos "

#Region " Estáticos "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Crea una instancia de Registro y la inicializa con los
        '''   valores del registro de tablas.
        ''' </summary>
        ''' <param name="Destino">Instancia a Registro preexistente.</param>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Sub Clonar(ByRef Destino As Registro)
            ' Destino is replaced, not filled. The copy gets only the two field values, and its
            ' own RegistroOriginal stays Nothing.
            Destino = New Registro
            With Destino
                .ConfiguraciónPreparación = Me.ConfiguraciónPreparación
                .TipoVentaServidor = Me.TipoVentaServidor
            End With
        End Sub ' Clonar
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Inicializa los valores del registro actual a los valores del registro
        '''   original. Se usa principalmente para actualizar el estatus "Es
        '''   Original", ya que en este punto el registro dice es igual al que se trajo
        '''   de la base de datos.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Sub InicializaRegistro()
            ' RegistroOriginal is passed ByRef as a property, so Visual Basic writes the new copy
            ' back into it when Clonar returns. GetSentenciaUpdate compares against this copy, so
            ' it must be retaken after every load or save.
            Clonar(Me.RegistroOriginal)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Obtiene la colección de columnas que se mostrarán en el BusRec.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
            ' A new empty list is returned on every call, so callers receive no columns for this
            ' record.
            Return New List(Of Columna)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Obtiene sentencia SQL que selecciona el registro actual.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetSentenciaSelect(
                              Optional ByVal ListaCampos As String = Estructura.ListaCampos,
                              Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            ' ListaCampos becomes SQL text as given. FillRecordFromDataReader reads both columns
            ' by name, so any custom list must still return them.
            Return Funciones.GetSentenciaSelect(sSelect & ListaCampos & sFrom, Parámetros, ServidoresEnum.MySQL, True)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Agrega los parámetros de la sentencia a Objeto
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Parámetros.Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                ' Sufijo lets UpdateRecord bind the original values and the edited values in the
                ' same command. Each call adds two parameters.
                MySqlComando.Parameters.AddWithValue(sParConfiguraciónPreparación & Sufijo, .ConfiguraciónPreparación)
                MySqlComando.Parameters.AddWithValue(sParTipoVentaServidor & Sufijo, .TipoVentaServidor)
            End With
        End Sub

#End Region ' Estáticos

#Region " No Estáticos "

        ''' <summary>
        '''   Obtiene la sentencia SQL de la actualización del registro actual.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        Public Function GetSentenciaUpdate() As String
            ' RegistroOriginal must already be set, by FillRecord or InicializaRegistro. A record
            ' built only with New still has it as Nothing, and these comparisons then throw
            ' NullReferenceException.
            Dim SentenciaSQL As String = sNada

            ' When neither field differs from the snapshot, sNada is returned, and UpdateRecord
            ' treats that as nothing to save.
            If Me.ConfiguraciónPreparación <> Me.RegistroOriginal.ConfiguraciónPreparación _
                OrElse Me.TipoVentaServidor <> Me.RegistroOriginal.TipoVentaServidor Then

                ' Only the changed fields are added, each followed by sSeparador. For example, if
                ' only TipoVentaServidor differs, the text is sUpdate, that column, its assignment
                ' and one trailing separator.
                SentenciaSQL = sUpdate

                If Me.ConfiguraciónPreparación <> Me.RegistroOriginal.ConfiguraciónPreparación Then
                    SentenciaSQL += sCampoConfiguraciónPreparación_rcp & sIgualArobaseConfiguraciónPreparación_PF & sSeparador
                End If
                If Me.TipoVentaServidor <> Me.RegistroOriginal.TipoVentaServidor Then
                    SentenciaSQL += sCampoTipoVentaServidor_rcp & sIgualArobaseTipoVentaServidor_PF & sSeparador
                End If

                ' Removes the final character, which is the separator after the last changed
                ' field. This relies on sSeparador being exactly one character long.
                SentenciaSQL = SentenciaSQL.Substring(0, SentenciaSQL.Length - 1)

                SentenciaSQL += sNada
            End If

            Return SentenciaSQL
        End Function ' GetSentenciaUpdate

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Obtiene los registros en Parámetros.Registro que
        '''   cumplan con los parámetros.
        ''' </summary>
        ''' <returns>Número de registros obtenidos que cumplieron los
        '''   parámetros.</returns>
        ''' <param name="Parámetros">Conjunto de parámetros en base a los
        '''   cuales se obtendrán los registros.</param>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Function FillRecord(
                        Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(sEstatusSelect)
            Dim RecordsAffected As Integer = 0
            ' Passes the inherited ListaCampos constant explicitly; it is the same list the
            ' parameter defaults to.
            Dim SentenciaSQL As String = GetSentenciaSelect(ListaCampos, Parámetros)

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión)
            Dim MySqlLectorDatos As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection means that closing the reader in Finally also closes the
                ' connection; Finally disposes it too, for when no reader exists.
                MySqlLectorDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Each row overwrites both fields and retakes the snapshot, so the last row wins
                ' while the return value counts every row. With no rows, the record and
                ' RegistroOriginal are left unchanged.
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
        End Function ' FillRecord

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Llena los campos con los valores obtenidos de un MySqlDataReader.
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            ' A NULL column is skipped and the field keeps its current value. A column missing
            ' from the result makes Item throw.
            If Not IsDBNull(DataReader.Item(sCampoConfiguraciónPreparación_rcp)) Then
                Me.ConfiguraciónPreparación = DataReader.Item(sCampoConfiguraciónPreparación_rcp)
            End If
            If Not IsDBNull(DataReader.Item(sCampoTipoVentaServidor_rcp)) Then
                ' Item returns Object, and the implicit conversion to Short throws if the stored
                ' number falls outside -32768 to 32767.
                Me.TipoVentaServidor = DataReader.Item(sCampoTipoVentaServidor_rcp)
            End If
        End Sub ' Llena con datos de un DataReader
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Actualiza un registro con los datos de la clase
        ''' </summary>
        ''' <history>
        '''   16/08/2022  Documentado.
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(sEstatusUpdate)
            Dim RecordsAffected As Integer = 0
            Dim SentenciaSQL As String = sNada
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                ' If Open fails, the transaction stays Nothing and the Catch blocks skip the
                ' rollback.
                MySqlTransacción = MySqlConexión.BeginTransaction()
                ' An unchanged record yields sNada: the transaction is rolled back, 0 is returned
                ' and sEstatusÉxito is still raised.
                SentenciaSQL = GetSentenciaUpdate()
                If SentenciaSQL <> sNada Then
                    MySqlComando.CommandText = SentenciaSQL
                    MySqlComando.Parameters.Clear()
                    ' The original values are bound with the sSufijoRO suffix and the current ones
                    ' under plain names, so both sets coexist in one command. RegistroOriginal has
                    ' to be bound here, before InicializaRegistro replaces it.
                    AddParámetros(MySqlComando, Me.RegistroOriginal, sSufijoRO)
                    AddParámetros(MySqlComando, Me)
                    RecordsAffected = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    ' Retaking the snapshot after Commit means the next GetSentenciaUpdate
                    ' compares against the saved values, so an immediate second save finds nothing
                    ' to change. On failure the snapshot is kept, so a retry sends the same
                    ' changes.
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
        End Function ' UpdateRecord
#End Region ' No Estáticos

#End Region ' Métodos

    End Class ' Registro
End Namespace
