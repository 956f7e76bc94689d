' Holds the satmon table name, the field lists that Registro's SELECT builders concatenate, and
' the two properties each Registro carries.
Option Explicit On
Option Strict On

Namespace Database.Módulos.Sat.Moneda
Public Class Estructura
	Public Const TableName = "satmon"
	Public Const ListaCampos = "smon_cod,smon_nom"
	Public Const ListaCamposForFindRecord = "smon_cod AS Código,smon_nom AS Nombre"
	Public Const ListaCamposForReports = "smon_cod AS SATMoneda_Código,smon_nom AS SATMoneda_Nombre"
	''' <summary>
	''' The WithAlias lists contain a literal [Alias] token in place of a table prefix.
	''' </summary>
	Public Const ListaCamposWithAlias = "[Alias].smon_cod,[Alias].smon_nom"
	Public Const ListaCamposForFindRecordWithAlias = "[Alias].smon_cod AS [Alias]_Código,[Alias].smon_nom AS [Alias]_Nombre"
	Public Const ListaCamposForReportsWithAlias = "[Alias].smon_cod AS [Alias]_SATMoneda_Código,[Alias].smon_nom AS [Alias]_SATMoneda_Nombre"

	Public Property Código As String
	Public Property Nombre As String
End Class
End Namespace
