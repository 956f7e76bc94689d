Namespace Database.Módulos.Generales.Sucursales
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Nombre As New Propiedad("gensuc", "gsuc_nom")
    End Class
End Namespace
