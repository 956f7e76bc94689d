Namespace Formularios.Utilerías

    ' Reportes y Consultas (007): textos que ExportarExcel.vb nombra.
    Partial Class ExportarExcel
        ''' <summary>Hoja del libro (Office.Excel.Exportar: Hoja).</summary>
        Private Const str_Application As String = "Excel.Application"
        ''' <summary>Archivo (Office.Excel.Exportar: sin .xlsx el libro va a la carpeta temporal con el nombre de la hoja).</summary>
        Private Const str_DLLMicrosoftOffice As String = "Microsoft.Office.Interop.Excel.dll"
        Private Const str_Procesando As String = "Procesando "
        Private Const str_FormatoPorcentaje As String = "#,##0"
        Private Const str_De As String = " de "
        Private Const str_Cancelando As String = "Cancelando..."
        Private Const str_YaEstado As String = "¡Ya está!"
    End Class

End Namespace
