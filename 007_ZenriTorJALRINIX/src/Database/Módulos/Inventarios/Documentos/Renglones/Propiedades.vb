Namespace Database.Módulos.Inventarios.Documentos.Renglones
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    ' Los renglones no tienen estatus ni fecha propios: son los de su documento (invdoc).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly CantidadReal As New Propiedad("invren", "iren_can")
        Public Shared ReadOnly Estado As New Propiedad("invdoc", "idoc_sta")
        Public Shared ReadOnly Fecha As New Propiedad("invdoc", "idoc_fch")
        Public Shared ReadOnly FechaComparación As New Propiedad("invdoc", "idoc_fch")
    End Class
End Namespace
