Namespace Database.Módulos.Cooperativas.Pescadores
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("coopes", "copes_cod")
        Public Shared ReadOnly Nombre As New Propiedad("coopes", "copes_nom")
        ''' <summary>El proveedor (compras) que es el pescador: las relaciones lo unen con el código del proveedor.</summary>
        Public Shared ReadOnly Pescador As New Propiedad("coopes", "copes_pro")
        Public Shared ReadOnly Captura As Propiedad = Propiedad.Variable("Captura")
        Public Shared ReadOnly SaldoAnterior As Propiedad = Propiedad.Variable("SaldoAnterior")
    End Class
End Namespace
