Namespace Módulos
    ''' <summary>
    ''' Inventarios: names its files read from Constantes, values written from their names and uses.
    ''' </summary>
    Partial Public Module Constantes
        Public Const VACÍO As String = ""
    End Module
End Namespace
