Namespace Database.Módulos.Inventarios.Series.Histórico
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Identidad As New Propiedad("invserhis", "iserh_cod")
    End Class
End Namespace
