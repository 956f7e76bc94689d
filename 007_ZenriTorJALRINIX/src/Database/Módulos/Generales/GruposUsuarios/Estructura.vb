' Describes the user-group table: its name, the raw column list, and column lists with display
' aliases for find-record and report queries.
Namespace Database.Módulos.Generales.GruposUsuarios

    Public Class Estructura

        Public Const TableName As String = "gengpousu"

        Public Const ListaCampos As String = "ggus_cod,ggus_nom,ggus_par"

        Public Const ListaCamposForFindRecord As String = "ggus_cod AS Código," &
                                                          "ggus_nom AS Nombre"

        Public Const ListaCamposForReports As String = "ggus_cod AS GrupoUsuario_Código," &
                                                       "ggus_nom AS GrupoUsuario_Nombre"

        ''' <summary>
        ''' The alias variants contain the literal token [Alias] in place of a table alias and
        ''' inside the output column names; nothing here substitutes it.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].ggus_cod,[Alias].ggus_nom,[Alias].ggus_par"

        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].ggus_cod AS [Alias]_Código," &
                                                                   "[Alias].ggus_nom AS [Alias]_Nombre"

        Public Const ListaCamposForReportsWithAlias As String = "[Alias].ggus_cod AS [Alias]_GrupoUsuario_Código," &
                                                                "[Alias].ggus_nom AS [Alias]_GrupoUsuario_Nombre"

        ''' <summary>
        ''' Three properties, matching the three columns of ListaCampos in order.
        ''' </summary>
        Public Property Código As String
        Public Property Nombre As String
        Public Property Parámetros As String

    End Class

End Namespace
