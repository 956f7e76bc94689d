Namespace Database.Módulos.PuntoDeVenta.Temporales

    ''' <summary>Columnas, sentencias y textos de estado de pvtatem (tickets en espera por caja).</summary>
    Friend Module TextosTemporales
        ''' <summary>
        ''' Blank default for each field in New; AddRecord and DeleteRecord also treat it as no
        ''' statement to run.
        ''' </summary>
        Friend Const sNada As String = ""
        ''' <summary>
        ''' FillRecordFromDataReader reads columns by these names, so aliased select lists cannot
        ''' fill a record.
        ''' </summary>
        Friend Const sCampoSucursal As String = "pvtem_suc"
        Friend Const sCampoCaja As String = "pvtem_caj"
        Friend Const sCampoNombre As String = "pvtem_nom"
        Friend Const sCampoInformación As String = "pvtem_inf"
        ''' <summary>
        ''' Must match the placeholders in sInsert and sDelete; AddParámetros appends its Sufijo to
        ''' them.
        ''' </summary>
        Friend Const sParSucursal As String = "@pvtem_suc"
        Friend Const sParCaja As String = "@pvtem_caj"
        Friend Const sParNombre As String = "@pvtem_nom"
        Friend Const sParInformación As String = "@pvtem_inf"
        Friend Const sEtiquetaSucursal As String = "Sucursal"
        Friend Const sEtiquetaCaja As String = "Caja"
        Friend Const sEtiquetaNombre As String = "Nombre"
        Friend Const sSelect As String = "SELECT "
        ''' <summary>
        ''' Leading space lets it follow a field list directly.
        ''' </summary>
        Friend Const sFrom As String = " FROM " & Estructura.TableName
        Friend Const sListaCamposForReports As String = Estructura.ListaCamposForReports
        Friend Const sInsert As String = "INSERT INTO " & Estructura.TableName & " (pvtem_suc,pvtem_caj,pvtem_nom,pvtem_inf) VALUES (@pvtem_suc,@pvtem_caj,@pvtem_nom,@pvtem_inf)"
        ''' <summary>
        ''' Rows match on branch, register and name as bound from the current fields.
        ''' </summary>
        Friend Const sDelete As String = "DELETE FROM " & Estructura.TableName & " WHERE pvtem_suc=@pvtem_suc AND pvtem_caj=@pvtem_caj AND pvtem_nom=@pvtem_nom"
        Friend Const sEstatusSelect As String = "Consultando la base de datos..."
        Friend Const sEstatusInsert As String = "Agregando registro..."
        Friend Const sEstatusDelete As String = "Borrando registro..."
        Friend Const sEstatusÉxito As String = ""
        ''' <summary>
        ''' Raised before each rethrow in FillRecord, AddRecord and DeleteRecord.
        ''' </summary>
        Friend Const sError As String = "Error al consultar la base de datos"
    End Module

End Namespace
