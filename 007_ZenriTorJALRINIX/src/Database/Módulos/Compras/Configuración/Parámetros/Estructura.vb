Imports ZenriTor.Core.Database

Namespace Database.Módulos.Compras.Configuración.Parámetros
''' <summary>
''' Column names and field lists for the purchase parameters table. The table is read and updated
''' without a WHERE clause, so its contents are handled as one settings row.
''' </summary>
Public Class Estructura
    Public Const TableName As String = "comcfgpar"

    'Utilizados para procedimientos de select
    Public Const ListaCampos As String = "ccp_mod_cos,ccp_sol_doc"
    Public Const ListaCamposForFindRecord As String = "ccp_mod_cos AS ModificarCosto,ccp_sol_doc AS SolicitarDocumentos"
    Public Const ListaCamposForReports As String = "ccp_mod_cos AS Parámetros_ModificarCosto,ccp_sol_doc AS Parámetros_SolicitarDocumentos"

    'Utilizados para crear consultas SQL complejas
    Public Const ListaCamposWithAlias As String = "[Alias].ccp_mod_cos,[Alias].ccp_sol_doc"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].ccp_mod_cos AS [Alias]_ModificarCosto,[Alias].ccp_sol_doc AS [Alias]_SolicitarDocumentos"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].ccp_mod_cos AS [Alias]_Parámetros_ModificarCosto,[Alias].ccp_sol_doc AS [Alias]_Parámetros_SolicitarDocumentos"

    'Campos de la tabla
    'Campo. Modificar Costo. Tipo: Int.
    Public Property ModificarCosto As JALRINIX.Módulos.Enumeraciones.ModificarCostoEnum
    'Campo. Solicitar Documentos. Tipo: Boolean.
    Public Property SolicitarDocumentos As Boolean

End Class
End Namespace
