Namespace Metadatos
    ''' <summary>
    ''' Claves de ayuda (HelpId) que los diseños de JALRINIX dan a sus controles (Ventas/Clientes.Diseño.vb).
    ''' </summary>
    Public NotInheritable Class F1Help
        ''' <summary>Búsqueda de registros de los catálogos maestros: el HelpId que SearchTextBoxX usa por omisión.</summary>
        Public Const Maestros As String = "NPFINDRECORDS"
    End Class
End Namespace
