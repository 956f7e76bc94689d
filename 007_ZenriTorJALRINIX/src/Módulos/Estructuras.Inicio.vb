Namespace Módulos
    Partial Public Module Estructuras
        Partial Public Structure GlobalStruct
            ''' <summary>Condición WHERE que limita los clientes que el usuario puede buscar (vacía: todos).</summary>
            Public PermisoWhereCliente As String
        End Structure
    End Module
End Namespace
