' Maps a supplier between its object fields and a MySQL supplier table, and reads, inserts,
' updates and deletes that supplier. Each data method opens its own connection and builds its SQL
' from the shared statement builders. Values are bound through AddParámetros. EstatusChanged is
' raised when work starts, on failure, and with an empty string on success. InicializaRegistro
' keeps a snapshot in RegistroOriginal after each filled row, insert and update.
' GetSentenciaUpdate compares the current fields against that snapshot, so a record must be loaded
' or snapshotted before UpdateRecord is called.
#Region "Imports"
Imports MySql.Data.MySqlClient

Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.JALRINIX.Bases.Templates
Imports ZenriTor.JALRINIX.Database.Bases
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
#End Region

Namespace Database.Módulos.Compras.Proveedores

    ''' <summary>
    ''' An instance holds one supplier; the shared members give column layouts, statement text and
    ''' the next code without needing a loaded record.
    ''' </summary>
    Public Class Registro

        Inherits Estructura

#Region "Funciones y Rutinas"
        ''' <summary>
        ''' Proposes the next supplier code from the highest existing code. Any failure is passed on
        ''' to the caller.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo() As String
            Dim SiguienteCódigo = Cadena_Vacía

            Dim Proveedor As Registro

            Proveedor = New Registro

            ' Only one row is requested, the first under a descending sort on the code column, and
            ' FillRecord leaves its values in Proveedor.
            Try
                'Obtiene el último registro ordenado por el Código
                Proveedor.FillRecord(New Parámetros() With {.OrderBy = CódigoTag & Cs.Desc, .NúmeroRegistros = 1})

                ' When the table has no rows, FillRecord reads nothing and Código keeps the empty
                ' string set by the constructor, so that empty value is what reaches
                ' GetSiguienteFolio.
                SiguienteCódigo = Proveedor.Código

                SiguienteCódigo = Core.Funciones.Folios.GetSiguienteFolio(SiguienteCódigo, True)
            Catch ex As MySqlException
                Throw ex
            Catch ex As Exception
                Throw ex
            End Try

            ' Whatever case GetSiguienteFolio returns, the caller receives an upper-case string.
            Return SiguienteCódigo.ToUpper
        End Function

#End Region


#Region "Constructores"
        ''' <summary>
        ''' Every string field starts as the empty string and every nested record (Rubro, Domicilio,
        ''' Tipo, Giro) as a new instance, so Clonar, AddParámetros and FillRecordFromDataReader can
        ''' reach nested members without null checks; RegistroOriginal stays Nothing until
        ''' InicializaRegistro runs.
        ''' </summary>
        Public Sub New()
            'Código
            Código = Cadena_Vacía

            'Rubro
            Rubro = New Database.Módulos.Bancos.Configuración.Rubros.Registro

            'NombreFiscal
            NombreFiscal = Cadena_Vacía
            'NombreComercial
            NombreComercial = Cadena_Vacía

            'Domicilio
            Domicilio = New Domicilio

            'Teléfono1
            Teléfono1 = Cadena_Vacía
            'Teléfono2
            Teléfono2 = Cadena_Vacía

            'RFC
            RFC = Cadena_Vacía

            'DíasDeCrédito
            DíasDeCrédito = 0
            'Comentarios
            Comentarios = Cadena_Vacía

            'Tipo
            Tipo = New Database.Módulos.Compras.Configuración.Tipos.Registro
            'Giro
            Giro = New Database.Módulos.Compras.Configuración.Giros.Registro
        End Sub
#End Region

#Region "Propiedades"
        ''' <summary>
        ''' Baseline compared field by field in GetSentenciaUpdate; it is Nothing on a new instance,
        ''' so GetSentenciaUpdate and UpdateRecord need a prior FillRecord, AddRecord or
        ''' InicializaRegistro call.
        ''' </summary>
        Public Property RegistroOriginal As Registro
#End Region

#Region "Eventos"
        '-- EstatusChanged --
        Public Event EstatusChanged(Estatus As String)
#End Region

