' Holds one row of the plantillas table, a template code typed as TipoPlantillasEnum and its text
' content, together with constant column lists for plain reads, lookups and reports. Registro in
' the same namespace inherits it and adds the database work.
Namespace Database.Módulos.Comunes.Plantillas
Public Class Estructura
	Public Const TableName As String = "plantillas"
	
	Public Const ListaCampos As String = "pla_cod,pla_con"
	Public Const ListaCamposForFindRecord As String = "pla_cod AS Código,pla_con AS Contenido"
	Public Const ListaCamposForReports As String = "pla_cod AS Plantillas_Código,pla_con AS Plantillas_Contenido"
	
	''' <summary>
	''' The WithAlias lists carry the literal token [Alias] wherever a table alias belongs,
	''' including inside the column aliases.
	''' </summary>
	Public Const ListaCamposWithAlias As String = "[Alias].pla_cod,[Alias].pla_con"
	Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].pla_cod AS [Alias]_Código,[Alias].pla_con AS [Alias]_Contenido"
	Public Const ListaCamposForReportsWithAlias As String = "[Alias].pla_cod AS [Alias]_Plantillas_Código,[Alias].pla_con AS [Alias]_Plantillas_Contenido"

#Region "Campos Auxiliares"
#End Region

#Region "Campos Tabla"
	Private _Código As ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoPlantillasEnum
	Private _Contenido As String
#End Region

#Region "Propiedades"
	Public Property Código() As ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoPlantillasEnum
		Get
			Return Me._Código
		End Get
		Set
			Me._Código = Value
		End Set
	End Property
	
	Public Property Contenido() As String
		Get
			Return Me._Contenido
		End Get
		Set
			Me._Contenido = Value
		End Set
	End Property
#End Region

End Class
End Namespace
