' Describes one creditor row of the banacr table: constant column lists for building SELECT text,
' and plain properties for the row's values. The lists come in three shapes: raw columns,
' find-record columns with display names, and report columns prefixed Acreedor_. Each shape also
' has a variant carrying an [Alias] token. The properties do no checks or conversion, so the code
' that fills them from these lists decides their content.
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros
Imports ZenriTor.JALRINIX.Bases.Templates

Namespace Database.Módulos.Bancos.Acreedores
Public Class Estructura
	Public Const TableName As String = "banacr"
	Public Const ListaCampos As String = "bacr_cod,bacr_rub,bacr_nom,bacr_cal,bacr_num_ext,bacr_num_int,bacr_col,bacr_cp,bacr_ciu,bacr_mun,bacr_est,bacr_pai,bacr_tel1,bacr_tel2"
	''' <summary>
	''' Rubro is read from bcr_nom, which is not one of this table's bacr_ columns, so any query
	''' using this string must make that column available from another source.
	''' </summary>
	Public Const ListaCamposForFindRecord As String = "bacr_cod AS Código,bcr_nom AS Rubro,bacr_nom AS Nombre,bacr_cal AS Calle,bacr_num_ext AS NúmeroExterior,bacr_num_int AS NúmeroInterior,bacr_col AS Colonia,bacr_cp AS CódigoPostal,bacr_ciu AS Ciudad,bacr_mun AS Municipio,bacr_est AS Estado,bacr_pai AS País,bacr_tel1 AS Teléfono1,bacr_tel2 AS Teléfono2"
	''' <summary>
	''' This report list has no rubro column at all, so reports built from it carry no rubro.
	''' </summary>
	Public Const ListaCamposForReports As String = "bacr_cod AS Acreedor_Código,bacr_nom AS Acreedor_Nombre,bacr_cal AS Acreedor_Calle,bacr_num_ext AS Acreedor_NúmeroExterior,bacr_num_int AS Acreedor_NúmeroInterior,bacr_col AS Acreedor_Colonia,bacr_cp AS Acreedor_CódigoPostal,bacr_ciu AS Acreedor_Ciudad,bacr_mun AS Acreedor_Municipio,bacr_est AS Acreedor_Estado,bacr_pai AS Acreedor_País,bacr_tel1 AS Acreedor_Teléfono1,bacr_tel2 AS Acreedor_Teléfono2"

	''' <summary>
	''' The literal token [Alias] serves both as the table prefix and, in the lists below, as the
	''' start of each output name; replacing every "[Alias]" with b turns "[Alias].bacr_cod AS
	''' [Alias]_Código" into "b.bacr_cod AS b_Código".
	''' </summary>
	Public Const ListaCamposWithAlias As String = "[Alias].bacr_cod,[Alias].bacr_rub,[Alias].bacr_nom,[Alias].bacr_cal,[Alias].bacr_num_ext,[Alias].bacr_num_int,[Alias].bacr_col,[Alias].bacr_cp,[Alias].bacr_ciu,[Alias].bacr_mun,[Alias].bacr_est,[Alias].bacr_pai,[Alias].bacr_tel1,[Alias].bacr_tel2"
	Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].bacr_cod AS [Alias]_Código,bcr_nom AS [Alias]_Rubro,[Alias].bacr_nom AS [Alias]_Nombre,[Alias].bacr_cal AS [Alias]_Calle,[Alias].bacr_num_ext AS [Alias]_NúmeroExterior,[Alias].bacr_num_int AS [Alias]_NúmeroInterior,[Alias].bacr_col AS [Alias]_Colonia,[Alias].bacr_cp AS [Alias]_CódigoPostal,[Alias].bacr_ciu AS [Alias]_Ciudad,[Alias].bacr_mun AS [Alias]_Municipio,[Alias].bacr_est AS [Alias]_Estado,[Alias].bacr_pai AS [Alias]_País,[Alias].bacr_tel1 AS [Alias]_Teléfono1,[Alias].bacr_tel2 AS [Alias]_Teléfono2"
	Public Const ListaCamposForReportsWithAlias As String = "[Alias].bacr_cod AS [Alias]_Acreedor_Código,[Alias].bacr_nom AS [Alias]_Acreedor_Nombre,[Alias].bacr_cal AS [Alias]_Acreedor_Calle,[Alias].bacr_num_ext AS [Alias]_Acreedor_NúmeroExterior,[Alias].bacr_num_int AS [Alias]_Acreedor_NúmeroInterior,[Alias].bacr_col AS [Alias]_Acreedor_Colonia,[Alias].bacr_cp AS [Alias]_Acreedor_CódigoPostal,[Alias].bacr_ciu AS [Alias]_Acreedor_Ciudad,[Alias].bacr_mun AS [Alias]_Acreedor_Municipio,[Alias].bacr_est AS [Alias]_Acreedor_Estado,[Alias].bacr_pai AS [Alias]_Acreedor_País,[Alias].bacr_tel1 AS [Alias]_Acreedor_Teléfono1,[Alias].bacr_tel2 AS [Alias]_Acreedor_Teléfono2"

	Private _código As String ' bacr_cod
	''' <summary>
	''' Holds a Registro object rather than the raw bacr_rub value, so filling it from a row takes a
	''' separate step beyond reading that column.
	''' </summary>
	Private _rubro As Registro  ' bacr_rub
	Private _nombre As String  ' bacr_nom
	''' <summary>
	''' Unlike the other fields, this one names no column; the address columns bacr_cal through
	''' bacr_pai in the lists above have no other field in this class.
	''' </summary>
	Private _domicilio As Domicilio
	Private _teléfono1 As String  ' bacr_tel1
	Private _teléfono2 As String  ' bacr_tel2

	''' <summary>
	''' Each property is a direct pass-through to its field, so Nothing or any string is stored
	''' unchanged.
	''' </summary>
	Public Property Código As String ' bacr_cod
		Get
			Return _código
		End Get
		Set(value As String)
			_código = value
		End Set
	End Property

	Public Property Rubro As Registro  ' bacr_rub
		Get
			Return _rubro
		End Get
		Set(value As Registro)
			_rubro = value
		End Set
	End Property

	Public Property Nombre As String  ' bacr_nom
		Get
			Return _nombre
		End Get
		Set(value As String)
			_nombre = value
		End Set
	End Property

	Public Property Domicilio As Domicilio
		Get
			Return _domicilio
		End Get
		Set(value As Domicilio)
			_domicilio = value
		End Set
	End Property

	Public Property Teléfono1 As String  ' bacr_tel1
		Get
			Return _teléfono1
		End Get
		Set(value As String)
			_teléfono1 = value
		End Set
	End Property


	Public Property Teléfono2 As String  ' bacr_tel2
		Get
			Return _teléfono2
		End Get
		Set(value As String)
			_teléfono2 = value
		End Set
	End Property

End Class
End Namespace
