Imports ZenriTor.AF02.Módulos

Module VariablesGlobales
    ''' <summary>
    ''' The single shared state instance that Licencia, Mensajes and Inicio read and write.
    ''' </summary>
    Public EstructuraGlobal As New Estructuras.GlobalStruct
End Module
