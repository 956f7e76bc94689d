Namespace Database.Módulos.Bancos.Cuentas
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("bancta", "bcta_cod")
        Public Shared ReadOnly Descripción As New Propiedad("bancta", "bcta_nom")
        Public Shared ReadOnly Sucursal As New Propiedad("bancta", "bcta_suc")
    End Class
End Namespace
