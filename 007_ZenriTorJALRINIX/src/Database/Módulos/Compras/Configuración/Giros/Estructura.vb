' Declares the comcfggir table name, its two columns ccg_cod and ccg_nom in several ready-made
' select lists, and the Código and Nombre properties that Registro inherits.
Namespace Database.Módulos.Compras.Configuración.Giros


    Public Class Estructura

#Region "Declaraciones"

        'Tabla
        Public Const TableName As String = "comcfggir"

        'Campos
        Public Const ListaCampos As String = "ccg_cod,ccg_nom"
        Public Const ListaCamposForFindRecord As String = "ccg_cod AS Código,ccg_nom AS Nombre"
        Public Const ListaCamposForReports As String = "ccg_cod AS GiroProveedor_Código,ccg_nom AS GiroProveedor_Nombre"
        ''' <summary>
        ''' The WithAlias lists hold the literal token [Alias], which has to be replaced with a real
        ''' alias before the text is usable SQL.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].ccg_cod,[Alias].ccg_nom"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].ccg_cod AS [Alias]_Código,[Alias].ccg_nom AS [Alias]_Nombre"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].ccg_cod AS [Alias]_GiroProveedor_Código,[Alias].ccg_nom AS [Alias]_GiroProveedor_Nombre"

#End Region

#Region "Constructores"

        Public Sub New()
        End Sub

#End Region

#Region "Propiedades"

        Public Property Código() As String
        Public Property Nombre() As String

#End Region

    End Class


End Namespace
