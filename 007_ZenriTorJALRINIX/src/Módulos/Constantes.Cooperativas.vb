Namespace Módulos
    ' Cooperativas
    Partial Public Module Constantes
        ''' <summary>
        ''' Texto que marca un campo sin valor: Cooperativas.Configuración.Parámetros lo cambia por Nothing
        ''' (nulo en la base) antes de guardar.
        ''' </summary>
        Public Function StringNull() As String
            Return ""
        End Function
    End Module
End Namespace
