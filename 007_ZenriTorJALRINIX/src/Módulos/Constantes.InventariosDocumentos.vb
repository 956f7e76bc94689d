Namespace Módulos
    ' Inventarios (documentos): formatos y títulos que lee Database/Módulos/Inventarios/Documentos/Registro.
    Partial Public Module Constantes
        Partial Public NotInheritable Class Formatos
            ' Fechas enviadas como texto a columnas DATETIME.
            Public Const FechaHora As String = "yyyy-MM-dd HH:mm:ss"
            Public Const Importes As String = "#,##0.00"
        End Class
        Partial Public NotInheritable Class Texto
            ' Títulos de las columnas de la búsqueda de documentos.
            Public Const Folio As String = "Folio"
            Public Const Fecha As String = "Fecha"
            Public Const Tipo As String = "Tipo"
            Public Const Estatus As String = "Estatus"
            Public Const Concepto As String = "Concepto"
            Public Const Importe As String = "Importe"
        End Class
    End Module
End Namespace
