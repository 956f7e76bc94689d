Namespace Módulos
    ' Reportes (007), AsistenteSql: otros nombres de textos que ya existen, y las operaciones de su lista.
    Partial Public Module Constantes
        Public Const RegistroSaveChanges As String = MensajeModificacionesPendientesDeGuardar
        Public Const TextoVacio As String = ""
        Public Const TextoListo As String = MensajeListo
        ''' <summary>
        ''' Operaciones que lista el asistente; cada texto es la parte central del nombre de su forma
        ''' (Formularios.Macros.CargarQuery[texto]Form), cuyo GetSQLQueryCode da la instrucción mostrada.
        ''' </summary>
        Public Const ActionFilter As String = "Filter"
        Public Const ActionRangeFilter As String = "RangeFilter"
        Public Const ActionList As String = "List"
        Public Const ActionPagedList As String = "PagedList"
        Public Const ActionSearch As String = "Search"
        Public Const ActionSingleSearch As String = "SingleSearch"
        Public Const ActionRows As String = "Rows"
        Public Const ActionExportDataSet As String = "ExportDataSet"
        Public Const ActionExportCsv As String = "ExportCsv"
        Public Const ActionInsertFromCSV As String = "InsertFromCSV"
        Public Const ActionInsertFromDataSet As String = "InsertFromDataSet"
        Public Const ActionInsertFromTable As String = "InsertFromTable"
        Public Const ActionInsert As String = "Insert"
        Public Const ActionUpdateByPrimaryKey As String = "UpdateByPrimaryKey"
        Public Const ActionUpdateByCustomKey As String = "UpdateByCustomKey"
        Public Const ActionUpdateByCustomKeyList As String = "UpdateByCustomKeyList"
        Public Const ActionUpdate As String = "Update"
        Public Const ActionDeleteByPrimaryKey As String = "DeleteByPrimaryKey"
        Public Const ActionDeleteByCustomKey As String = "DeleteByCustomKey"
        Public Const ActionDeleteByCustomKeyList As String = "DeleteByCustomKeyList"
        Public Const ActionDelete As String = "Delete"
        Public Const ActionTotals As String = "Totals"
    End Module
End Namespace
