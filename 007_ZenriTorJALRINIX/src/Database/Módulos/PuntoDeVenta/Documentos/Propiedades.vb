Namespace Database.Módulos.PuntoDeVenta.Documentos
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Sucursal As New Propiedad("pvtadoc", "pvdoc_suc")
        ''' <summary>Referencia (relación) del ticket con su documento.</summary>
        Public Shared ReadOnly Relación1 As New Propiedad("pvtadoc", "pvdoc_ref_fol")
    End Class
End Namespace
