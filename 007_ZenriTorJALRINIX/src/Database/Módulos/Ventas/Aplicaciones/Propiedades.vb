Namespace Database.Módulos.Ventas.Aplicaciones
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        ''' <summary>venapl no tiene fecha: se ordena por el folio de la aplicación.</summary>
        Public Shared ReadOnly FechaCr As New Propiedad("venapl", "vapl_fol")
    End Class
    ''' <summary>Documento al que se aplica el pago.</summary>
    Public Enum TipoDocumentoEnum As Integer
        Ventas = 1
    End Enum
End Namespace
