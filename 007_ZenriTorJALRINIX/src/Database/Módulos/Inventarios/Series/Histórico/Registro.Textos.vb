Namespace Database.Módulos.Inventarios.Series.Histórico

    ''' <summary>Textos de estado de Histórico.Registro (Mensajes de Core.Database y de Módulos no aplican aquí).</summary>
    Friend NotInheritable Class Mensajes
        ''' <summary>
        ''' Registro raises each Mensajes text through EstatusChanged at the start of FillRecord,
        ''' AddRecord, UpdateRecord or DeleteRecord. A successful run then raises an empty string,
        ''' so an empty text here would look like a cleared status.
        ''' </summary>
        Public Const LeyendoRegistro As String = "Leyendo registro..."
        Public Const GuardandoRegistroNuevo As String = "Guardando registro nuevo..."
        Public Const GuardandoRegistroExistente As String = "Guardando registro..."
        Public Const EliminandoRegistro As String = "Eliminando registro..."
        ''' <summary>
        ''' Every catch block in Registro raises ErrorGeneral before rethrowing. It stays the last
        ''' status because the clearing call is skipped.
        ''' </summary>
        Public Const ErrorGeneral As String = "Error en la base de datos"
    End Class

    ''' <summary>Textos de estado de Histórico.Colección.</summary>
    Friend NotInheritable Class AppMessages
        Public Const IMCargandoInformación As String = "Cargando información..."
        Public Const IMGuardandoInformación As String = "Guardando información..."
        Public Const IMEliminandoInformación As String = "Eliminando información..."
        Public Const TECargarInformación As String = "Error al cargar la información"
    End Class

    ''' <summary>Listas de columnas y sufijos de Histórico.Colección.</summary>
    Friend NotInheritable Class AppQueriesSQL
        Friend NotInheritable Class [Select]
            Public Const SCRecordSet As String = HistóricoTextos.Todo
            ''' <summary>
            ''' These aliases repeat the default of GetSentenciaSelectForFindRecord and the Texto
            ''' headers of GetColumnasForFindRecord; all three must change together.
            ''' </summary>
            Public Const SCFindRecordSet As String = "iserh_cod AS Código,iserh_art AS Artículo,iserh_ser AS Serie,iserh_fch AS Fecha,iserh_ori_suc AS OrigenSucursal,iserh_ori_mod AS OrigenMódulo,iserh_ori_tip AS OrigenTipo,iserh_ori_fol AS OrigenFolio,iserh_ori_esp AS OrigenEspecial,iserh_ori_ren AS OrigenRenglón,iserh_des_suc AS DestinoSucursal,iserh_des_mod AS DestinoMódulo,iserh_des_tip AS DestinoTipo,iserh_des_fol AS DestinoFolio,iserh_des_esp AS DestinoEspecial"
        End Class
        ' Texto vacío: estado final, sentencia "sin cambios" y sufijo de los valores actuales.
        Public Const EscenarioVacio As String = ""
        ''' <summary>
        ''' PrefijoOriginal holds the same text as FormatoParámetroOriginal.
        ''' </summary>
        Public Const PrefijoOriginal As String = "Original"
    End Class

    ''' <summary>Columnas y piezas SQL del histórico de series (tabla invserhis de sql/01-esquema.sql).</summary>
    Friend Module HistóricoTextos
        ''' <summary>
        ''' Each name is both the SQL column and the key FillRecordFromDataReader reads from the
        ''' DataReader, so a rename must match the table.
        ''' </summary>
        Public Const iserh_cod As String = "iserh_cod"
        Public Const iserh_art As String = "iserh_art"
        Public Const iserh_ser As String = "iserh_ser"
        Public Const iserh_fch As String = "iserh_fch"
        Public Const iserh_ori_suc As String = "iserh_ori_suc"
        Public Const iserh_ori_mod As String = "iserh_ori_mod"
        Public Const iserh_ori_tip As String = "iserh_ori_tip"
        Public Const iserh_ori_fol As String = "iserh_ori_fol"
        Public Const iserh_ori_esp As String = "iserh_ori_esp"
        Public Const iserh_ori_ren As String = "iserh_ori_ren"
        Public Const iserh_des_suc As String = "iserh_des_suc"
        Public Const iserh_des_mod As String = "iserh_des_mod"
        Public Const iserh_des_tip As String = "iserh_des_tip"
        Public Const iserh_des_fol As String = "iserh_des_fol"
        Public Const iserh_des_esp As String = "iserh_des_esp"
        Public Const Todo As String = "iserh_cod,iserh_art,iserh_ser,iserh_fch,iserh_ori_suc,iserh_ori_mod,iserh_ori_tip,iserh_ori_fol,iserh_ori_esp,iserh_ori_ren,iserh_des_suc,iserh_des_mod,iserh_des_tip,iserh_des_fol,iserh_des_esp"
        Public Const CampoCódigoComa As String = "iserh_cod,"
        ''' <summary>
        ''' Applied to the right-aligned numeric columns of the search grid.
        ''' </summary>
        Public Const NúmeroEntero As String = "#,##0"
        ''' <summary>
        ''' AddParámetros sends Fecha as text in this pattern; HH is the 24-hour clock, so no AM/PM
        ''' marker is needed.
        ''' </summary>
        Public Const FechaHoraInv As String = "yyyy-MM-dd HH:mm:ss"
        Public Const FormatoParámetroOriginal As String = "Original"
        ''' <summary>
        ''' SelectSQL and FromSQL carry their own spaces, so the pieces are concatenated without
        ''' separators.
        ''' </summary>
        Public Const SelectSQL As String = "SELECT "
        Public Const FromSQL As String = " FROM "
        Public Const TablaInvSerH As String = "invserhis"
        Public Const TablaInvSerHINSERT As String = "INSERT INTO invserhis ("
        Public Const TablaInvSerHVALUES As String = ") VALUES (@Artículo,@Serie,@Fecha,@OrigenSucursal,@OrigenMódulo,@OrigenTipo,@OrigenFolio,@OrigenEspecial,@OrigenRenglón,@DestinoSucursal,@DestinoMódulo,@DestinoTipo,@DestinoFolio,@DestinoEspecial)"
        Public Const TablaInvSerHDELETE As String = "DELETE FROM invserhis"
        Public Const TablaInvSerHUPDATE As String = "UPDATE invserhis SET "
        Public Const Igual As String = "="
        ' GetSeries: cada valor va entre comillas dobles (YSQL cierra la anterior y abre la condición siguiente).
        Public Const ArtículoCampo As String = "iserh_art="""
        Public Const SucursalCampo As String = "iserh_ori_suc="""
        Public Const MóduloCampo As String = "iserh_ori_mod="""
        Public Const TipoCampo As String = "iserh_ori_tip="""
        Public Const FolioCampo As String = "iserh_ori_fol="""
        Public Const RenglónCampo As String = "iserh_ori_ren="""
        ''' <summary>
        ''' For example, Artículo A1 and Sucursal S give iserh_art="A1" AND iserh_ori_suc="S" and so
        ''' on. Each value is escaped first with MySqlHelper.EscapeString.
        ''' </summary>
        Public Const YSQL As String = """ AND "
        ''' <summary>
        ''' Closes the last value, the renglón number, which is also quoted, like the tipo.
        ''' </summary>
        Public Const FinCondiciónSeries As String = """"
        ' Reporte: el histórico con los encabezados de inventarios, compras y ventas por folio de origen.
        Public Const CamposForReports As String = "iserh_art AS Serie_Artículo,iserh_ser AS Serie_Serie,iserh_fch AS Serie_Fecha,iserh_ori_suc AS Serie_OrigenSucursal,iserh_ori_mod AS Serie_OrigenMódulo,iserh_ori_tip AS Serie_OrigenTipo,iserh_ori_fol AS Serie_OrigenFolio,iserh_des_suc AS Serie_DestinoSucursal,iserh_des_mod AS Serie_DestinoMódulo,iserh_des_tip AS Serie_DestinoTipo,iserh_des_fol AS Serie_DestinoFolio"
        Public Const InnerJoin As String = " LEFT JOIN "
        Public Const [On] As String = " ON "
        Public Const TablaEncInv As String = "doc"
        Public Const TablaEncCom As String = "doc"
        Public Const TablaEncVen As String = "doc"
        Public Const TablaEncInvPuntoFolio As String = "TablaEncInvPuntoFolio"
        Public Const TablaEncComPuntoFolio As String = "TablaEncComPuntoFolio"
        Public Const TablaEncVenPuntoFolio As String = "TablaEncVenPuntoFolio"
        ''' <summary>
        ''' Qualified with the table name so it names the outer row in each ON condition and inside
        ''' the union subselects.
        ''' </summary>
        Public Const TablaInvSerHPuntoOrigenFolio As String = "invserhis.iserh_ori_fol"
        Public Const ParentesisAbierto As String = "("
        Public Const ParentesisCerrado As String = ")"
        Public Const SubSelect As String = "SELECT * FROM "
        Public Const CampoFolio As String = "CampoFolio"
        Public Const IgualSQL As String = "="
        ''' <summary>
        ''' UnionSQL joins the three subselects built in GetSentenciaSelectForReports; ComaSQL
        ''' separates 3 and 4 there.
        ''' </summary>
        Public Const UnionSQL As String = " UNION "
        Public Const ComaSQL As String = ","
        ''' <summary>
        ''' In the report statement this is followed by 3, ComaSQL, 4, ParentesisCerrado and then
        ''' one of the aliases below.
        ''' </summary>
        Public Const TablaEncVenWhereTipoIn As String = "TablaEncVenWhereTipoIn"
        ''' <summary>
        ''' Each alias starts with a space, so it attaches directly after the preceding table name
        ''' or parenthesis.
        ''' </summary>
        Public Const AliasFolio As String = " AliasFolio"
        Public Const AliasCliente As String = " AliasCliente"
        Public Const AliasVendedor As String = " AliasVendedor"
        Public Const AliasPersonal As String = " AliasPersonal"
    End Module

End Namespace
