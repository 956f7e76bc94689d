Namespace ZenriTor.JALRINIX.Empresas.Módulos
''' <summary>
''' Módulo que almacena constantes del módulo de empresas
''' </summary>
Public Module Constantes

    ''' <summary>
    ''' Ruta donde se almacenan lso estilos de los reportes
    ''' </summary>
    Public Const PathEstilos As String = "Estilos"

End Module
End Namespace
