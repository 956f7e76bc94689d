' Holds the table name, the column lists used to build seller queries, and the properties that
' back one seller row. Each list also has a variant in which every column is qualified by the
' literal token [Alias] and every output name is prefixed with it. The find and report lists
' rename columns for display, the report ones adding a Vendedor_ prefix.
Namespace Database.Módulos.Ventas.Vendedores

    Public Class Estructura

        Public Const TableName As String = "venven"

        ''' <summary>
        ''' Fifteen columns in all, ending with the two application columns vven_app_suc and
        ''' vven_app_pas, which line up with SucursalParaAplicaciones and
        ''' ContraseñaParaAplicaciones.
        ''' </summary>
        Public Const ListaCampos As String = "vven_cod,vven_nom,vven_cal,vven_num_ext,vven_num_int,vven_col,vven_cp,vven_ciu,vven_mun,vven_est,vven_pai,vven_tel1,vven_tel2,vven_app_suc,vven_app_pas"
        ''' <summary>
        ''' The find and report lists stop at vven_tel2, so their thirteen columns leave out both
        ''' application columns.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "vven_cod AS Código,vven_nom AS Nombre,vven_cal AS Calle,vven_num_ext AS NúmeroExterior,vven_num_int AS NúmeroInterior,vven_col AS Colonia,vven_cp AS CódigoPostal,vven_ciu AS Ciudad,vven_mun AS Municipio,vven_est AS Estado,vven_pai AS País,vven_tel1 AS Teléfono1,vven_tel2 AS Teléfono2"
        Public Const ListaCamposForReports As String = "vven_cod AS Vendedor_Código,vven_nom AS Vendedor_Nombre,vven_cal AS Vendedor_Calle,vven_num_ext AS Vendedor_NúmeroExterior,vven_num_int AS Vendedor_NúmeroInterior,vven_col AS Vendedor_Colonia,vven_cp AS Vendedor_CódigoPostal,vven_ciu AS Vendedor_Ciudad,vven_mun AS Vendedor_Municipio,vven_est AS Vendedor_Estado,vven_pai AS Vendedor_País,vven_tel1 AS Vendedor_Teléfono1,vven_tel2 AS Vendedor_Teléfono2"

        ''' <summary>
        ''' The three alias variants keep the same columns in the same order as their plain
        ''' counterparts: the field list with both application columns, and the find and report
        ''' lists without them.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].vven_cod,[Alias].vven_nom,[Alias].vven_cal,[Alias].vven_num_ext,[Alias].vven_num_int,[Alias].vven_col,[Alias].vven_cp,[Alias].vven_ciu,[Alias].vven_mun,[Alias].vven_est,[Alias].vven_pai,[Alias].vven_tel1,[Alias].vven_tel2,[Alias].vven_app_suc,[Alias].vven_app_pas"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vven_cod AS [Alias]_Código,[Alias].vven_nom AS [Alias]_Nombre,[Alias].vven_cal AS [Alias]_Calle,[Alias].vven_num_ext AS [Alias]_NúmeroExterior,[Alias].vven_num_int AS [Alias]_NúmeroInterior,[Alias].vven_col AS [Alias]_Colonia,[Alias].vven_cp AS [Alias]_CódigoPostal,[Alias].vven_ciu AS [Alias]_Ciudad,[Alias].vven_mun AS [Alias]_Municipio,[Alias].vven_est AS [Alias]_Estado,[Alias].vven_pai AS [Alias]_País,[Alias].vven_tel1 AS [Alias]_Teléfono1,[Alias].vven_tel2 AS [Alias]_Teléfono2"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].vven_cod AS [Alias]_Vendedor_Código,[Alias].vven_nom AS [Alias]_Vendedor_Nombre,[Alias].vven_cal AS [Alias]_Vendedor_Calle,[Alias].vven_num_ext AS [Alias]_Vendedor_NúmeroExterior,[Alias].vven_num_int AS [Alias]_Vendedor_NúmeroInterior,[Alias].vven_col AS [Alias]_Vendedor_Colonia,[Alias].vven_cp AS [Alias]_Vendedor_CódigoPostal,[Alias].vven_ciu AS [Alias]_Vendedor_Ciudad,[Alias].vven_mun AS [Alias]_Vendedor_Municipio,[Alias].vven_est AS [Alias]_Vendedor_Estado,[Alias].vven_pai AS [Alias]_Vendedor_País,[Alias].vven_tel1 AS [Alias]_Vendedor_Teléfono1,[Alias].vven_tel2 AS [Alias]_Vendedor_Teléfono2"

        Public Property Código As String
        Public Property Nombre As String
        ''' <summary>
        ''' The address columns vven_cal through vven_pai have no property of their own here; this
        ''' object is the only address-shaped member.
        ''' </summary>
        Public Property Domicilio As Bases.Templates.Domicilio
        Public Property Teléfono1 As String
        Public Property Teléfono2 As String
        Public Property SucursalParaAplicaciones As String
        Public Property ContraseñaParaAplicaciones As String

    End Class

End Namespace
