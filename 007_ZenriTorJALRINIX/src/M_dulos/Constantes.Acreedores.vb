Namespace Módulos
    ' Acreedores (007): valores que Formularios/Bancos/Acreedores lee de Constantes.
    Partial Public Module Constantes
        ''' <summary>Atributo de estilo con el color de los íconos (Acreedores.2 lo lee del estilo del código).</summary>
        Public Const ForeColor As String = "ForeColor"
    End Module
End Namespace
