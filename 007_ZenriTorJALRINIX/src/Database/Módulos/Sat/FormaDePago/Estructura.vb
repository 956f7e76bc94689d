Namespace Database.Módulos.Sat.FormaDePago
    '''<summary>Clase que contiene los valores de la estructura de Forma de pago </summary>
    Public Class Estructura

        '''<summary>Nombre de la tabla.</summary>
        Public Const TableName As String = "satforpag"

        '''<summary>Lista de campos que se obtendrán.</summary>
        Public Const ListaCampos As String = "sfpa_cod,sfpa_nom"

        '''<summary>Lista de campos que se obtendrán para mostrar los datos en el buscador de registros.</summary>
        Public Const ListaCamposForFindRecord As String = "sfpa_cod AS Código,sfpa_nom AS Nombre"

        '''<summary>Lista de campos que se obtendrán para los reportes.</summary>
        Public Const ListaCamposForReports As String = "sfpa_cod AS SATFormaDePago_Código,sfpa_nom AS SATFormaDePago_Nombre"

        '''<summary>Lista de campos que se obtendrán con alias.</summary>
        Public Const ListaCamposWithAlias As String = "[Alias].sfpa_cod,[Alias].sfpa_nom"

        '''<summary>Lista de campos que se obtendrán con alias para mostrar los datos en el buscador de registros.</summary>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].sfpa_cod AS [Alias]_Código,[Alias].sfpa_nom AS [Alias]_Nombre"

        '''<summary>Lista de campos que se obtendrán con alias para los reportes.</summary>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].sfpa_cod AS [Alias]_SATFormaDePago_Código,[Alias].sfpa_nom AS [Alias]_SATFormaDePago_Nombre"


        '''<summary>Código.</summary>
        Public Property Código As String

        '''<summary>Nombre.</summary>
        Public Property Nombre As String

    End Class

End Namespace
