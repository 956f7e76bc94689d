Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Bases.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Bancos.Acreedores

    ''' <summary>
    ''' Todas las propiedades de un Acreedor
    ''' </summary>
    Public Class Registro

        Inherits Estructura

        ''' <summary>
        ''' Se dispara cuando cambia el estatus de la operación en curso
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' Código del Acreedor
        ''' </summary>
        ''' <returns>Texto</returns>
        Public Property Código As String
        ''' <summary>
        ''' Rubro del Acreedor
        ''' </summary>
        ''' <returns>Registro de Rubro</returns>
        Public Property Rubro As ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro
        ''' <summary>
        ''' Nombre del Acreedor
        ''' </summary>
        ''' <returns>Texto</returns>
        Public Property Nombre As String
        ''' <summary>
        ''' Domicilio del Acreedor
        ''' </summary>
        ''' <returns>Clase de Domicilio</returns>
        Public Property Domicilio As Domicilio
        ''' <summary>
        ''' Teléfono número 1 del Acreedor
        ''' </summary>
        ''' <returns>Texto</returns>
        Public Property Teléfono1 As String
        ''' <summary>
        ''' Teléfono número 2 del Acreedor
        ''' </summary>
        ''' <returns>Texto</returns>
        Public Property Teléfono2 As String

        ''' <summary>
        ''' Copia de los datos del Acreedor tal como se obtuvieron o guardaron por última vez
        ''' </summary>
        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' Every text starts as Constantes.Vacío and the nested Rubro and Domicilio objects are
        ''' created here. This keeps comparisons and parameter binding from meeting Nothing.
        ''' RegistroOriginal is not set here.
        ''' </summary>
        Public Sub New()
            Código = Constantes.Vacío
            Rubro = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro()
            Nombre = Constantes.Vacío
            Domicilio = New Domicilio()
            Teléfono1 = Constantes.Vacío
            Teléfono2 = Constantes.Vacío
        End Sub

        ''' <summary>
        ''' Devuelve los datos del Acreedor a sus valores iniciales
        ''' </summary>
        Private Sub Limpiar()
            Código = Constantes.Vacío
            Rubro = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro()
            Nombre = Constantes.Vacío
            Domicilio = New Domicilio()
            Teléfono1 = Constantes.Vacío
            Teléfono2 = Constantes.Vacío
        End Sub

        ''' <summary>
        ''' Devuelve el siguiente código disponible para un Acreedor
        ''' </summary>
        ''' <returns>Texto en mayúsculas con el siguiente código</returns>
        Public Shared Function GetSiguienteCódigo() As String
            Dim SiguienteCódigo As String = Constantes.Vacío
            Dim Acreedor As New Registro()
            Try
                ' This reads only the single record with the highest code. When the table is
                ' empty, Código stays Constantes.Vacío, and that empty text is what reaches
                ' GetSiguienteFolio.
                Acreedor.FillRecord(New Parámetros() With {.OrderBy = Constantes.OrdenCódigoDescendente, .NúmeroRegistros = 1})
                SiguienteCódigo = Acreedor.Código
                SiguienteCódigo = Folios.GetSiguienteFolio(SiguienteCódigo, True)
            Catch MySQLExcepción As MySql.Data.MySqlClient.MySqlException
                Throw MySQLExcepción
            Catch Excepción As Exception
                Throw Excepción
            End Try
            ' The result is always upper case. An empty result stays empty.
            Return SiguienteCódigo.ToUpper
        End Function

        ''' <summary>
        ''' Crea una copia de los datos del Acreedor en el registro destino
        ''' </summary>
        ''' <param name="Destino">Registro que recibirá la copia</param>
        Public Sub Clonar(ByRef Destino As Registro)
            ' Destino is passed ByRef and replaced with a brand-new Registro, so the caller's
            ' variable never ends up sharing this instance. RegistroOriginal is not copied, which
            ' leaves the copy's own RegistroOriginal as Nothing.
            Destino = New Registro()
            With Destino
                .Código = Código
                Rubro.Clonar(.Rubro)
                .Nombre = Nombre
                Domicilio.Clonar(.Domicilio)
                .Teléfono1 = Teléfono1
                .Teléfono2 = Teléfono2
            End With
        End Sub

        ''' <summary>
        ''' Guarda los datos actuales como los datos originales del registro
        ''' </summary>
        Public Sub InicializaRegistro()
            ' RegistroOriginal becomes a separate copy. Later edits to this record do not reach
            ' it, and that is what lets GetSentenciaUpdate detect changes.
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Devuelve las columnas necesarias para procesar un FindRecord
        ''' </summary>
        ''' <param name="CarpetaRegEdit">Carpeta del registro para el FindRecord</param>
        ''' <returns>Lista de Columna</returns>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
            ' The entries follow the same order as the default field list in
            ' GetSentenciaSelectForFindRecord. Keep both in step when adding or moving a column.
            Return New List(Of Columna) From {
                New Columna() With {.Texto = Constantes.Código, .Campo = Campos.Código, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Rubro, .Campo = Campos.Rubro, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Nombre, .Campo = Campos.Nombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Calle, .Campo = Campos.Calle, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Número_Exterior, .Campo = Campos.Número_Exterior, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Número_Interior, .Campo = Campos.Número_Interior, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Colonia, .Campo = Campos.Colonia, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Código_Postal, .Campo = Campos.Código_Postal, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Ciudad, .Campo = Campos.Ciudad, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Municipio, .Campo = Campos.Municipio, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Estado, .Campo = Campos.Estado, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.País, .Campo = Campos.País, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Teléfono_1, .Campo = Campos.Teléfono_1, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío},
                New Columna() With {.Texto = Constantes.Teléfono_2, .Campo = Campos.Teléfono_2, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Vacío}
            }
        End Function

        ''' <summary>
        ''' Agrega los parámetros armados con los datos de las propiedades de la clase Acreedor al objeto MySqlCommand.
        ''' </summary>
        ''' <param name="MySqlComando">Objeto MySqlCommand al cual se le van a asignar los parámetros.</param>
        ''' <param name="Objeto">Clase Acreedor que contiene los datos.</param>
        ''' <param name="Sufijo">Sufijo a utilizar para diferenciar los parámetros en caso que contenga más de un objeto a ser utilizado en una sentencia MySQL.</param>
        Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
            With Objeto
                ' The suffix is added to every parameter name, so two records can be bound to one
                ' command without clashing. The command must not already hold these names, which
                ' is why callers clear Parameters first.
                MySqlComando.Parameters.AddWithValue(Parametros.Código & Sufijo, .Código)
                ' Rubro is bound by its Código only, not by the whole record.
                MySqlComando.Parameters.AddWithValue(Parametros.Rubro & Sufijo, .Rubro.Código)
                MySqlComando.Parameters.AddWithValue(Parametros.Nombre & Sufijo, .Nombre)
                With .Domicilio
                    MySqlComando.Parameters.AddWithValue(Parametros.Calle & Sufijo, .Calle)
                    MySqlComando.Parameters.AddWithValue(Parametros.Número_Exterior & Sufijo, .NúmeroExterior)
                    MySqlComando.Parameters.AddWithValue(Parametros.Número_Interior & Sufijo, .NúmeroInterior)
                    MySqlComando.Parameters.AddWithValue(Parametros.Colonia & Sufijo, .Colonia)
                    MySqlComando.Parameters.AddWithValue(Parametros.Código_Postal & Sufijo, .CódigoPostal)
                    MySqlComando.Parameters.AddWithValue(Parametros.Ciudad & Sufijo, .Ciudad)
                    MySqlComando.Parameters.AddWithValue(Parametros.Municipio & Sufijo, .Municipio)
                    MySqlComando.Parameters.AddWithValue(Parametros.Estado & Sufijo, .Estado)
                    MySqlComando.Parameters.AddWithValue(Parametros.País & Sufijo, .País)
                End With
                MySqlComando.Parameters.AddWithValue(Parametros.Teléfono_1 & Sufijo, .Teléfono1)
                MySqlComando.Parameters.AddWithValue(Parametros.Teléfono_2 & Sufijo, .Teléfono2)
            End With
        End Sub

        ''' <summary>
        ''' Devuelve la sentencia SELECT necesaria para obtener una lista de Acreedor
        ''' </summary>
        ''' <param name="ListaCampos">Lista de campos a obtener separados por comas</param>
        ''' <returns>Sentencia necesaria para extraer una lista de Acreedor desde MySQL</returns>
        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "bacr_cod,bacr_rub,bacr_nom,bacr_cal,bacr_num_ext,bacr_num_int,bacr_col,bacr_cp,bacr_ciu,bacr_mun,bacr_est,bacr_pai,bacr_tel1,bacr_tel2", Optional Parámetros As Parámetros = Nothing) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Constantes.Objeto & ListaCampos & ListaCamposComplemento, Parámetros, ServidoresEnum.Local, True)
        End Function

        ''' <summary>
        ''' Devuelve la sentencia SELECT necesaria para obtener una lista de Acreedor para FindRecord
        ''' </summary>
        ''' <param name="ListaCamposForFindRecord">Lista de campos ya con los "AS" definidos a obtener separados por comas</param>
        ''' <returns>Sentencia necesaria para extraer una lista de Acreedor desde MySQL</returns>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "bacr_cod AS Código,bcr_nom AS Rubro,bacr_nom AS Nombre,bacr_cal AS Calle,bacr_num_ext AS NúmeroExterior,bacr_num_int AS NúmeroInterior,bacr_col AS Colonia,bacr_cp AS CódigoPostal,bacr_ciu AS Ciudad,bacr_mun AS Municipio,bacr_est AS Estado,bacr_pai AS País,bacr_tel1 AS Teléfono1,bacr_tel2 AS Teléfono2", Optional Parámetros As Parámetros = Nothing) As String
            ' In the default list, the Rubro column takes its text from bcr_nom instead of the
            ' stored code bacr_rub.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Constantes.Objeto & ListaCamposForFindRecord & ListaCamposComplementoQueries, Parámetros, ServidoresEnum.Local, True)
        End Function

        ''' <summary>
        ''' Devuelve la sentencia SELECT necesaria para obtener la información para un Reporte (Bandas de Datos)
        ''' </summary>
        ''' <returns>Sentencia necesaria para extraer una lista de Acreedor desde MySQL</returns>
        Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentenciaSelectForReports, Parámetros, ServidoresEnum.Local, True)
        End Function

        ''' <summary>
        ''' Devuelve la sentencia INSERT necesaria para agregar un Acreedor
        ''' </summary>
        ''' <returns>Sentencia necesaria para agregar un Acreedor hacia MySQL</returns>
        Public Shared Function GetSentenciaInsert() As String
            Return SentenciaInsert
        End Function

        ''' <summary>
        ''' Devuelve la sentencia DELETE necesaria para eliminar a un Acreedor.
        ''' </summary>
        ''' <returns>Sentencia necesaria para eliminar a un Acreedor desde MySQL</returns>
        Public Shared Function GetSentenciaDelete() As String
            Return SentenciaDelete
        End Function

        ''' <summary>
        ''' Devuelve la sentencia UPDATE necesaria para actualizar un Acreedor
        ''' </summary>
        ''' <returns>Sentencia necesaria para actualizar un Acreedor en MySQL</returns>
        Public Function GetSentenciaUpdate() As String
            Dim SentenciaUpdate = Constantes.Vacío
            ' RegistroOriginal must be set first by FillRecord, AddRecord or InicializaRegistro.
            ' The constructor leaves it as Nothing, so calling this on a fresh record throws. When
            ' no field differs, the result stays Constantes.Vacío and UpdateRecord rolls back and
            ' returns 0.
            If Código <> RegistroOriginal.Código OrElse Rubro.Código <> RegistroOriginal.Rubro.Código OrElse Nombre <> RegistroOriginal.Nombre OrElse
                Domicilio.Calle <> RegistroOriginal.Domicilio.Calle OrElse Domicilio.NúmeroExterior <> RegistroOriginal.Domicilio.NúmeroExterior OrElse
                Domicilio.NúmeroInterior <> RegistroOriginal.Domicilio.NúmeroInterior OrElse Domicilio.Colonia <> RegistroOriginal.Domicilio.Colonia OrElse
                Domicilio.CódigoPostal <> RegistroOriginal.Domicilio.CódigoPostal OrElse Domicilio.Ciudad <> RegistroOriginal.Domicilio.Ciudad OrElse
                Domicilio.Municipio <> RegistroOriginal.Domicilio.Municipio OrElse Domicilio.Estado <> RegistroOriginal.Domicilio.Estado OrElse
                Domicilio.País <> RegistroOriginal.Domicilio.País OrElse Teléfono1 <> RegistroOriginal.Teléfono1 OrElse Teléfono2 <> RegistroOriginal.Teléfono2 Then
                SentenciaUpdate = SentenciaInicialUpdate
                ' One fragment is appended for each changed field, in a fixed order. The SET part
                ' therefore holds only changed columns. For example, if only Nombre and Teléfono2
                ' changed, the statement is SentenciaInicialUpdate & SentenciaUpdateNombre &
                ' SentenciaUpdateTeléfono2, trimmed, then SentenciaFinalUpdate.
                If Código <> RegistroOriginal.Código Then SentenciaUpdate &= SentenciaUpdateCódigo
                If Rubro.Código <> RegistroOriginal.Rubro.Código Then SentenciaUpdate &= SentenciaUpdateRubro
                If Nombre <> RegistroOriginal.Nombre Then SentenciaUpdate &= SentenciaUpdateNombre
                If Domicilio.Calle <> RegistroOriginal.Domicilio.Calle Then SentenciaUpdate &= SentenciaUpdateCalle
                If Domicilio.NúmeroExterior <> RegistroOriginal.Domicilio.NúmeroExterior Then SentenciaUpdate &= SentenciaUpdateNúmeroExterior
                If Domicilio.NúmeroInterior <> RegistroOriginal.Domicilio.NúmeroInterior Then SentenciaUpdate &= SentenciaUpdateNúmeroInterior
                If Domicilio.Colonia <> RegistroOriginal.Domicilio.Colonia Then SentenciaUpdate &= SentenciaUpdateColonia
                If Domicilio.CódigoPostal <> RegistroOriginal.Domicilio.CódigoPostal Then SentenciaUpdate &= SentenciaUpdateCódigoPostal
                If Domicilio.Ciudad <> RegistroOriginal.Domicilio.Ciudad Then SentenciaUpdate &= SentenciaUpdateCiudad
                If Domicilio.Municipio <> RegistroOriginal.Domicilio.Municipio Then SentenciaUpdate &= SentenciaUpdateMunicipio
                If Domicilio.Estado <> RegistroOriginal.Domicilio.Estado Then SentenciaUpdate &= SentenciaUpdateEstado
                If Domicilio.País <> RegistroOriginal.Domicilio.País Then SentenciaUpdate &= SentenciaUpdatePaís
                If Teléfono1 <> RegistroOriginal.Teléfono1 Then SentenciaUpdate &= SentenciaUpdateTeléfono1
                If Teléfono2 <> RegistroOriginal.Teléfono2 Then SentenciaUpdate &= SentenciaUpdateTeléfono2
                ' Exactly one character is cut from the end. That character comes from whichever
                ' fragment was appended last, so every fragment has to end in the same way for the
                ' trim to work.
                SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)
                SentenciaUpdate &= SentenciaFinalUpdate
            End If
            Return SentenciaUpdate
        End Function

        ''' <summary>
        ''' Obtiene los datos de los acreedores desde la base de datos según los parámetros recibidos. Devuelve el número de registros encontrados.
        ''' </summary>
        ''' <returns>Entero (Integer) con el número de registros obtenidos.</returns>
        Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
            ' The status is reset to Constantes.Vacío only on success. After an error, ErrorDatos
            ' remains the last status raised.
            RaiseEvent EstatusChanged(Constantes.ObteniendoDatos)
            Dim NúmeroRegistros = 0
            Dim Sentencia As String = GetSentenciaSelect(ListaCampos, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' With CommandBehavior.CloseConnection, closing the reader in Finally also closes
                ' the connection.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Each row after the first starts from initial values, then overwrites the same
                ' properties and resets RegistroOriginal. After the loop, the object holds the last
                ' row read, and the return value counts every row.
                While (MySqlDataReader.Read)
                    If NúmeroRegistros > 0 Then Limpiar()
                    FillRecordFromDataReader(MySqlDataReader)
                    InicializaRegistro()
                    NúmeroRegistros += 1
                End While
            Catch MySQLExcepción As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(ZenriTor.Core.Constantes.Errores.ErrorDatos)
                Throw MySQLExcepción
            Catch Excepción As Exception
                RaiseEvent EstatusChanged(ZenriTor.Core.Constantes.Errores.ErrorDatos)
                Throw Excepción
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Constantes.Vacío)
            Return NúmeroRegistros
        End Function

        ''' <summary>
        '''  Obtiene el DataReader de MySQL para poblar los datos necesarios de un acreedor.
        ''' </summary>
        Public Sub FillRecordFromDataReader(DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            ' A NULL column keeps whatever value the property already had. On a reused record,
            ' that can be a value from an earlier row.
            If Not IsDBNull(DataReader(Campos.Código)) Then Código = DataReader(Campos.Código)
            ' Rubro reads from the same reader, so the select has to include the columns that
            ' Rubro expects as well.
            Rubro.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader(Campos.Nombre)) Then Nombre = DataReader(Campos.Nombre)
            With Domicilio
                If Not IsDBNull(DataReader(Campos.Calle)) Then .Calle = DataReader(Campos.Calle)
                If Not IsDBNull(DataReader(Campos.Número_Exterior)) Then .NúmeroExterior = DataReader(Campos.Número_Exterior)
                If Not IsDBNull(DataReader(Campos.Número_Interior)) Then .NúmeroInterior = DataReader(Campos.Número_Interior)
                If Not IsDBNull(DataReader(Campos.Colonia)) Then .Colonia = DataReader(Campos.Colonia)
                If Not IsDBNull(DataReader(Campos.Código_Postal)) Then .CódigoPostal = DataReader(Campos.Código_Postal)
                If Not IsDBNull(DataReader(Campos.Ciudad)) Then .Ciudad = DataReader(Campos.Ciudad)
                If Not IsDBNull(DataReader(Campos.Municipio)) Then .Municipio = DataReader(Campos.Municipio)
                If Not IsDBNull(DataReader(Campos.Estado)) Then .Estado = DataReader(Campos.Estado)
                If Not IsDBNull(DataReader(Campos.País)) Then .País = DataReader(Campos.País)
            End With
            If Not IsDBNull(DataReader(Campos.Teléfono_1)) Then Teléfono1 = DataReader(Campos.Teléfono_1)
            If Not IsDBNull(DataReader(Campos.Teléfono_2)) Then Teléfono2 = DataReader(Campos.Teléfono_2)
        End Sub

        ''' <summary>
        ''' Crea un acreedor hacia la base de datos. Devuelve el número de registros creados.
        ''' </summary>
        ''' <returns>Entero (Integer) con el número de registros creados.</returns>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(Constantes.Insertando)
            Dim NúmeroRegistros = 0
            Dim Sentencia As String = Constantes.Vacío
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            ' The command is built with an empty text. The real statement is assigned after the
            ' connection opens.
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                Sentencia = GetSentenciaInsert()
                ' When the insert statement is empty, the transaction is rolled back and 0 is
                ' returned without touching the database.
                If Sentencia <> Constantes.Vacío Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me)
                    ' This is the number of rows the statement affected, as reported by MySQL.
                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    ' After a successful insert, the saved values become the baseline for the next
                    ' update.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySQLExcepción As MySql.Data.MySqlClient.MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.Core.Constantes.Errores.ErrorDatos)
                Throw MySQLExcepción
            Catch Excepción As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.Core.Constantes.Errores.ErrorDatos)
                Throw Excepción
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Constantes.Vacío)
            Return NúmeroRegistros
        End Function

        ''' <summary>
        '''  Actualiza los datos de un acreedor. Devuelve el número de registros actualizados.
        ''' </summary>
        ''' <returns>Entero (Integer) con el número de registros actualizados.</returns>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(Constantes.Actualizando)
            Dim NúmeroRegistros = 0
            Dim Sentencia As String = Constantes.Vacío
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                ' The statement is built only after the transaction begins. When nothing changed,
                ' the rollback ends that empty transaction.
                Sentencia = GetSentenciaUpdate()
                If Sentencia <> Constantes.Vacío Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' Both the stored values (names ending in Constantes.Original) and the edited
                    ' values are bound. This lets the statement refer to the row as it was and to
                    ' the new data at the same time. The Original set has to be added first and
                    ' must use a different suffix from the current set, or the names collide.
                    AddParámetros(MySqlComando, RegistroOriginal, Constantes.Original)
                    AddParámetros(MySqlComando, Me)
                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    ' RegistroOriginal is refreshed only after a commit, so the next change check
                    ' compares against what was actually saved. After a failure it keeps the
                    ' values from before the attempt.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySQLExcepción As MySql.Data.MySqlClient.MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.Core.Constantes.Errores.ErrorDatos)
                Throw MySQLExcepción
            Catch Excepción As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.Core.Constantes.Errores.ErrorDatos)
                Throw Excepción
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Constantes.Vacío)
            Return NúmeroRegistros
        End Function

        ''' <summary>
        '''  Elimina un acreedor de la base de datos. Devuelve el número de registros borrados.
        ''' </summary>
        ''' <returns>Entero (Integer) con el número de registros borrados.</returns>
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(Constantes.Eliminando)
            Dim NúmeroRegistros = 0
            Dim Sentencia = GetSentenciaDelete()
            ' The connection, transaction and command are created only when there is a delete
            ' statement. Otherwise nothing is opened and 0 is returned.
            If Sentencia <> Constantes.Vacío Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                ' Every field of the record is bound, and the statement uses whichever of them it
                ' names. Parameters are bound before the connection opens.
                AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Catch MySQLExcepción As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(ZenriTor.Core.Constantes.Errores.ErrorDatos)
                    Throw MySQLExcepción
                Catch Excepción As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(ZenriTor.Core.Constantes.Errores.ErrorDatos)
                    Throw Excepción
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If
            ' The status is reset here whether or not a statement existed. After an exception,
            ' this line is never reached.
            RaiseEvent EstatusChanged(Constantes.Vacío)
            Return NúmeroRegistros
        End Function

    End Class

End Namespace
