Namespace Módulos
    ' Inicio (007): formatos y textos que Especiales/SeleccionarEmpresa y Comunes.Versión leen de Constantes.
    Partial Public Module Constantes
        Partial Public NotInheritable Class Formatos
            ' Columnas Mayor/Menor de la versión (SMALLINT).
            Public Const Versión As String = "0"
        End Class
        Public Const Vacía As String = ""
        ' Archivo de Access con la lista de empresas (el mismo que lee 008) y la extensión que se añade al nombre de la aplicación.
        Public Const NombreArchivoMdb As String = "Empresas.mdb"
        Public Const Extensión As String = ".mdb"
    End Module
End Namespace
