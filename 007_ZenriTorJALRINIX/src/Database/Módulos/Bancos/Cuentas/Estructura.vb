' Holds the SQL column lists for the bancta table, plus properties for one bank-account row. The
' plain lists name the columns directly. The WithAlias variants carry an [Alias] placeholder that
' must be replaced with a table alias before the text can be used in a query.
Imports ZenriTor.JALRINIX.Database.Módulos.Sat


Imports ZenriTor.JALRINIX.Database.Módulos.Generales

Namespace Database.Módulos.Bancos.Cuentas




	Public Class Estructura


		Public Const TableName As String = "bancta"

		''' <summary>
		''' These 18 columns follow the property order below. The nine columns from bcta_cal to
		''' bcta_pai fill the slot taken by the single Domicilio property.
		''' </summary>
		Public Const ListaCampos As String = "bcta_cod,bcta_suc,bcta_ban,bcta_nom,bcta_cal,bcta_num_ext,bcta_num_int,bcta_col,bcta_cp,bcta_ciu,bcta_mun,bcta_est,bcta_pai,bcta_tel1,bcta_tel2,bcta_fol,bcta_sal,bcta_rep"

		''' <summary>
		''' Drops bcta_suc, bcta_ban, bcta_fol and bcta_rep, and adds sban_nom. The query using this
		''' list must therefore join the table that supplies sban_nom.
		''' </summary>
		Public Const ListaCamposForFindRecord As String = "bcta_cod AS Código,sban_nom as Banco,bcta_nom AS Nombre,bcta_cal AS Calle,bcta_num_ext AS NúmeroExterior,bcta_num_int AS NúmeroInterior,bcta_col AS Colonia,bcta_cp AS CódigoPostal,bcta_ciu AS Ciudad,bcta_mun AS Municipio,bcta_est AS Estado,bcta_pai AS País,bcta_tel1 AS Teléfono1,bcta_tel2 AS Teléfono2,bcta_sal AS Saldo"

		''' <summary>
		''' Drops bcta_suc and bcta_ban but keeps folio and report. Each output name gets a Cuenta_
		''' prefix so it stays distinct beside other tables' columns.
		''' </summary>
		Public Const ListaCamposForReports As String = "bcta_cod AS Cuenta_Código,bcta_nom AS Cuenta_Nombre,bcta_cal AS Cuenta_Calle,bcta_num_ext AS Cuenta_NúmeroExterior,bcta_num_int AS Cuenta_NúmeroInterior,bcta_col AS Cuenta_Colonia,bcta_cp AS Cuenta_CódigoPostal,bcta_ciu AS Cuenta_Ciudad,bcta_mun AS Cuenta_Municipio,bcta_est AS Cuenta_Estado,bcta_pai AS Cuenta_País,bcta_tel1 AS Cuenta_Teléfono1,bcta_tel2 AS Cuenta_Teléfono2,bcta_fol AS Cuenta_Folio,bcta_sal AS Cuenta_Saldo,bcta_rep AS Cuenta_Reporte"

		''' <summary>
		''' Same 18 columns as ListaCampos. Replacing [Alias] with "c" gives c.bcta_cod, c.bcta_suc,
		''' and so on.
		''' </summary>
		Public Const ListaCamposWithAlias As String = "[Alias].bcta_cod,[Alias].bcta_suc,[Alias].bcta_ban,[Alias].bcta_nom,[Alias].bcta_cal,[Alias].bcta_num_ext,[Alias].bcta_num_int,[Alias].bcta_col,[Alias].bcta_cp,[Alias].bcta_ciu,[Alias].bcta_mun,[Alias].bcta_est,[Alias].bcta_pai,[Alias].bcta_tel1,[Alias].bcta_tel2,[Alias].bcta_fol,[Alias].bcta_sal,[Alias].bcta_rep"

		''' <summary>
		''' [Alias] is both the column prefix and the start of each output name, so replacing it
		''' once sets both. sban_nom stays unqualified, as it comes from the joined bank table.
		''' </summary>
		Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].bcta_cod AS [Alias]_Código,sban_nom as [Alias]_Banco,[Alias].bcta_nom AS [Alias]_Nombre,[Alias].bcta_cal AS [Alias]_Calle,[Alias].bcta_num_ext AS [Alias]_NúmeroExterior,[Alias].bcta_num_int AS [Alias]_NúmeroInterior,[Alias].bcta_col AS [Alias]_Colonia,[Alias].bcta_cp AS [Alias]_CódigoPostal,[Alias].bcta_ciu AS [Alias]_Ciudad,[Alias].bcta_mun AS [Alias]_Municipio,[Alias].bcta_est AS [Alias]_Estado,[Alias].bcta_pai AS [Alias]_País,[Alias].bcta_tel1 AS [Alias]_Teléfono1,[Alias].bcta_tel2 AS [Alias]_Teléfono2,[Alias].bcta_sal AS [Alias]_Saldo"

		''' <summary>
		''' With alias "c", the first entry becomes c.bcta_cod AS c_Cuenta_Código.
		''' </summary>
		Public Const ListaCamposForReportsWithAlias As String = "[Alias].bcta_cod AS [Alias]_Cuenta_Código,[Alias].bcta_nom AS [Alias]_Cuenta_Nombre,[Alias].bcta_cal AS [Alias]_Cuenta_Calle,[Alias].bcta_num_ext AS [Alias]_Cuenta_NúmeroExterior,[Alias].bcta_num_int AS [Alias]_Cuenta_NúmeroInterior,[Alias].bcta_col AS [Alias]_Cuenta_Colonia,[Alias].bcta_cp AS [Alias]_Cuenta_CódigoPostal,[Alias].bcta_ciu AS [Alias]_Cuenta_Ciudad,[Alias].bcta_mun AS [Alias]_Cuenta_Municipio,[Alias].bcta_est AS [Alias]_Cuenta_Estado,[Alias].bcta_pai AS [Alias]_Cuenta_País,[Alias].bcta_tel1 AS [Alias]_Cuenta_Teléfono1,[Alias].bcta_tel2 AS [Alias]_Cuenta_Teléfono2,[Alias].bcta_fol AS [Alias]_Cuenta_Folio,[Alias].bcta_sal AS [Alias]_Cuenta_Saldo,[Alias].bcta_rep AS [Alias]_Cuenta_Reporte"

		Public Property Código As String
		''' <summary>
		''' Sucursal and Banco hold whole record objects rather than the raw bcta_suc and bcta_ban
		''' values.
		''' </summary>
		Public Property Sucursal As Sucursales.Registro
		Public Property Banco As Sat.Banco.Registro
		Public Property Nombre As String
		Public Property Domicilio As Bases.Templates.Domicilio
		Public Property Teléfono1 As String
		Public Property Teléfono2 As String
		Public Property Folio As String
		''' <summary>
		''' Decimal keeps the balance exact rather than binary floating point.
		''' </summary>
		Public Property Saldo As Decimal
		Public Property Reporte As Integer

	End Class

End Namespace
