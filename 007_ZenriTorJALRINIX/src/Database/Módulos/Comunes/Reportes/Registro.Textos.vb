Namespace Database.Módulos.Comunes.Reportes

    Partial Public Class Registro
        ''' <summary>Textos de estado de las operaciones del registro.</summary>
        Private NotInheritable Class TextosGlobal
            ''' <summary>
            ''' FillRecord raises this before it reads.
            ''' </summary>
            Public Const Preparando As String = "Preparando..."
            ''' <summary>
            ''' AddRecord, UpdateRecord and UpdateReport raise this.
            ''' </summary>
            Public Const Guardando As String = "Guardando..."
            ''' <summary>
            ''' Only DeleteRecord raises this.
            ''' </summary>
            Public Const Eliminando As String = "Eliminando..."
            ''' <summary>
            ''' Raised in every catch block before the exception is rethrown.
            ''' </summary>
            Public Const ErrorInesperado As String = "Ocurrió un error inesperado"
        End Class
    End Class

End Namespace
