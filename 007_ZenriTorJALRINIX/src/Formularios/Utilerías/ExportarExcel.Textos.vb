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

        ''' <summary>
        ''' Los visualizadores dan su grilla (DataGridView) como Datos y Office.Excel escribe tablas: la
        ''' grilla se pasa como tabla de sus columnas visibles (títulos) y sus renglones, en su orden.
        ''' </summary>
        Private Shared Function DatosDeLaGrilla(Datos As Object) As Object
            Dim Grilla As DataGridView = TryCast(Datos, DataGridView)
            If Grilla Is Nothing Then Return Datos
            Dim Tabla As New DataTable("Datos")
            Dim Columnas = Grilla.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
            For Each Columna In Columnas
                Tabla.Columns.Add(If(Columna.HeaderText <> "", Columna.HeaderText, Columna.Name), GetType(Object))
            Next
            For Each Renglón As DataGridViewRow In Grilla.Rows
                If Renglón.IsNewRow Then Continue For
                Tabla.Rows.Add(Columnas.Select(Function(c) Renglón.Cells(c.Index).Value).ToArray)
            Next
            Return Tabla
        End Function
    End Class

End Namespace
