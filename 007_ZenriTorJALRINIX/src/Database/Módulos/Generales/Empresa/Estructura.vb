' Describes the genemp company table as constant column lists for plain selects, find-record
' grids, reports and aliased joins, plus properties for one company record. Every list names the
' same sixteen columns in the same order. The lists differ only in table prefixes and output
' aliases. No statements are built and no data is read or written here.
Namespace Database.Módulos.Generales.Empresa
Public Class Estructura
	#Region "Constantes"
	''' <summary>
	''' Table name that pairs with the column lists below when select, insert or update text is
	''' assembled.
	''' </summary>
	Public Const TableName As String = "genemp"
	Public Const ListaCampos As String = "gemp_nom_fis,gemp_nom_com,gemp_cal,gemp_num_ext,gemp_num_int,gemp_col,gemp_cp,gemp_ciu,gemp_mun,gemp_est,gemp_pai,gemp_tel1,gemp_tel2,gemp_rfc,gemp_web,gemp_reg_fis"

	''' <summary>
	''' Output aliases match the property names, so grid columns can be bound by readable names
	''' instead of raw column codes.
	''' </summary>
	Public Const ListaCamposForFindRecord As String = "gemp_nom_fis AS NombreFiscal,gemp_nom_com AS NombreComercial,gemp_cal AS Calle,gemp_num_ext AS NúmeroExterior,gemp_num_int AS NúmeroInterior,gemp_col AS Colonia,gemp_cp AS CódigoPostal,gemp_ciu AS Ciudad,gemp_mun AS Municipio,gemp_est AS Estado,gemp_pai AS País,gemp_tel1 AS Teléfono1,gemp_tel2 AS Teléfono2,gemp_rfc AS RFC,gemp_web AS PáginaWeb,gemp_reg_fis AS RégimenFiscal"

	''' <summary>
	''' Report aliases carry an Empresa_ prefix, which keeps them apart from report columns of other
	''' tables in the same result.
	''' </summary>
	Public Const ListaCamposForReports As String = "gemp_nom_fis AS Empresa_NombreFiscal,gemp_nom_com AS Empresa_NombreComercial,gemp_cal AS Empresa_Calle,gemp_num_ext AS Empresa_NúmeroExterior,gemp_num_int AS Empresa_NúmeroInterior,gemp_col AS Empresa_Colonia,gemp_cp AS Empresa_CódigoPostal,gemp_ciu AS Empresa_Ciudad,gemp_mun AS Empresa_Municipio,gemp_est AS Empresa_Estado,gemp_pai AS Empresa_País,gemp_tel1 AS Empresa_Teléfono1,gemp_tel2 AS Empresa_Teléfono2,gemp_rfc AS Empresa_RFC,gemp_web AS Empresa_PáginaWeb,gemp_reg_fis AS Empresa_RégimenFiscal"

	''' <summary>
	''' [Alias] is literal text and not valid MySQL, so callers must replace it with a table alias
	''' before using these lists. The same token also prefixes the output names in the two lists
	''' below.
	''' </summary>
	Public Const ListaCamposWithAlias As String = "[Alias].gemp_nom_fis,[Alias].gemp_nom_com,[Alias].gemp_cal,[Alias].gemp_num_ext,[Alias].gemp_num_int,[Alias].gemp_col,[Alias].gemp_cp,[Alias].gemp_ciu,[Alias].gemp_mun,[Alias].gemp_est,[Alias].gemp_pai,[Alias].gemp_tel1,[Alias].gemp_tel2,[Alias].gemp_rfc,[Alias].gemp_web,[Alias].gemp_reg_fis"

	Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].gemp_nom_fis AS [Alias]_NombreFiscal,[Alias].gemp_nom_com AS [Alias]_NombreComercial,[Alias].gemp_cal AS [Alias]_Calle,[Alias].gemp_num_ext AS [Alias]_NúmeroExterior,[Alias].gemp_num_int AS [Alias]_NúmeroInterior,[Alias].gemp_col AS [Alias]_Colonia,[Alias].gemp_cp AS [Alias]_CódigoPostal,[Alias].gemp_ciu AS [Alias]_Ciudad,[Alias].gemp_mun AS [Alias]_Municipio,[Alias].gemp_est AS [Alias]_Estado,[Alias].gemp_pai AS [Alias]_País,[Alias].gemp_tel1 AS [Alias]_Teléfono1,[Alias].gemp_tel2 AS [Alias]_Teléfono2,[Alias].gemp_rfc AS [Alias]_RFC,[Alias].gemp_web AS [Alias]_PáginaWeb,[Alias].gemp_reg_fis AS [Alias]_RégimenFiscal"

	Public Const ListaCamposForReportsWithAlias As String = "[Alias].gemp_nom_fis AS [Alias]_Empresa_NombreFiscal,[Alias].gemp_nom_com AS [Alias]_Empresa_NombreComercial,[Alias].gemp_cal AS [Alias]_Empresa_Calle,[Alias].gemp_num_ext AS [Alias]_Empresa_NúmeroExterior,[Alias].gemp_num_int AS [Alias]_Empresa_NúmeroInterior,[Alias].gemp_col AS [Alias]_Empresa_Colonia,[Alias].gemp_cp AS [Alias]_Empresa_CódigoPostal,[Alias].gemp_ciu AS [Alias]_Empresa_Ciudad,[Alias].gemp_mun AS [Alias]_Empresa_Municipio,[Alias].gemp_est AS [Alias]_Empresa_Estado,[Alias].gemp_pai AS [Alias]_Empresa_País,[Alias].gemp_tel1 AS [Alias]_Empresa_Teléfono1,[Alias].gemp_tel2 AS [Alias]_Empresa_Teléfono2,[Alias].gemp_rfc AS [Alias]_Empresa_RFC,[Alias].gemp_web AS [Alias]_Empresa_PáginaWeb,[Alias].gemp_reg_fis AS [Alias]_Empresa_RégimenFiscal"
	#End Region

	#Region "Propiedades"
	Public Property NombreFiscal As String
	Public Property NombreComercial As String
	''' <summary>
	''' The nine address columns from gemp_cal to gemp_pai have no scalar property here; Domicilio
	''' is the only member left to hold them.
	''' </summary>
	Public Property Domicilio As ZenriTor.JALRINIX.Bases.Templates.Domicilio
	Public Property Teléfono1 As String
	Public Property Teléfono2 As String
	Public Property RFC As String
	Public Property PáginaWeb As String
	''' <summary>
	''' Holds a regime record object rather than the raw gemp_reg_fis value.
	''' </summary>
	Public Property RégimenFiscal As ZenriTor.JALRINIX.Database.Módulos.Sat.RégimenFiscal.Registro
	#End Region

End Class
End Namespace
