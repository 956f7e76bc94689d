Namespace Database.Módulos.Generales.Sucursales

  Partial Public Class Registro

    ''' <summary>
    ''' Names Registro builds the branch statements from (table gensuc, Estructura.ListaCampos):
    ''' column names (nc_, nac_, dc_, uc_), parameter names (p_, the column name), SET fragments of
    ''' UPDATE (u*, each ending in one comma), captions of the search columns, SQL pieces and status texts.
    ''' </summary>
    Private Const p_cod As String = "gsuc_cod"
    Private Const p_nom As String = "gsuc_nom"
    Private Const p_cal As String = "gsuc_cal"
    Private Const p_num_ext As String = "gsuc_num_ext"
    Private Const p_num_int As String = "gsuc_num_int"
    Private Const p_col As String = "gsuc_col"
    Private Const p_cp As String = "gsuc_cp"
    Private Const p_ciu As String = "gsuc_ciu"
    Private Const p_mun As String = "gsuc_mun"
    Private Const p_est As String = "gsuc_est"
    Private Const p_pai As String = "gsuc_pai"
    Private Const p_tel1 As String = "gsuc_tel1"
    Private Const p_tel2 As String = "gsuc_tel2"
    Private Const nac_cli_app As String = "gsuc_app_cli"
    Private Const nc_cod As String = "gsuc_cod"
    Private Const nac_cli_fac As String = "gsuc_nom"
    Private Const nac_cli_apps As String = "gsuc_app_cli"
    Private Const dc_cal As String = "gsuc_cal"
    Private Const dc_num_ext As String = "gsuc_num_ext"
    Private Const dc_num_int As String = "gsuc_num_int"
    Private Const dc_col As String = "gsuc_col"
    Private Const dc_cp As String = "gsuc_cp"
    Private Const dc_ciu As String = "gsuc_ciu"
    Private Const dc_mun As String = "gsuc_mun"
    Private Const dc_est As String = "gsuc_est"
    Private Const dc_pai As String = "gsuc_pai"
    Private Const uc_t1 As String = "gsuc_tel1"
    Private Const uc_t2 As String = "gsuc_tel2"
    Private Const uc_cod As String = "gsuc_cod=@gsuc_cod,"
    Private Const unc_nom As String = "gsuc_nom=@gsuc_nom,"
    Private Const udc_cal As String = "gsuc_cal=@gsuc_cal,"
    Private Const udc_num_ext As String = "gsuc_num_ext=@gsuc_num_ext,"
    Private Const udc_num_int As String = "gsuc_num_int=@gsuc_num_int,"
    Private Const udc_col As String = "gsuc_col=@gsuc_col,"
    Private Const unc_cp As String = "gsuc_cp=@gsuc_cp,"
    Private Const udc_ciu As String = "gsuc_ciu=@gsuc_ciu,"
    Private Const udc_mun As String = "gsuc_mun=@gsuc_mun,"
    Private Const udc_est As String = "gsuc_est=@gsuc_est,"
    Private Const udc_pai As String = "gsuc_pai=@gsuc_pai,"
    Private Const uuc_t1 As String = "gsuc_tel1=@gsuc_tel1,"
    Private Const uuc_t2 As String = "gsuc_tel2=@gsuc_tel2,"
    Private Const upc_app_cli As String = "gsuc_app_cli=@gsuc_app_cli,"
    ''' <summary>
    ''' UpdateRecord binds the as-loaded copy a second time under this suffix, so each of its
    ''' parameter names ends in _Original. For example, p_cod then becomes gsuc_cod_Original.
    ''' </summary>
    Private Const prioriginal As String = "_Original"
    Private Const souc_id As String = " WHERE gsuc_cod=@gsuc_cod" & prioriginal
    ''' <summary>
    ''' tla and tlb wrap a column list, giving SELECT list FROM table. Both GetSentenciaSelect and
    ''' GetSentenciaSelectForFindRecord build their statements this way.
    ''' </summary>
    Private Const tla As String = "SELECT "
    Private Const tlb As String = " FROM " & Estructura.TableName
    ''' <summary>
    ''' The report statement is fixed at compile time, so callers can only add Parámetros to it and
    ''' cannot change its column list.
    ''' </summary>
    Private Const tf As String = "SELECT " & Estructura.ListaCamposForReports & " FROM " & Estructura.TableName
    ''' <summary>
    ''' It names the same fourteen columns, in the same order, that AddParámetros binds. A column
    ''' added to one must be added to the other.
    ''' </summary>
    Private Const ti As String = "INSERT INTO " & Estructura.TableName & " (gsuc_cod,gsuc_nom,gsuc_cal,gsuc_num_ext,gsuc_num_int,gsuc_col,gsuc_cp,gsuc_ciu,gsuc_mun,gsuc_est,gsuc_pai,gsuc_tel1,gsuc_tel2,gsuc_app_cli) VALUES (@gsuc_cod,@gsuc_nom,@gsuc_cal,@gsuc_num_ext,@gsuc_num_int,@gsuc_col,@gsuc_cp,@gsuc_ciu,@gsuc_mun,@gsuc_est,@gsuc_pai,@gsuc_tel1,@gsuc_tel2,@gsuc_app_cli)"
    Private Const td As String = "DELETE FROM " & Estructura.TableName & " WHERE gsuc_cod=@gsuc_cod"
    ''' <summary>
    ''' GetSentenciaUpdate appends the changed SET fragments to this start. It then removes their
    ''' last comma and adds souc_id.
    ''' </summary>
    Private Const tu As String = "UPDATE " & Estructura.TableName & " SET "
    ''' <summary>
    ''' GetSiguienteCódigo reads a single row in this order, which is the row with the greatest
    ''' stored code. That code is the value it passes to Folios.GetSiguienteFolio.
    ''' </summary>
    Private Const ordencódigo As String = "gsuc_cod DESC"
    ''' <summary>
    ''' These thirteen captions head the columns built by GetColumnasForFindRecord, in the same
    ''' order.
    ''' </summary>
    Private Const Código_Texto As String = "Código"
    Private Const Nombre_Texto As String = "Nombre"
    Private Const Calle_Texto As String = "Calle"
    Private Const NúmeroExterior_Texto As String = "NúmeroExterior"
    Private Const NúmeroInterior_Texto As String = "NúmeroInterior"
    Private Const Colonia_Texto As String = "Colonia"
    Private Const CódigoPostal_Texto As String = "CódigoPostal"
    Private Const Ciudad_Texto As String = "Ciudad"
    Private Const Municipio_Texto As String = "Municipio"
    Private Const Estado_Texto As String = "Estado"
    Private Const País_Texto As String = "País"
    Private Const Teléfono1_Texto As String = "Teléfono1"
    Private Const Teléfono2_Texto As String = "Teléfono2"
    ''' <summary>
    ''' The format applied only to the postal-code column.
    ''' </summary>
    Private Const Texto5 As String = "00000"
    ''' <summary>
    ''' These status texts are raised through EstatusChanged when a load, insert, update or delete
    ''' starts. errorapp is raised just before the exception is rethrown.
    ''' </summary>
    Private Const mensajecargando As String = "Cargando sucursal..."
    Private Const esguardando As String = "Guardando sucursal..."
    Private Const esactualizando As String = "Actualizando sucursal..."
    Private Const aseliminando As String = "Eliminando sucursal..."
    Private Const errorapp As String = "Error"

  End Class

End Namespace
