' Shares process-wide state: one global structure and a string-keyed applications dictionary.
Namespace Módulos
Public Module VariablesGlobales
    Public EstructuraGlobal As New Estructuras.GlobalStruct
    ''' <summary>
    ''' Default comparer makes keys case-sensitive.
    ''' </summary>
    Public Aplicaciones As New Dictionary(Of String, Aplicaciones.Aplicación)
End Module
End Namespace
