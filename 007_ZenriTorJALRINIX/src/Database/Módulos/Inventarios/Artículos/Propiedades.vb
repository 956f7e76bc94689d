Namespace Database.Módulos.Inventarios.Artículos
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("invart", "iart_cod")
        Public Shared ReadOnly Descripción As New Propiedad("invart", "iart_nom")
        ''' <summary>Columna de los renglones de etiquetas de kits (fija o por cantidad); invart no la tiene.</summary>
        Public Shared ReadOnly TipoDeCantidadComponentes As Propiedad = Propiedad.Variable("TipoDeCantidadComponentes")
    End Class
End Namespace