#Region "Funciones y Rutinas"
        ''' <summary>
        ''' Destino is ByRef and is replaced with a fresh Registro, so the caller's variable ends up
        ''' pointing at a new copy rather than at the object it held before; scalar fields are
        ''' assigned directly.
        ''' </summary>
        Public Overloads Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro

            With Destino
                .Código = Código
                ' Nested records are not assigned; each one's own Clonar is given the matching
                ' member on Destino to fill.
                Rubro.Clonar(.Rubro)
                .NombreFiscal = NombreFiscal
                .NombreComercial = NombreComercial
                Domicilio.Clonar(.Domicilio)
                .Teléfono1 = Teléfono1
                .Teléfono2 = Teléfono2
                .RFC = RFC
                .DíasDeCrédito = DíasDeCrédito
                .Comentarios = Comentarios
                Tipo.Clonar(.Tipo)
                Giro.Clonar(.Giro)
            End With
        End Sub

        '-- InicializaRegistro --
        Public Sub InicializaRegistro()
            ' Passing the property ByRef lets Visual Basic write the new copy back into
            ' RegistroOriginal, so after this call the snapshot equals the current fields and
            ' GetSentenciaUpdate sees no change until a field is edited.
            Clonar(RegistroOriginal)
        End Sub

        '-- FindRecord --
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
            ' Builds the 20-column layout of the search grid, one Columna per field in the same
            ' order as the aliases in GetSentenciaSelectForFindRecord; text columns are
            ' left-aligned, while credit days and balance are right-aligned with numeric formats.
            ' Comentarios is not shown.
            GetColumnasForFindRecord = New List(Of Columna) From
                {
                {New Columna With {.Texto = CódigoForFindRecord, .Campo = CódigoTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = RubroForFindRecord, .Campo = RubroTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = NombreFiscalForFindRecord, .Campo = NombreFiscalTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = NombreComercialForFindRecord, .Campo = NombreComercialTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = CallleDomicilioForFindRecord, .Campo = CalleTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = NúmeroExteriorDomicilioForFindRecord, .Campo = NúmeroExteriorTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = NúmeroInteriorDomicilioForFindRecord, .Campo = NúmeroInteriorTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = ColoniaDomicilioForFindRecord, .Campo = ColoniaTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = CódigoPostalDomicilioForFindRecord, .Campo = CódigoPostalTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = CiudadDomicilioForFindRecord, .Campo = CiudadTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = MunicipioDomicilioForFindRecord, .Campo = MunicipioTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = EstadoDomicilioForFindRecord, .Campo = EstadoTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = PaísDomicilioForFindRecord, .Campo = PaísTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = Telefono1ForFindRecord, .Campo = Telefono1Tag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = Telefono2ForFindRecord, .Campo = Telefono2Tag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = RFCForFindRecord, .Campo = RFCTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = TipoForFindRecord, .Campo = TipoTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = GiroForFindRecord, .Campo = GiroTag, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía}},
                {New Columna With {.Texto = DíasDeCréditoForFindRecord, .Campo = DíasCréditoTag, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = FormatoCantidad0Sin_De_Cero}},
                {New Columna With {.Texto = SaldoForFindRecord, .Campo = SaldoTag, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = FormatoNÚMERO}}}
        End Function

        '-- ParamétrosMySQL --
        ''' <summary>
        ''' Añade los parámetros desde el Objeto a la instrucción MySQL
        ''' </summary>
        ''' <param name="MySqlComando"></param>
        ''' <param name="Objeto"></param>
        ''' <param name="Sufijo"></param>
        Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = Cadena_Vacía)
            ' Every value is named Tag & Sufijo, so two copies of a supplier can sit in one
            ' command as long as their suffixes differ; with the default empty suffix the names
            ' correspond to the @Tag placeholders in the insert, update and delete statements.
            With Objeto
                MySqlComando.Parameters.AddWithValue(CódigoTag & Sufijo, .Código)
                ' Only the code of the linked Rubro is stored, not its other fields; Tipo and Giro
                ' below follow the same rule.
                MySqlComando.Parameters.AddWithValue(RubroTag & Sufijo, .Rubro.Código)
                MySqlComando.Parameters.AddWithValue(NombreFiscalTag & Sufijo, .NombreFiscal)
                MySqlComando.Parameters.AddWithValue(NombreComercialTag & Sufijo, .NombreComercial)

                ' The address is stored flat in the supplier row, one parameter per address part.
                With .Domicilio
                    MySqlComando.Parameters.AddWithValue(CalleTag & Sufijo, .Calle)
                    MySqlComando.Parameters.AddWithValue(NúmeroExteriorTag & Sufijo, .NúmeroExterior)
                    MySqlComando.Parameters.AddWithValue(NúmeroInteriorTag & Sufijo, .NúmeroInterior)
                    MySqlComando.Parameters.AddWithValue(ColoniaTag & Sufijo, .Colonia)
                    MySqlComando.Parameters.AddWithValue(CódigoPostalTag & Sufijo, .CódigoPostal)
                    MySqlComando.Parameters.AddWithValue(CiudadTag & Sufijo, .Ciudad)
                    MySqlComando.Parameters.AddWithValue(MunicipioTag & Sufijo, .Municipio)
                    MySqlComando.Parameters.AddWithValue(EstadoTag & Sufijo, .Estado)
                    MySqlComando.Parameters.AddWithValue(PaísTag & Sufijo, .País)
                End With

                MySqlComando.Parameters.AddWithValue(Telefono1Tag & Sufijo, .Teléfono1)
                MySqlComando.Parameters.AddWithValue(Telefono2Tag & Sufijo, .Teléfono2)
                MySqlComando.Parameters.AddWithValue(RFCTag & Sufijo, .RFC)

                MySqlComando.Parameters.AddWithValue(DíasCréditoTag & Sufijo, .DíasDeCrédito)

                MySqlComando.Parameters.AddWithValue(ComentariosTag & Sufijo, .Comentarios)

                MySqlComando.Parameters.AddWithValue(TipoTag & Sufijo, .Tipo.Código)
                MySqlComando.Parameters.AddWithValue(GiroTag & Sufijo, .Giro.Código)
            End With
        End Sub

        '-- GetSentenciaSelect --
        ''' <summary>
        ''' Obtiene la sentencia SELECT para los parámetros especificados.
        ''' </summary>
        Public Shared Overloads Function GetSentenciaSelect(Optional ListaCampos As String =
            "cpro_cod,cpro_rub,cpro_nom_fis,cpro_nom_com,cpro_cal,cpro_num_ext,cpro_num_int,cpro_col,cpro_cp,cpro_ciu,cpro_mun,cpro_est,cpro_pai,cpro_tel1,cpro_tel2,cpro_rfc,cpro_dia_cre,cpro_com,cpro_tip,cpro_gir",
            Optional Parámetros As Parámetros = Nothing) As String

            ' The default field list holds the 20 supplier columns; Parámetros, such as the
            ' ordering and row count set by GetSiguienteCódigo, go to the shared builder together
            ' with the SELECT and FROM text.
            Return Core.Database.Funciones.GetSentenciaSelect($"{Cs.Select}{ListaCampos}{Cs.From_Proveedores}", Parámetros, ServidoresEnum.MySql, True)
        End Function

        Public Shared Overloads Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String =
        "cpro_cod AS Código,bcr_nom AS Rubro,cpro_nom_fis AS NombreFiscal,cpro_nom_com AS NombreComercial,cpro_cal AS Calle,cpro_num_ext AS NúmeroExterior,cpro_num_int AS NúmeroInterior,cpro_col AS Colonia,cpro_cp AS CódigoPostal,cpro_ciu AS Ciudad,cpro_mun AS Municipio,cpro_est AS Estado,cpro_pai AS País,cpro_tel1 AS Teléfono1,cpro_tel2 AS Teléfono2,cpro_rfc AS RFC,cct_nom AS Tipo,ccg_nom AS Giro,cpro_dia_cre AS DíasDeCrédito,IFNULL(csal_sal,0) AS Saldo",
        Optional Parámetros As Parámetros = Nothing) As String

            ' The working branch's code is placed between the FROM text and the ON clause, so the
            ' balance joined in belongs to EstructuraGlobal.SucursalDeTrabajo; IFNULL turns a
            ' missing balance into 0, and Rubro, Tipo and Giro are selected as names (bcr_nom,
            ' cct_nom, ccg_nom) rather than codes.
            Return Core.Database.Funciones.GetSentenciaSelect($"{Cs.Select}{ListaCamposForFindRecord}{Cs.From_Proveedores_Saldos}{EstructuraGlobal.SucursalDeTrabajo.Código}{Cs.ClausulaOn}", Parámetros, ServidoresEnum.MySql, True)
        End Function

        Public Shared Overloads Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing,
                                                              Optional SaldoDeLaSucursalDeTrabajo As Boolean = True) As String

            ' Report rows carry the code and a running number kept in the MySQL user variable
            ' @NúmeroTag, which grows by 1 per row. They also carry the code again as cpro_cod25,
            ' text joining the fiscal and trade names, one concatenated address column, the two
            ' phones and RFC. When SaldoDeLaSucursalDeTrabajo is True, the working branch's
            ' balance expression is added; when False, that part is the empty string. Rows are
            ' ordered by Cs.Código_Orden_Reporte.
            Return Core.Database.Funciones.GetSentenciaSelect($"{Cs.Select}{CódigoTag},@{NúmeroTag}:={NúmeroTag}+1,{CódigoTag} AS cpro_cod25,{Cs.Concat}'{Cs.Space2 & Cs.GuiónMedio}',{NombreFiscalTag},{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{NombreComercialTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',',{Cs.Concat_WS}{Cs.Coma}{Cs.CharWhiteSpace}{Cs.Concat}{CalleTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{NúmeroExteriorTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{NúmeroInteriorTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{ColoniaTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{CódigoPostalTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{CiudadTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{MunicipioTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{EstadoTag}{Cs.Space2 & Cs.Separador_Punto_y_Coma}',{PaísTag}')',{Cs.As} cpro_dom_cal_ubi,{Telefono1Tag},{Telefono2Tag},{RFCTag}" & IIf(SaldoDeLaSucursalDeTrabajo, Cs.Saldo_Sucursal & EstructuraGlobal.SucursalDeTrabajo.Código & Cs.Cierre_Saldo_Sucursal, Cadena_Vacía) & Cs.From_Proveedores_Reporte & Cs.Order_By & Cs.Código_Orden_Reporte, Parámetros, ServidoresEnum.MySql, True)
        End Function

        '-- InsertRecord --
        Public Shared Function GetSentenciaInsert() As String
            ' Lists the 20 writable columns with a matching @Tag placeholder for each, in the same
            ' order; balance is not part of the row. Every placeholder is filled by AddParámetros
            ' with no suffix, so a column added here also needs a parameter there.
            Return $"{Cs.Insert}{Cs.Into}{ProveedoresTabla}(
                 {CódigoTag},{RubroTag},{NombreFiscalTag},{NombreComercialTag},
                 {CalleTag},{NúmeroExteriorTag},{NúmeroInteriorTag},{ColoniaTag},{CódigoPostalTag},{CiudadTag},{MunicipioTag},{EstadoTag},{PaísTag},{Telefono1Tag},{Telefono2Tag},
                 {RFCTag},{DíasCréditoTag},{ComentariosTag},
                 {TipoTag},{GiroTag}
                ){Cs.Values}(
                 @{CódigoTag},@{RubroTag},@{NombreFiscalTag},@{NombreComercialTag},
                 @{CalleTag},@{NúmeroExteriorTag},@{NúmeroInteriorTag},@{ColoniaTag},@{CódigoPostalTag},@{CiudadTag},@{MunicipioTag},@{EstadoTag},@{PaísTag},@{Telefono1Tag},@{Telefono2Tag},
                 @{RFCTag},@{DíasCréditoTag},@{ComentariosTag},
                 @{TipoTag},@{GiroTag}
                 );"
        End Function

        '-- DeleteRecord --
        Public Shared Function GetSentenciaDelete() As String
            ' Deletes by code alone; of the bound parameters only @CódigoTag appears in this text.
            Return $"{Cs.Delete}{Cs.From_Proveedores}{Cs.WHERE}{CódigoTag} = @{CódigoTag};"
        End Function

        '-- UpdateRecord --
        Public Function GetSentenciaUpdate() As String
            ' Returns the empty string when no field differs from RegistroOriginal; UpdateRecord
            ' takes that as nothing to write and rolls back without running a command.
            Dim SentenciaUpdate As String = Cadena_Vacía

            ' Nested records are compared by code only and the address part by part, matching what
            ' AddParámetros stores.
            If Código <> RegistroOriginal.Código OrElse
                Rubro.Código <> RegistroOriginal.Rubro.Código OrElse
                NombreFiscal <> RegistroOriginal.NombreFiscal OrElse
                NombreComercial <> RegistroOriginal.NombreComercial OrElse
                Domicilio.Calle <> RegistroOriginal.Domicilio.Calle OrElse
                Domicilio.NúmeroExterior <> RegistroOriginal.Domicilio.NúmeroExterior OrElse
                Domicilio.NúmeroInterior <> RegistroOriginal.Domicilio.NúmeroInterior OrElse
                Domicilio.Colonia <> RegistroOriginal.Domicilio.Colonia OrElse
                Domicilio.CódigoPostal <> RegistroOriginal.Domicilio.CódigoPostal OrElse
                Domicilio.Ciudad <> RegistroOriginal.Domicilio.Ciudad OrElse
                Domicilio.Municipio <> RegistroOriginal.Domicilio.Municipio OrElse
                Domicilio.Estado <> RegistroOriginal.Domicilio.Estado OrElse
                Domicilio.País <> RegistroOriginal.Domicilio.País OrElse
                Teléfono1 <> RegistroOriginal.Teléfono1 OrElse
                Teléfono2 <> RegistroOriginal.Teléfono2 OrElse
                RFC <> RegistroOriginal.RFC OrElse
                DíasDeCrédito <> RegistroOriginal.DíasDeCrédito OrElse
                Comentarios <> RegistroOriginal.Comentarios OrElse
                Tipo.Código <> RegistroOriginal.Tipo.Código OrElse
                Giro.Código <> RegistroOriginal.Giro.Código Then

                ' One column = @column piece is appended per changed field, in a fixed order. For
                ' example, if only Teléfono1 and RFC differ, the SET list holds the Telefono1Tag
                ' piece and then the RFCTag piece. The trailing comma is trimmed, and the WHERE on
                ' CódigoTag closes the statement.
                SentenciaUpdate = $"{Cs.Update}{ProveedoresTabla} {Cs.Set}"

                If Código <> RegistroOriginal.Código Then
                    SentenciaUpdate += $"{Cs.Space4}{CódigoTag}{Cs.OpEq}@{CódigoTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Rubro.Código <> RegistroOriginal.Rubro.Código Then
                    SentenciaUpdate += $"{Cs.Space4}{RubroTag}{Cs.OpEq}@{RubroTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If NombreFiscal <> RegistroOriginal.NombreFiscal Then
                    SentenciaUpdate += $"{Cs.Space4}{NombreFiscalTag}{Cs.OpEq}@{NombreFiscalTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If NombreComercial <> RegistroOriginal.NombreComercial Then
                    SentenciaUpdate += $"{Cs.Space4}{NombreComercialTag}{Cs.OpEq}@{NombreComercialTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.Calle <> RegistroOriginal.Domicilio.Calle Then
                    SentenciaUpdate += $"{Cs.Space4}{CalleTag}{Cs.OpEq}@{CalleTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.NúmeroExterior <> RegistroOriginal.Domicilio.NúmeroExterior Then
                    SentenciaUpdate += $"{Cs.Space4}{NúmeroExteriorTag}{Cs.OpEq}@{NúmeroExteriorTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.NúmeroInterior <> RegistroOriginal.Domicilio.NúmeroInterior Then
                    SentenciaUpdate += $"{Cs.Space4}{NúmeroInteriorTag}{Cs.OpEq}@{NúmeroInteriorTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.Colonia <> RegistroOriginal.Domicilio.Colonia Then
                    SentenciaUpdate += $"{Cs.Space4}{ColoniaTag}{Cs.OpEq}@{ColoniaTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.CódigoPostal <> RegistroOriginal.Domicilio.CódigoPostal Then
                    SentenciaUpdate += $"{Cs.Space4}{CódigoPostalTag}{Cs.OpEq}@{CódigoPostalTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.Ciudad <> RegistroOriginal.Domicilio.Ciudad Then
                    SentenciaUpdate += $"{Cs.Space4}{CiudadTag}{Cs.OpEq}@{CiudadTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.Municipio <> RegistroOriginal.Domicilio.Municipio Then
                    SentenciaUpdate += $"{Cs.Space4}{MunicipioTag}{Cs.OpEq}@{MunicipioTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.Estado <> RegistroOriginal.Domicilio.Estado Then
                    SentenciaUpdate += $"{Cs.Space4}{EstadoTag}{Cs.OpEq}@{EstadoTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Domicilio.País <> RegistroOriginal.Domicilio.País Then
                    SentenciaUpdate += $"{Cs.Space4}{PaísTag}{Cs.OpEq}@{PaísTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Teléfono1 <> RegistroOriginal.Teléfono1 Then
                    SentenciaUpdate += $"{Cs.Space4}{Telefono1Tag}{Cs.OpEq}@{Telefono1Tag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Teléfono2 <> RegistroOriginal.Teléfono2 Then
                    SentenciaUpdate += $"{Cs.Space4}{Telefono2Tag}{Cs.OpEq}@{Telefono2Tag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If RFC <> RegistroOriginal.RFC Then
                    SentenciaUpdate += $"{Cs.Space4}{RFCTag}{Cs.OpEq}@{RFCTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If DíasDeCrédito <> RegistroOriginal.DíasDeCrédito Then
                    SentenciaUpdate += $"{Cs.Space4}{DíasCréditoTag}{Cs.OpEq}@{DíasCréditoTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Comentarios <> RegistroOriginal.Comentarios Then
                    SentenciaUpdate += $"{Cs.Space4}{ComentariosTag}{Cs.OpEq}@{ComentariosTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Tipo.Código <> RegistroOriginal.Tipo.Código Then
                    SentenciaUpdate += $"{Cs.Space4}{TipoTag}{Cs.OpEq}@{TipoTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If

                If Giro.Código <> RegistroOriginal.Giro.Código Then
                    SentenciaUpdate += $"{Cs.Space4}{GiroTag}{Cs.OpEq}@{GiroTag}{Cs.Coma}{Cs.CharWhiteSpace}"
                End If


                ' Each piece ends in ", ": the trailing space and comma of the last one are dropped.
                SentenciaUpdate = SentenciaUpdate.TrimEnd().TrimEnd(","c)

                ' The row is chosen with @CódigoTag, which AddParámetros binds from the current
                ' record, the one without a suffix.
                SentenciaUpdate += $"{Cs.WHERE}{CódigoTag}{Cs.OpEq}@{CódigoTag}{Cs.PuntoYComa}"
            End If

            Return SentenciaUpdate
        End Function

        '-- FillRecord --
        ''' <summary>
        ''' Llena el registro actual.
        ''' </summary>
        ''' <param name="Parámetros"></param>
        ''' <returns>Un valor integer que se utiliza para determinar el número de registros que se obtuvieron</returns>
        Public Overloads Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
            ' Status goes out before the query, on failure, and as an empty string once all rows
            ' are read; after an exception no empty-string event is raised because the exception
            ' is rethrown first.
            RaiseEvent EstatusChanged(EventosMensajes.IniciarLLenadoRegistros)

            Dim Registros = 0

            Dim Sentencia As String
            ' LímiteConsultasSELECT is passed as the first argument, in place of the default field
            ' list.
            Sentencia = GetSentenciaSelect(LímiteConsultasSELECT, Parámetros)

            Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                MySqlComando As New MySqlCommand(Sentencia, MySqlConexión),
                MySqlDataReader As MySqlDataReader = Nothing
            ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)

            Try
                MySqlConexión.Open()

                ' CloseConnection makes closing the reader close the connection as well; the
                ' Finally block still disposes both.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Each row overwrites the same fields, so with several rows the record ends up
                ' holding the last one, and the number of rows read is returned.
                While MySqlDataReader.Read
                    'FillRecord
                    FillRecordFromDataReader(MySqlDataReader)

                    ' The snapshot is retaken after every row, so RegistroOriginal matches what
                    ' was last loaded and can serve as GetSentenciaUpdate's baseline.
                    InicializaRegistro()

                    Registros = Registros + 1
                End While
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)

                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)

                Throw ex
            Finally
                ' The reader, command and connection are released in that order whether the read
                ' succeeded or failed.
                If MySqlDataReader IsNot Nothing Then
                    MySqlDataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If

            End Try

            RaiseEvent EstatusChanged(Cadena_Vacía)

            Return Registros
        End Function

        ''' <summary>
        ''' Columns are read by their Tag names, so the SELECT used must return all of them under
        ''' those names; an absent column makes the reader indexer throw.
        ''' </summary>
        Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)

            ' NULL columns are skipped rather than assigned, so the field keeps its previous
            ' value; for example, a NULL Teléfono2 leaves the constructor's empty string, or the
            ' value from an earlier row in FillRecord.
            If Not IsDBNull(DataReader(CódigoTag)) Then Código = DataReader(CódigoTag)

            ' Rubro is handed the same reader positioned on the same row; Tipo and Giro below are
            ' handed it the same way.
            Rubro.FillRecordFromDataReader(DataReader)

            If Not IsDBNull(DataReader(NombreFiscalTag)) Then NombreFiscal = DataReader(NombreFiscalTag)
            If Not IsDBNull(DataReader(NombreComercialTag)) Then NombreComercial = DataReader(NombreComercialTag)

            With Domicilio
                If Not IsDBNull(DataReader(CalleTag)) Then .Calle = DataReader(CalleTag)
                If Not IsDBNull(DataReader(NúmeroExteriorTag)) Then .NúmeroExterior = DataReader(NúmeroExteriorTag)
                If Not IsDBNull(DataReader(NúmeroInteriorTag)) Then .NúmeroInterior = DataReader(NúmeroInteriorTag)
                If Not IsDBNull(DataReader(ColoniaTag)) Then .Colonia = DataReader(ColoniaTag)
                If Not IsDBNull(DataReader(CódigoPostalTag)) Then .CódigoPostal = DataReader(CódigoPostalTag)
                If Not IsDBNull(DataReader(CiudadTag)) Then .Ciudad = DataReader(CiudadTag)
                If Not IsDBNull(DataReader(MunicipioTag)) Then .Municipio = DataReader(MunicipioTag)
                If Not IsDBNull(DataReader(EstadoTag)) Then .Estado = DataReader(EstadoTag)
                If Not IsDBNull(DataReader(PaísTag)) Then .País = DataReader(PaísTag)
            End With

            If Not IsDBNull(DataReader(Telefono1Tag)) Then Teléfono1 = DataReader(Telefono1Tag)
            If Not IsDBNull(DataReader(Telefono2Tag)) Then Teléfono2 = DataReader(Telefono2Tag)

            If Not IsDBNull(DataReader(RFCTag)) Then RFC = DataReader(RFCTag)

            ' The stored value goes through CInt, so a stored 30 becomes 30 days, and a value
            ' outside the Integer range throws.
            If Not IsDBNull(DataReader(DíasCréditoTag)) Then DíasDeCrédito = CInt(DataReader(DíasCréditoTag))

            If Not IsDBNull(DataReader(ComentariosTag)) Then Comentarios = DataReader(ComentariosTag)

            Tipo.FillRecordFromDataReader(DataReader)

            Giro.FillRecordFromDataReader(DataReader)

        End Sub

        '-- AddRecord --
        Public Function AddRecord() As Integer
            ' Runs the insert inside a transaction, commits and then retakes the snapshot; the
            ' returned count is what ExecuteNonQuery reports, 1 for the single inserted row.
            RaiseEvent EstatusChanged(IniciandoAlta)

            Dim Registros As Integer = 0
            Dim Sentencia As String = Cadena_Vacía

            ' The command is created while Sentencia is still empty; its text is set once the
            ' INSERT has been built.
            Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                MySqlTransacción As MySqlTransaction = Nothing,
                MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            Try
                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaInsert()

                If Sentencia = Cadena_Vacía Then
                    'Rollback
                    MySqlTransacción.Rollback()
                Else
                    MySqlComando.CommandText = Sentencia

                    ' Parameters are cleared before binding so only this record's values are on
                    ' the command.
                    MySqlComando.Parameters.Clear()

                    'Parámetros
                    AddParámetros(MySqlComando, Me)

                    Registros = MySqlComando.ExecuteNonQuery()

                    ' The commit comes before InicializaRegistro, so the snapshot is retaken only
                    ' once the row is stored.
                    MySqlTransacción.Commit()

                    'InicializaRegistro
                    InicializaRegistro()
                End If
            Catch ex As MySqlException
                ' Rollback runs only if the transaction was started, because a failure in Open
                ' leaves it Nothing; the exception is then rethrown, so the final empty status and
                ' the return are skipped.
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(ErrorAlAgregar)

                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(ErrorAlAgregar)

                Throw ex
            Finally
                ' The command, transaction and connection are disposed in every outcome.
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

            RaiseEvent EstatusChanged(Cadena_Vacía)

            'Devuelve el número de registros afectados
            Return Registros
        End Function

        '-- UpdateRecord --
        Public Function UpdateRecord() As Integer
            ' Follows the same flow as AddRecord, but the statement comes from GetSentenciaUpdate
            ' and holds only the changed columns.
            RaiseEvent EstatusChanged(IniciandoCambios)

            Dim Registros As Integer = 0

            Dim Sentencia As String
            Sentencia = Cadena_Vacía

            Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                MySqlTransacción As MySqlTransaction = Nothing,
                MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaUpdate()

                ' Empty text means no field differs, so the transaction is rolled back and 0 is
                ' returned without touching the table.
                If Sentencia = Cadena_Vacía Then
                    'Rollback
                    MySqlTransacción.Rollback()
                Else
                    MySqlComando.CommandText = Sentencia

                    MySqlComando.Parameters.Clear()

                    'Parámetros
                    AddParámetros(MySqlComando, Me.RegistroOriginal, "¦")
                    ' The snapshot is bound with the ¦ suffix and the current values without one,
                    ' so both sets sit on the command under distinct names; the placeholders
                    ' written by GetSentenciaUpdate use the unsuffixed names.
                    AddParámetros(MySqlComando, Me)

                    Registros = MySqlComando.ExecuteNonQuery()

                    ' The commit comes before the snapshot is retaken, so after success the record
                    ' counts as unchanged until it is edited again.
                    MySqlTransacción.Commit()

                    'InicializaRegistro
                    InicializaRegistro()
                End If
            Catch ex As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(ErrorAlAgregar)

                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(ErrorAlAgregar)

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

            RaiseEvent EstatusChanged(Cadena_Vacía)

            'Devuelve el número de registros afectados
            Return Registros
        End Function

        '-- DeleteRecord --
        Public Function DeleteRecord() As Integer
            ' Deletes the row whose code is this record's Código inside a transaction and returns
            ' the count from ExecuteNonQuery, which is 0 when no row has that code.
            RaiseEvent EstatusChanged(IniciandoEliminación)

            Dim Registros As Integer = 0

            Dim Sentencia As String
            Sentencia = GetSentenciaDelete()

            If Sentencia <> Cadena_Vacía Then
                Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                    MySqlTransacción As MySqlTransaction = Nothing,
                    MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                ' Unlike AddRecord and UpdateRecord, parameters are bound before the connection
                ' opens; every field is bound, though the statement reads only the code.
                MySqlComando.Parameters.Clear()

                'Parámetros
                AddParámetros(MySqlComando, Me)

                Try
                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction

                    'ExecuteNonQuery
                    Registros = MySqlComando.ExecuteNonQuery()

                    ' The snapshot is not retaken after the delete; the object keeps its field
                    ' values.
                    MySqlTransacción.Commit()
                Catch ex As MySqlException
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If

                    RaiseEvent EstatusChanged(ErrorAlEliminar)

                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If

                    RaiseEvent EstatusChanged(ErrorAlEliminar)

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

            ' Reached only when no exception escaped, since each catch block rethrows.
            RaiseEvent EstatusChanged(Cadena_Vacía)

            'Devuelve el número de registros afectados
            Return Registros
        End Function

#End Region

    End Class

End Namespace
