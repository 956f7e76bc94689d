Namespace Database.Módulos.Inventarios.Documentos
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("invdoc", "idoc_fol")
        Public Shared ReadOnly Fecha As New Propiedad("invdoc", "idoc_fch")
        Public Shared ReadOnly FechaCaptura As New Propiedad("invdoc", "idoc_fch")
        Public Shared ReadOnly Sucursal As New Propiedad("invdoc", "idoc_suc")
        ''' <summary>Sumas que da la consulta inicial de los movimientos detallados (alias de sus columnas).</summary>
        Public Shared ReadOnly SumaEntradas As Propiedad = Propiedad.Variable("SumaEntradas")
        Public Shared ReadOnly SumaSalidas As Propiedad = Propiedad.Variable("SumaSalidas")
        Public Shared ReadOnly SumaEntradasActual As Propiedad = Propiedad.Variable("SumaEntradasActual")
        Public Shared ReadOnly SumaSalidasActual As Propiedad = Propiedad.Variable("SumaSalidasActual")
    End Class
End Namespace
