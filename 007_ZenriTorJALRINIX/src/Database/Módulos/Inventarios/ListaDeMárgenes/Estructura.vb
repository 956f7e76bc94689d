Namespace Database.Módulos.Inventarios.ListaDeMárgenes
    ''' <summary>
    ''' Column lists for invlismar, each naming the five columns in the same order; the aliased
    ''' lists carry an [Alias] placeholder, and both report lists are empty.
    ''' </summary>
    Public Class Estructura

#Region "Campos"

        ' Nombre real de la tabla SQL
        Public Const TableName As String = "invlismar"

        ' Lista de Campos simples (Select )
        Public Const ListaCampos As String =
            "ilm_lis," &
            "ilm_cat," &
            "ilm_cod," &
            "ilm_mar," &
            "ilm_tip"

        ' Lista de Campos para FindRecord (Select )
        Public Const ListaCamposForFindRecord As String =
            "ilm_lis AS ListaDePrecios," &
            "ilm_cat AS Catálogo," &
            "ilm_cod AS CódigoRegistro," &
            "ilm_mar AS Margen," &
            "ilm_tip AS Tipo"

        ' Lista de Campos para Reportes (Select )
        Public Const ListaCamposForReports As String =
            ""

        ' Lista de Campos simples con alias (Select )
        Public Const ListaCamposWithAlias As String =
            "[Alias].ilm_lis," &
            "[Alias].ilm_cat," &
            "[Alias].ilm_cod," &
            "[Alias].ilm_mar," &
            "[Alias].ilm_tip"

        ' Lista de Campos para FindRecord con alias (Select)
        Public Const ListaCamposForFindRecordWithAlias As String =
            "[Alias].ilm_lis AS [Alias]_ListaDePrecios," &
            "[Alias].ilm_cat AS [Alias]_Catálogo," &
            "[Alias].ilm_cod AS [Alias]_CódigoRegistro," &
            "[Alias].ilm_mar AS [Alias]_Margen," &
            "[Alias].ilm_tip AS [Alias]_Tipo"

        ' Lista de Campos para Reportes con alias (Select )
        Public Const ListaCamposForReportsWithAlias As String =
            ""

#End Region

#Region "Propiedades"

        ' Propiedades
        Property ListaDePrecios As Short
        ''' <summary>
        ''' Catálogo, CódigoRegistro, Margen and Tipo hold ilm_cat, ilm_cod, ilm_mar and ilm_tip,
        ''' the names the FindRecord list gives as aliases.
        ''' </summary>
        Property Catálogo As String
        Property CódigoRegistro As String
        Property Margen As [Decimal]
        Property Tipo As ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMargenEnum

#End Region

    End Class
End Namespace
