' Holds the version table name and field-list constants for ver_may and ver_men in plain,
' find-record and report forms, each also with an alias, plus matching Short properties.
Namespace Database.Módulos.Comunes.Versión

    Public Class Estructura

        Public Const TableName As String = "version"
        Public Const ListaCampos As String = "ver_may,ver_men"
        Public Const ListaCamposForFindRecord As String = "ver_may AS Mayor,ver_men AS Menor"
        Public Const ListaCamposForReports As String = "ver_may AS Versión_Mayor,ver_men AS Versión_Menor"
        ''' <summary>
        ''' [Alias] is literal text; replacing it with v gives v.ver_may,v.ver_men.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].ver_may,[Alias].ver_men"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].ver_may AS [Alias]_Mayor,[Alias].ver_men AS [Alias]_Menor"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].ver_may AS [Alias]_Versión_Mayor,[Alias].ver_men AS [Alias]_Versión_Menor"

        Public Property Mayor As Short

        Public Property Menor As Short

    End Class

End Namespace
