Namespace Formularios.Restaurantes.Configuración
    ' Impresión (007): el nombre del atributo de estilo que el constructor lee (GetEstiloAtributo toma el
    ' nombre de la propiedad que el estilo asigna).
    Partial Public Class Parámetros
        Private NotInheritable Class Estilo
            Public NotInheritable Class EstilosEnum
                Public Const ForeColor As String = "ForeColor"
            End Class
        End Class
    End Class
End Namespace
