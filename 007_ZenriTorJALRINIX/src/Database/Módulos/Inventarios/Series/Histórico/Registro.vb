#Region "Imports"

Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

#End Region

Namespace Database.Módulos.Inventarios.Series.Histórico
    ''' <summary>
    ''' Estructura para los registros del Histórico de series.
    ''' Tabla: iserh
    ''' </summary>
    Public Class Registro
        Inherits Estructura

#Region "Constructor"

        ''' <summary>
        ''' Constructor de la clase.
        ''' </summary>
        Sub New()
            ' Every string starts empty rather than Nothing, so the <> comparisons and
            ' AddParámetros work on a fresh object. Fecha = Nothing sets Date.MinValue.
            ' RegistroOriginal is not created here.
            Me.Código = 0
            Me.Artículo = String.Empty
            Me.Serie = String.Empty
            Me.Fecha = Nothing
            Me.OrigenSucursal = String.Empty
            Me.OrigenMódulo = String.Empty
            Me.OrigenTipo = 0
            Me.OrigenFolio = String.Empty
            Me.OrigenEspecial = String.Empty
            Me.OrigenRenglón = 0
            Me.DestinoSucursal = String.Empty
            Me.DestinoMódulo = String.Empty
            Me.DestinoTipo = 0
            Me.DestinoFolio = String.Empty
            Me.DestinoEspecial = String.Empty
        End Sub
#End Region

#Region "Variables"

        ' Evento que generará cuando su estatus cambie
        Public Event EstatusChanged(Estatus As String)

#End Region

#Region "Métodos públicos"

        ''' <summary>
        ''' Clona el objeto actual en un objeto destino.
        ''' </summary>
        ''' <param name="Destino">Objeto destino.</param>
        Sub Clonar(ByRef Destino As Registro)
            ' Whatever Destino pointed to is left untouched, because the reference is replaced
            ' rather than filled.
            Destino = New Registro
            With Destino
                .Código = Me.Código
                .Artículo = Me.Artículo
                .Serie = Me.Serie
                .Fecha = Me.Fecha
                .OrigenSucursal = Me.OrigenSucursal
                .OrigenMódulo = Me.OrigenMódulo
                .OrigenTipo = Me.OrigenTipo
                .OrigenFolio = Me.OrigenFolio
                .OrigenEspecial = Me.OrigenEspecial
                .OrigenRenglón = Me.OrigenRenglón
                .DestinoSucursal = Me.DestinoSucursal
                .DestinoMódulo = Me.DestinoMódulo
                .DestinoTipo = Me.DestinoTipo
                .DestinoFolio = Me.DestinoFolio
                .DestinoEspecial = Me.DestinoEspecial
            End With
        End Sub

        ''' <summary>
        ''' Inicializa los valores del registro en la estructura.
        ''' </summary>
        Sub InicializaRegistro()
            ' Clonar takes its argument ByRef and always builds a new Registro. Passing the
            ' property here makes Visual Basic write the new object back into RegistroOriginal.
            ' The snapshot therefore never shares an instance with Me, and the next
            ' GetSentenciaUpdate sees no changes until a property is edited.
            Me.Clonar(Me.RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Obtiene la colección de columnas a utilizar para encontrar un registro.
        ''' </summary>
        ''' <param name="CarpetaRegEdit">Carpeta en el registro de windows donde se guarda la posición y tamaño del objeto.</param>
        ''' <returns>Colección con la estructura de columnas.</returns>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            ' Numeric fields (code, types and origin line) are right-aligned with NúmeroEntero
            ' format, and every text or date field is left-aligned with no format. The order here
            ' is the column order shown in the search grid.
            Return New List(Of Core.Database.Bases.Columna) From {
                New Core.Database.Bases.Columna With {.Texto = "Código", .Campo = iserh_cod, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = NúmeroEntero},
                New Core.Database.Bases.Columna With {.Texto = "Artículo", .Campo = iserh_art, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "Serie", .Campo = iserh_ser, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "Fecha", .Campo = iserh_fch, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "OrigenSucursal", .Campo = iserh_ori_suc, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "OrigenMódulo", .Campo = iserh_ori_mod, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "OrigenTipo", .Campo = iserh_ori_tip, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = NúmeroEntero},
            New Core.Database.Bases.Columna With {.Texto = "OrigenFolio", .Campo = iserh_ori_fol, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "OrigenEspecial", .Campo = iserh_ori_esp, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "OrigenRenglón", .Campo = iserh_ori_ren, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = NúmeroEntero},
            New Core.Database.Bases.Columna With {.Texto = "DestinoSucursal", .Campo = iserh_des_suc, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "DestinoMódulo", .Campo = iserh_des_mod, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "DestinoTipo", .Campo = iserh_des_tip, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = NúmeroEntero},
            New Core.Database.Bases.Columna With {.Texto = "DestinoFolio", .Campo = iserh_des_fol, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New Core.Database.Bases.Columna With {.Texto = "DestinoEspecial", .Campo = iserh_des_esp, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty}
            }
        End Function

        ''' <summary>
        ''' Agrega los parámetros de esta clase a un comando de MySQL.
        ''' </summary>
        ''' <param name="MySqlComando">Comando MySql al que se le van a agregar los parámetros.</param>
        ''' <param name="Objeto">Objeto del cual se van a obtener los datos.</param>
        ''' <param name="Sufijo">Sufijo opcional para el nombre de los parámetros.</param>
        Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
            With Objeto
                ' These names must match the placeholders built in GetSentenciaUpdate and
                ' GetSentenciaDelete. Sufijo lets a second copy of every parameter live in the
                ' same command without a name clash.
                MySqlComando.Parameters.AddWithValue("@Código" & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue("@Artículo" & Sufijo, .Artículo)
                MySqlComando.Parameters.AddWithValue("@Serie" & Sufijo, .Serie)
                ' Fecha is sent as text formatted with FechaHoraInv rather than as a Date value. A
                ' record whose Fecha was never set sends Date.MinValue formatted the same way.
                MySqlComando.Parameters.AddWithValue("@Fecha" & Sufijo, .Fecha.ToString(FechaHoraInv))
                MySqlComando.Parameters.AddWithValue("@OrigenSucursal" & Sufijo, .OrigenSucursal)
                MySqlComando.Parameters.AddWithValue("@OrigenMódulo" & Sufijo, .OrigenMódulo)
                MySqlComando.Parameters.AddWithValue("@OrigenTipo" & Sufijo, .OrigenTipo)
                MySqlComando.Parameters.AddWithValue("@OrigenFolio" & Sufijo, .OrigenFolio)
                MySqlComando.Parameters.AddWithValue("@OrigenEspecial" & Sufijo, .OrigenEspecial)
                MySqlComando.Parameters.AddWithValue("@OrigenRenglón" & Sufijo, .OrigenRenglón)
                MySqlComando.Parameters.AddWithValue("@DestinoSucursal" & Sufijo, .DestinoSucursal)
                MySqlComando.Parameters.AddWithValue("@DestinoMódulo" & Sufijo, .DestinoMódulo)
                MySqlComando.Parameters.AddWithValue("@DestinoTipo" & Sufijo, .DestinoTipo)
                MySqlComando.Parameters.AddWithValue("@DestinoFolio" & Sufijo, .DestinoFolio)
                MySqlComando.Parameters.AddWithValue("@DestinoEspecial" & Sufijo, .DestinoEspecial)
            End With
        End Sub

        ''' <summary>
        ''' Obtiene la sentencia Select para obtener los registros a presentar.
        ''' </summary>
        ''' <param name="ListaCampos">Lista de campos de la tabla que se van a obtener separados por coma.</param>
        ''' <param name="Parámetros">Parámetros adicionales para generar la sentencia select.</param>
        ''' <returns>Sentencia SELECT.</returns>
        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "iserh_cod,iserh_art,iserh_ser,iserh_fch,iserh_ori_suc,iserh_ori_mod,iserh_ori_tip,iserh_ori_fol,iserh_ori_esp,iserh_ori_ren,iserh_des_suc,iserh_des_mod,iserh_des_tip,iserh_des_fol,iserh_des_esp", Optional Parámetros As Parámetros = Nothing) As String
            ' The default field list names all fifteen columns of iserh. A shorter list returns
            ' fewer columns to the caller, and FillRecordFromDataReader reads every one of the
            ' fifteen.
            Return Funciones.GetSentenciaSelect(SelectSQL & ListaCampos & FromSQL & TablaInvSerH,
                                                Parámetros,
                                                Enumeraciones.ServidoresEnum.Principal,
                                                True)
        End Function

        ''' <summary>
        ''' Obtiene la sentencia Select para la forma de buscar registros.
        ''' </summary>
        ''' <param name="ListaCamposForFindRecord">Lista de campos que tendrá la consulta. Si se usan alias de campos, se debe incluir el mismo en el dataadapter de la clase Core.Database.Bases.ConsultaBase.</param>
        ''' <param name="Parámetros">Parámetros adicionales para generar la sentencia select.</param>
        ''' <returns>Sentencia Select.</returns>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "iserh_cod AS Código,iserh_art AS Artículo,iserh_ser AS Serie,iserh_fch AS Fecha,iserh_ori_suc AS OrigenSucursal,iserh_ori_mod AS OrigenMódulo,iserh_ori_tip AS OrigenTipo,iserh_ori_fol AS OrigenFolio,iserh_ori_esp AS OrigenEspecial,iserh_ori_ren AS OrigenRenglón,iserh_des_suc AS DestinoSucursal,iserh_des_mod AS DestinoMódulo,iserh_des_tip AS DestinoTipo,iserh_des_fol AS DestinoFolio,iserh_des_esp AS DestinoEspecial", Optional Parámetros As Parámetros = Nothing) As String
            ' The default aliases are exactly the Texto values used in GetColumnasForFindRecord.
            ' Changing one without the other breaks the link between grid header and data column.
            Return Funciones.GetSentenciaSelect(SelectSQL & ListaCamposForFindRecord & FromSQL & TablaInvSerH, Parámetros, Enumeraciones.ServidoresEnum.Principal, True)
        End Function

        ''' <summary>
        ''' Obtiene la sentencia Select para reportes.
        ''' </summary>
        ''' <param name="Parámetros">Parámetros adicionales para generar la sentencia select.</param>
        ''' <returns>Sentencia SELECT.</returns>
        Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
            ' The history rows are joined by origin folio to the inventory, purchase and sales
            ' headers. They are also joined to a union subselect of the three, aliased through
            ' AliasFolio. The last three joins read the sales header filtered by an IN list built
            ' from the literals 3 and 4. They feed the client, seller and personnel aliases, so
            ' changing that list changes all three columns together.
            Return Funciones.GetSentenciaSelect(SelectSQL & CamposForReports & FromSQL & TablaInvSerH & InnerJoin &
                                                MóduloInventarios & TablaEncInv & [On] & TablaEncInvPuntoFolio & Igual & TablaInvSerHPuntoOrigenFolio & InnerJoin &
                                                MóduloCompras & TablaEncCom & [On] & TablaEncComPuntoFolio & Igual & TablaInvSerHPuntoOrigenFolio & InnerJoin &
                                                MóduloVentas & TablaEncVen & [On] & TablaEncVenPuntoFolio & Igual & TablaInvSerHPuntoOrigenFolio & InnerJoin & ParentesisAbierto & SubSelect &
                                                MóduloInventarios & TablaEncInv & Where & CampoFolio & IgualSQL & TablaInvSerHPuntoOrigenFolio & UnionSQL & SubSelect &
                                                MóduloCompras & TablaEncCom & Where & CampoFolio & IgualSQL & TablaInvSerHPuntoOrigenFolio & UnionSQL & SubSelect &
                                                MóduloVentas & TablaEncVen & Where & CampoFolio & IgualSQL & TablaInvSerHPuntoOrigenFolio & ParentesisCerrado & AliasFolio & InnerJoin &
                                                MóduloVentas & TablaEncVenWhereTipoIn & 3 & ComaSQL & 4 & ParentesisCerrado & AliasCliente & InnerJoin &
                                                MóduloVentas & TablaEncVenWhereTipoIn & 3 & ComaSQL & 4 & ParentesisCerrado & AliasVendedor & InnerJoin &
                                                MóduloVentas & TablaEncVenWhereTipoIn & 3 & ComaSQL & 4 & ParentesisCerrado & AliasPersonal,
                                                Parámetros,
                                                Enumeraciones.ServidoresEnum.Principal,
                                                True)
        End Function

        ''' <summary>
        ''' Obtiene la sentencia para insertar en la tabla.
        ''' </summary>
        ''' <returns>Sentencia Insert a ejecutar con el nuevo Folio del documento.</returns>
        Public Shared Function GetSentenciaInsert() As String
            Return TablaInvSerHINSERT & Todo.Replace(CampoCódigoComa, String.Empty) & TablaInvSerHVALUES
        End Function

        ''' <summary>
        ''' Obtiene la sentencia SQL que se ejecuta al borrar un registro.
        ''' </summary>
        ''' <returns>Sentencia DELETE.</returns>
        Public Shared Function GetSentenciaDelete() As String
            Return TablaInvSerHDELETE & Where & iserh_cod & Igual & "@Código"
        End Function

        ''' <summary>
        ''' Obtiene la sentencia para actualizar en la tabla.
        ''' </summary>
        ''' <returns>Sentencia UPDATE a ejecutar.</returns>
        Public Function GetSentenciaUpdate() As String
            Dim Sentencia As String = String.Empty
            ' Returns an empty string when no field differs from RegistroOriginal, and
            ' UpdateRecord then rolls back and reports 0 rows. RegistroOriginal is Nothing until
            ' InicializaRegistro has run, so this must only be called on an object that was
            ' filled, added or explicitly initialised.
            If Me.Código <> Me.RegistroOriginal.Código OrElse Me.Artículo <> Me.RegistroOriginal.Artículo OrElse Me.Serie <> Me.RegistroOriginal.Serie OrElse Me.Fecha <> Me.RegistroOriginal.Fecha OrElse Me.OrigenSucursal <> Me.RegistroOriginal.OrigenSucursal OrElse Me.OrigenMódulo <> Me.RegistroOriginal.OrigenMódulo OrElse Me.OrigenTipo <> Me.RegistroOriginal.OrigenTipo OrElse Me.OrigenFolio <> Me.RegistroOriginal.OrigenFolio OrElse Me.OrigenEspecial <> Me.RegistroOriginal.OrigenEspecial OrElse Me.OrigenRenglón <> Me.RegistroOriginal.OrigenRenglón OrElse Me.DestinoSucursal <> Me.RegistroOriginal.DestinoSucursal OrElse Me.DestinoMódulo <> Me.RegistroOriginal.DestinoMódulo OrElse Me.DestinoTipo <> Me.RegistroOriginal.DestinoTipo OrElse Me.DestinoFolio <> Me.RegistroOriginal.DestinoFolio OrElse Me.DestinoEspecial <> Me.RegistroOriginal.DestinoEspecial Then
                Sentencia = TablaInvSerHUPDATE
                If Me.Código <> Me.RegistroOriginal.Código Then
                    Sentencia &= iserh_cod & Igual & "@Código" & Coma
                End If
                If Me.Artículo <> Me.RegistroOriginal.Artículo Then
                    Sentencia &= iserh_art & Igual & "@Artículo" & Coma
                End If
                If Me.Serie <> Me.RegistroOriginal.Serie Then
                    Sentencia &= iserh_ser & Igual & "@Serie" & Coma
                End If
                If Me.Fecha <> Me.RegistroOriginal.Fecha Then
                    Sentencia &= iserh_fch & Igual & "@Fecha" & Coma
                End If
                If Me.OrigenSucursal <> Me.RegistroOriginal.OrigenSucursal Then
                    Sentencia &= iserh_ori_suc & Igual & "@OrigenSucursal" & Coma
                End If
                If Me.OrigenMódulo <> Me.RegistroOriginal.OrigenMódulo Then
                    Sentencia &= iserh_ori_mod & Igual & "@OrigenMódulo" & Coma
                End If
                If Me.OrigenTipo <> Me.RegistroOriginal.OrigenTipo Then
                    Sentencia &= iserh_ori_tip & Igual & "@OrigenTipo" & Coma
                End If
                If Me.OrigenFolio <> Me.RegistroOriginal.OrigenFolio Then
                    Sentencia &= iserh_ori_fol & Igual & "@OrigenFolio" & Coma
                End If
                If Me.OrigenEspecial <> Me.RegistroOriginal.OrigenEspecial Then
                    Sentencia &= iserh_ori_esp & Igual & "@OrigenEspecial" & Coma
                End If
                If Me.OrigenRenglón <> Me.RegistroOriginal.OrigenRenglón Then
                    Sentencia &= iserh_ori_ren & Igual & "@OrigenRenglón" & Coma
                End If
                If Me.DestinoSucursal <> Me.RegistroOriginal.DestinoSucursal Then
                    Sentencia &= iserh_des_suc & Igual & "@DestinoSucursal" & Coma
                End If
                If Me.DestinoMódulo <> Me.RegistroOriginal.DestinoMódulo Then
                    Sentencia &= iserh_des_mod & Igual & "@DestinoMódulo" & Coma
                End If
                If Me.DestinoTipo <> Me.RegistroOriginal.DestinoTipo Then
                    Sentencia &= iserh_des_tip & Igual & "@DestinoTipo" & Coma
                End If
                If Me.DestinoFolio <> Me.RegistroOriginal.DestinoFolio Then
                    Sentencia &= iserh_des_fol & Igual & "@DestinoFolio" & Coma
                End If
                If Me.DestinoEspecial <> Me.RegistroOriginal.DestinoEspecial Then
                    Sentencia &= iserh_des_esp & Igual & "@DestinoEspecial" & Coma
                End If
                ' Every SET fragment above ends with Coma, and this drops exactly one trailing
                ' character. Coma must therefore stay a single character. For example
                ' "...iserh_ser=@Serie," becomes "...iserh_ser=@Serie".
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
                ' The row is located by the original code, bound under the
                ' FormatoParámetroOriginal suffix by UpdateRecord. This lets Código itself be
                ' changed: SET uses @Código (new) while WHERE uses the suffixed copy (old).
                Sentencia &= Where & iserh_cod & Igual & "@Código" & FormatoParámetroOriginal
            End If
            Return Sentencia
        End Function

        ''' <summary>
        ''' Obtiene las series de un artículo en la sucursal, módulo, tipo y folio indicados.
        ''' </summary>
        ''' <param name="Sucursal">Sucursal del documento.</param>
        ''' <param name="Módulo">Módulo del documento.</param>
        ''' <param name="Tipo">Tipo del documento.</param>
        ''' <param name="Folio">Folio del documento.</param>
        ''' <param name="Artículo">Artículo.</param>
        ''' <param name="Renglón">Renglón.</param>
        ''' <returns>Cadena con las series en caso de encontrarlas.</returns>
        Public Shared Function GetSeries(Sucursal As String, Módulo As String, Tipo As Integer, Folio As String, Artículo As String, Renglón As Integer) As String
            GetSeries = String.Empty
            Try
                Dim Colección As New Colección
                With Colección
                    ' String arguments that are Nothing become empty strings before
                    ' MySqlHelper.EscapeString, so no Nothing reaches the concatenation. Tipo and
                    ' Renglón are integers and are written as their decimal text.
                    .FillRecords(New Parámetros With {.Where = ArtículoCampo & MySqlHelper.EscapeString(If(Artículo, String.Empty)) & YSQL &
                                                SucursalCampo & MySqlHelper.EscapeString(If(Sucursal, String.Empty)) & YSQL &
                                                MóduloCampo & MySqlHelper.EscapeString(If(Módulo, String.Empty)) & YSQL &
                                                TipoCampo & Tipo & YSQL &
                                                FolioCampo & MySqlHelper.EscapeString(If(Folio, String.Empty)) & YSQL &
                                                RenglónCampo & Renglón & FinCondiciónSeries,
                                        .OrderBy = iserh_cod})
                    If Not Colección Is Nothing AndAlso Colección.Count > 0 Then
                        For Each Registro As Registro In Colección
                            ' The first serial is taken as is and later ones are prefixed with
                            ' Coma. With a comma separator, three rows S1, S2 and S3 give
                            ' "S1,S2,S3". When no rows match, the result stays an empty string.
                            If GetSeries = String.Empty Then
                                GetSeries = Registro.Serie
                            Else
                                GetSeries &= Coma & Registro.Serie
                            End If
                        Next
                    End If
                End With
            Catch ex As Exception
                ' Errors are not swallowed; the caller receives the exception and no partial list
                ' is returned.
                Throw ex
            End Try
        End Function

#End Region

#Region "Métodos transaccionales"

        ''' <summary>
        ''' Llena los datos del objeto a partir de la tabla.
        ''' </summary>
        ''' <param name="Parámetros">Parámetros para generar el select.</param>
        ''' <returns>Número de registros devultos.</returns>
        Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
            Dim Registros As Integer = 0

            ' Every transactional method announces its step through EstatusChanged and clears it
            ' with an empty string at the end of a successful run.
            RaiseEvent EstatusChanged(Mensajes.LeyendoRegistro)
            Dim Sentencia As String = GetSentenciaSelect(Todo, Parámetros)

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlLectorDeDatos As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection ties the connection to the reader. Closing the reader in Finally
                ' also closes the connection, and Finally also disposes the connection, for when
                ' no reader was opened.
                MySqlLectorDeDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Each row overwrites this same object, so after several rows the fields hold the
                ' last row and the return value is the row count. A query with no rows leaves
                ' every field unchanged and returns 0.
                While MySqlLectorDeDatos.Read()
                    FillRecordFromDataReader(MySqlLectorDeDatos)
                    InicializaRegistro()
                    Registros += 1
                End While
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(Mensajes.ErrorGeneral)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(Mensajes.ErrorGeneral)
                Throw ex
            Finally
                If Not MySqlLectorDeDatos Is Nothing Then MySqlLectorDeDatos.Close()
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try

            ' The status is cleared only on success; after an error it stays at ErrorGeneral and
            ' the exception propagates.
            RaiseEvent EstatusChanged(String.Empty)
            Return Registros
        End Function

        ''' <summary>
        ''' Llena los datos del objeto a partir de un renglón de datos.
        ''' </summary>
        ''' <param name="DataReader">Renglón de datos que contiene la información.</param>
        Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
            ' A NULL column leaves the field as it was, either the constructor default or a value
            ' from an earlier row, rather than clearing it. The assignments rely on implicit
            ' conversion, so a database value too large for a Short property such as OrigenTipo
            ' raises an OverflowException.
            If Not IsDBNull(DataReader(iserh_cod)) Then Me.Código = DataReader(iserh_cod)
            If Not IsDBNull(DataReader(iserh_art)) Then Me.Artículo = DataReader(iserh_art)
            If Not IsDBNull(DataReader(iserh_ser)) Then Me.Serie = DataReader(iserh_ser)
            If Not IsDBNull(DataReader(iserh_fch)) Then Me.Fecha = DataReader(iserh_fch)
            If Not IsDBNull(DataReader(iserh_ori_suc)) Then Me.OrigenSucursal = DataReader(iserh_ori_suc)
            If Not IsDBNull(DataReader(iserh_ori_mod)) Then Me.OrigenMódulo = DataReader(iserh_ori_mod)
            If Not IsDBNull(DataReader(iserh_ori_tip)) Then Me.OrigenTipo = DataReader(iserh_ori_tip)
            If Not IsDBNull(DataReader(iserh_ori_fol)) Then Me.OrigenFolio = DataReader(iserh_ori_fol)
            If Not IsDBNull(DataReader(iserh_ori_esp)) Then Me.OrigenEspecial = DataReader(iserh_ori_esp)
            If Not IsDBNull(DataReader(iserh_ori_ren)) Then Me.OrigenRenglón = DataReader(iserh_ori_ren)
            If Not IsDBNull(DataReader(iserh_des_suc)) Then Me.DestinoSucursal = DataReader(iserh_des_suc)
            If Not IsDBNull(DataReader(iserh_des_mod)) Then Me.DestinoMódulo = DataReader(iserh_des_mod)
            If Not IsDBNull(DataReader(iserh_des_tip)) Then Me.DestinoTipo = DataReader(iserh_des_tip)
            If Not IsDBNull(DataReader(iserh_des_fol)) Then Me.DestinoFolio = DataReader(iserh_des_fol)
            If Not IsDBNull(DataReader(iserh_des_esp)) Then Me.DestinoEspecial = DataReader(iserh_des_esp)
        End Sub

        ''' <summary>
        ''' Inserta un registro en la tabla.
        ''' </summary>
        ''' <returns>Número de registros afectados.</returns>
        Function AddRecord() As Integer
            Dim Registros As Integer = 0

            RaiseEvent EstatusChanged(Mensajes.GuardandoRegistroNuevo)
            Dim Sentencia As String = String.Empty
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaInsert()
                ' GetSentenciaInsert concatenates constants, so this branch decides only whether
                ' an empty statement is rolled back instead of executed.
                If Sentencia <> String.Empty Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me)
                    ' Código is overwritten with what the insert returns, before the commit. The
                    ' snapshot taken afterwards holds that code, so a following update targets the
                    ' new row.
                    Me.Código = MySqlComando.ExecuteScalar()
                    Registros = 1
                    ' The commit happens only after the scalar has been read. If the insert
                    ' throws, the catch blocks roll back and Código keeps its previous value.
                    MySqlTransacción.Commit()

                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySqlException
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Mensajes.ErrorGeneral)
                Throw ex
            Catch ex As Exception
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Mensajes.ErrorGeneral)
                Throw ex
            Finally
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
            Return Registros
        End Function

        ''' <summary>
        ''' Actualiza un registro en la tabla.
        ''' </summary>
        ''' <returns>Número de registros afectados.</returns>
        Function UpdateRecord() As Integer
            Dim Registros As Integer = 0

            RaiseEvent EstatusChanged(Mensajes.GuardandoRegistroExistente)
            Dim Sentencia As String = String.Empty
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaUpdate()
                If Sentencia <> String.Empty Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' The original values go in first under the suffix, and the current values
                    ' follow without it. Both sets coexist in one command because only the suffix
                    ' tells them apart. The WHERE clause needs the suffixed @Código.
                    AddParámetros(MySqlComando, Me.RegistroOriginal, FormatoParámetroOriginal)
                    AddParámetros(MySqlComando, Me)
                    ' ExecuteNonQuery returns the rows matched by the original code. If another
                    ' process removed or recoded that row, this is 0 and nothing is changed.
                    Registros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()

                    ' The snapshot is refreshed only after the commit succeeds. On an exception
                    ' RegistroOriginal keeps the pre-edit values, so a retry produces the same
                    ' UPDATE.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySqlException
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Mensajes.ErrorGeneral)
                Throw ex
            Catch ex As Exception
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Mensajes.ErrorGeneral)
                Throw ex
            Finally
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
            Return Registros
        End Function

        ''' <summary>
        ''' Borra un registro en la tabla.
        ''' </summary>
        ''' <returns>Número de registros afectados.</returns>
        Function DeleteRecord() As Integer
            Dim Registros As Integer = 0

            RaiseEvent EstatusChanged(Mensajes.EliminandoRegistro)
            ' The row is chosen by the current Código, not by RegistroOriginal. An edited but
            ' unsaved Código deletes the row with the edited value.
            Dim Sentencia As String = GetSentenciaDelete()
            If Sentencia <> String.Empty Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                ' All fifteen parameters are added although the statement only references @Código.
                AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    ' The count is whatever the DELETE matched by Código: 0 when no row has that
                    ' code, and at most one row per code value.
                    Registros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Catch ex As MySqlException
                    If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(Mensajes.ErrorGeneral)
                    Throw ex
                Catch ex As Exception
                    If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(Mensajes.ErrorGeneral)
                    Throw ex
                Finally
                    If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                    If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
                    If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(String.Empty)
            Return Registros
        End Function

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Código del Histórico de series. Campo: iserh_cod.
        ''' </summary>
        ''' <value>Código de tipo Integer.</value>
        ''' <returns>Código de tipo Integer.</returns>
        Public Property Código As Integer

        ''' <summary>
        ''' Artículo. Campo: iserh_art.
        ''' </summary>
        ''' <value>Artículo de tipo String.</value>
        ''' <returns>Artículo de tipo String.</returns>
        Public Property Artículo As String

        ''' <summary>
        ''' Serie. Campo: iserh_ser.
        ''' </summary>
        ''' <value>Serie de tipo String.</value>
        ''' <returns>Serie de tipo String.</returns>
        Public Property Serie As String

        ''' <summary>
        ''' Fecha. Campo: iserh_fch.
        ''' </summary>
        ''' <value>Fecha de tipo Date.</value>
        ''' <returns>Fecha de tipo Date.</returns>
        Public Property Fecha As Date

        ''' <summary>
        ''' OrigenSucursal. Campo: iserh_ori_suc.
        ''' </summary>
        ''' <value>OrigenSucursal de tipo String.</value>
        ''' <returns>OrigenSucursal de tipo String.</returns>
        Public Property OrigenSucursal As String

        ''' <summary>
        ''' OrigenMódulo. Campo: iserh_ori_mod.
        ''' </summary>
        ''' <value>OrigenMódulo de tipo String.</value>
        ''' <returns>OrigenMódulo de tipo String.</returns>
        Public Property OrigenMódulo As String

        ''' <summary>
        ''' OrigenTipo. Campo: iserh_ori_tip.
        ''' </summary>
        ''' <value>OrigenTipo de tipo Short.</value>
        ''' <returns>OrigenTipo de tipo Short.</returns>
        Public Property OrigenTipo As Short

        ''' <summary>
        ''' OrigenFolio. Campo: iserh_ori_fol.
        ''' </summary>
        ''' <value>OrigenFolio de tipo String.</value>
        ''' <returns>OrigenFolio de tipo String.</returns>
        Public Property OrigenFolio As String

        ''' <summary>
        ''' OrigenEspecial. Campo: iserh_ori_esp.
        ''' </summary>
        ''' <value>OrigenEspecial de tipo String.</value>
        ''' <returns>OrigenEspecial de tipo String.</returns>
        Public Property OrigenEspecial As String

        ''' <summary>
        ''' OrigenRenglón. Campo: iserh_ori_ren.
        ''' </summary>
        ''' <value>OrigenRenglón de tipo Integer.</value>
        ''' <returns>OrigenRenglón de tipo Integer.</returns>
        Public Property OrigenRenglón As Integer

        ''' <summary>
        ''' DestinoSucursal. Campo: iserh_des_suc.
        ''' </summary>
        ''' <value>DestinoSucursal de tipo String.</value>
        ''' <returns>DestinoSucursal de tipo String.</returns>
        Public Property DestinoSucursal As String

        ''' <summary>
        ''' DestinoMódulo. Campo: iserh_des_mod.
        ''' </summary>
        ''' <value>DestinoMódulo de tipo String.</value>
        ''' <returns>DestinoMódulo de tipo String.</returns>
        Public Property DestinoMódulo As String

        ''' <summary>
        ''' DestinoTipo. Campo: iserh_des_tip.
        ''' </summary>
        ''' <value>DestinoTipo de tipo Short.</value>
        ''' <returns>DestinoTipo de tipo Short.</returns>
        Public Property DestinoTipo As Short

        ''' <summary>
        ''' DestinoFolio. Campo: iserh_des_fol.
        ''' </summary>
        ''' <value>DestinoFolio de tipo String.</value>
        ''' <returns>DestinoFolio de tipo String.</returns>
        Public Property DestinoFolio As String

        ''' <summary>
        ''' DestinoEspecial. Campo: iserh_des_esp.
        ''' </summary>
        ''' <value>DestinoEspecial de tipo String.</value>
        ''' <returns>DestinoEspecial de tipo String.</returns>
        Public Property DestinoEspecial As String

        ''' <summary>
        ''' Registro original con el que se llena este objeto.
        ''' </summary>
        ''' <value>RegistroOriginal de tipo Registro.</value>
        ''' <returns>RegistroOriginal de tipo Registro.</returns>
        Public Property RegistroOriginal() As Registro

#End Region

    End Class
End Namespace
