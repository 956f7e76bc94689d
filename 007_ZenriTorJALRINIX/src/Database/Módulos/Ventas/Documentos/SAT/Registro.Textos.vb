Namespace Database.Módulos.Ventas.Documentos.SAT

    ''' <summary>
    ''' Ventas (007 "Ventas documentos"): columnas (vsat_*), parámetros (@vsat_*), sentencias y textos de
    ''' estado con que SAT.Registro y SAT.Colección trabajan sobre vensat (sql/01-esquema.sql).
    ''' Estatus_Listo es a la vez el estado final, la sentencia vacía y el sufijo de los valores actuales.
    ''' </summary>
    Friend Module SATTextos
        ''' <summary>
        ''' Constructor default for text fields, and the value AddRecord, UpdateRecord and
        ''' DeleteRecord compare a built statement against to decide whether anything runs.
        ''' </summary>
        Public Const CadenaVacía As String = ""
        Public Const CeroINT16 As Short = 0
        Public Const ENTERO_CERO As Integer = 0
        Public Const ENTERO_UNO As Integer = 1
        ''' <summary>
        ''' .NET numeric format with group separators and no decimals, applied to the Tipo
        ''' find-record column; for example 1234 displays as 1,234.
        ''' </summary>
        Public Const ENTERO As String = "#,##0"
        Public Const Estatus_Listo As String = ""
        Public Const SUFIJO_CLAVE_ORIGINAL As String = "_original"
        ''' <summary>
        ''' Colección.UpdateRecords passes this alias. Because it equals SUFIJO_CLAVE_ORIGINAL, both
        ''' update paths build the same parameter names.
        ''' </summary>
        Public Const UPDATE_ByPk As String = SUFIJO_CLAVE_ORIGINAL

        ''' <summary>
        ''' Header texts for GetColumnasForFindRecord. There is none for XML, matching that column's
        ''' absence from the find-record columns.
        ''' </summary>
        Public Const CAMPO_Sucursal As String = "Sucursal"
        Public Const CAMPO_Tipo As String = "Tipo"
        Public Const CAMPO_Folio As String = "Folio"
        Public Const CAMPO_Cadena As String = "Cadena original"
        Public Const CAMPO_UUID As String = "UUID"
        Public Const CAMPO_FechaTimbrado As String = "Fecha de timbrado"
        Public Const CAMPO_Certificado As String = "Certificado"
        Public Const CAMPO_CertificadoSAT As String = "Certificado SAT"
        Public Const CAMPO_Sello As String = "Sello"
        Public Const CAMPO_SelloSAT As String = "Sello SAT"

        ''' <summary>
        ''' FillRecordFromDataReader reads by these names, so any select list it consumes must
        ''' return them unaliased.
        ''' </summary>
        Public Const SAT_COLUMNA_Sucursal As String = "vsat_suc"
        Public Const SAT_COLUMNA_Tipo As String = "vsat_tip"
        Public Const SAT_COLUMNA_Folio As String = "vsat_fol"
        Public Const SAT_COLUMNA_Cadena As String = "vsat_cad"
        Public Const SAT_COLUMNA_UUID As String = "vsat_uuid"
        Public Const SAT_COLUMNA_FechaTimbrado As String = "vsat_fch"
        Public Const SAT_COLUMNA_Certificado As String = "vsat_cer"
        Public Const SAT_COLUMNA_CertificadoSAT As String = "vsat_cer_sat"
        Public Const SAT_COLUMNA_Sello As String = "vsat_sel"
        Public Const SAT_COLUMNA_SelloSAT As String = "vsat_sel_sat"
        Public Const SAT_COLUMNA_XML As String = "vsat_xml"

        ''' <summary>
        ''' AddParámetros adds all eleven names, plus any suffix, even when a statement uses only
        ''' some of them, such as DELETE with three.
        ''' </summary>
        Public Const SAT_PARAMETRO_Sucursal As String = "@vsat_suc"
        Public Const SAT_PARAMETRO_Tipo As String = "@vsat_tip"
        Public Const SAT_PARAMETRO_Folio As String = "@vsat_fol"
        Public Const SAT_PARAMETRO_Cadena As String = "@vsat_cad"
        Public Const SAT_PARAMETRO_UUID As String = "@vsat_uuid"
        Public Const SAT_PARAMETRO_FechaTimbrado As String = "@vsat_fch"
        Public Const SAT_PARAMETRO_Certificado As String = "@vsat_cer"
        Public Const SAT_PARAMETRO_CertificadoSAT As String = "@vsat_cer_sat"
        Public Const SAT_PARAMETRO_Sello As String = "@vsat_sel"
        Public Const SAT_PARAMETRO_SelloSAT As String = "@vsat_sel_sat"
        Public Const SAT_PARAMETRO_XML As String = "@vsat_xml"

        ''' <summary>
        ''' The field list goes between these two pieces, giving "SELECT list FROM vensat". The
        ''' trailing and leading spaces keep the words apart.
        ''' </summary>
        Public Const SENTENCIA_SELECT_SAT As String = "SELECT "
        Public Const SENTENCIA_FROM_SAT As String = " FROM vensat"
        ''' <summary>
        ''' Prefixes the key aliases with SAT_. The remaining fields come from
        ''' Estructura.ListaCamposForReports, which must itself be a constant for this Const to
        ''' compile.
        ''' </summary>
        Public Const SENTENCIA_SELECTFORREPORTS_SAT As String = "SELECT vsat_suc AS SAT_Sucursal,vsat_tip AS SAT_Tipo,vsat_fol AS SAT_Folio," & Estructura.ListaCamposForReports & " FROM vensat"
        ''' <summary>
        ''' Columns and parameters follow the same order as AddParámetros. AddRecord adds them
        ''' without a suffix, so the names match.
        ''' </summary>
        Public Const SENTENCIA_INSERT_SAT As String = "INSERT INTO vensat (vsat_suc,vsat_tip,vsat_fol,vsat_cad,vsat_uuid,vsat_fch,vsat_cer,vsat_cer_sat,vsat_sel,vsat_sel_sat,vsat_xml) VALUES (@vsat_suc,@vsat_tip,@vsat_fol,@vsat_cad,@vsat_uuid,@vsat_fch,@vsat_cer,@vsat_cer_sat,@vsat_sel,@vsat_sel_sat,@vsat_xml)"
        ''' <summary>
        ''' The key is the three columns, using the unsuffixed current values, which is why
        ''' DeleteRecord targets whatever the fields hold now.
        ''' </summary>
        Public Const SENTENCIA_DELETE_SAT As String = "DELETE FROM vensat WHERE vsat_suc=@vsat_suc AND vsat_tip=@vsat_tip AND vsat_fol=@vsat_fol"
        ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
        Public Const SENTENCIA_UPDATE_SAT As String = "UPDATE vensat SET "
        Public Const SENTENCIA_UPDATE_SAT_SETSUCURSAL As String = "vsat_suc=@vsat_suc,"
        Public Const SENTENCIA_UPDATE_SAT_SETTIPO As String = "vsat_tip=@vsat_tip,"
        Public Const SENTENCIA_UPDATE_SAT_SETFOLIO As String = "vsat_fol=@vsat_fol,"
        Public Const SENTENCIA_UPDATE_SAT_SETCADENA As String = "vsat_cad=@vsat_cad,"
        Public Const SENTENCIA_UPDATE_SAT_SETUUID As String = "vsat_uuid=@vsat_uuid,"
        Public Const SENTENCIA_UPDATE_SAT_SETFECHATIMBRADO As String = "vsat_fch=@vsat_fch,"
        Public Const SENTENCIA_UPDATE_SAT_SETCERTIFICADO As String = "vsat_cer=@vsat_cer,"
        Public Const SENTENCIA_UPDATE_SAT_SETCERTIFICADOSAT As String = "vsat_cer_sat=@vsat_cer_sat,"
        Public Const SENTENCIA_UPDATE_SAT_SETSELLO As String = "vsat_sel=@vsat_sel,"
        Public Const SENTENCIA_UPDATE_SAT_SETSELLOSAT As String = "vsat_sel_sat=@vsat_sel_sat,"
        Public Const SENTENCIA_UPDATE_SAT_SETXML As String = "vsat_xml=@vsat_xml,"
        Public Const SENTENCIA_UPDATE_SAT_WHERE As String = " WHERE vsat_suc=@vsat_suc" & SUFIJO_CLAVE_ORIGINAL &
                                                           " AND vsat_tip=@vsat_tip" & SUFIJO_CLAVE_ORIGINAL &
                                                           " AND vsat_fol=@vsat_fol" & SUFIJO_CLAVE_ORIGINAL

        ''' <summary>
        ''' Registro sends MENSAJE_ESTATUS_ERROR_FILLRECORD on failure in every operation, not only
        ''' while reading.
        ''' </summary>
        Public Const MENSAJE_ESTATUS_LLENANDO_REGISTRO As String = "Leyendo registro..."
        Public Const MENSAJE_ESTATUS_ERROR_FILLRECORD As String = "Error al leer el registro"
        Public Const MENSAJE_ESTATUS_AGREGANDO_REGISTRO As String = "Agregando registro..."
        Public Const MENSAJE_ESTATUS_ACTUALIZANDO_REGISTRO As String = "Actualizando registro..."
        Public Const MENSAJE_ESTATUS_ELIMINANDO_REGISTRO As String = "Eliminando registro..."
        ''' <summary>
        ''' Colección sends SAT_LeerError for failed saves and deletes as well as failed reads.
        ''' </summary>
        Public Const SAT_Leyendo As String = "Leyendo información SAT..."
        Public Const SAT_LeerError As String = "Error en la información SAT"
        Public Const SAT_Guardando As String = "Guardando información SAT..."
        Public Const SAT_Eliminando As String = "Eliminando información SAT..."
    End Module

End Namespace
