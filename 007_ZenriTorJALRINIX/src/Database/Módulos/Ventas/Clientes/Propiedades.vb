Namespace Database.Módulos.Ventas.Clientes
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("vencli", "vcli_cod")
        Public Shared ReadOnly RFC As New Propiedad("vencli", "vcli_rfc")
        Public Shared ReadOnly Razón As New Propiedad("vencli", "vcli_nom_fis")
    End Class
End Namespace
