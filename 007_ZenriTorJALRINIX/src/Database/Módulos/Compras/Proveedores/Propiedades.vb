Namespace Database.Módulos.Compras.Proveedores
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("compro", "cpro_cod")
        Public Shared ReadOnly RFC As New Propiedad("compro", "cpro_rfc")
    End Class
End Namespace
