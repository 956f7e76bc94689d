Namespace Database.Módulos.PuntoDeVenta.Efectivo
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly FechaApertura As New Propiedad("pvtaefe", "pvefe_fch")
        Public Shared ReadOnly Sucursal As New Propiedad("pvtaefe", "pvefe_suc")
    End Class
End Namespace
