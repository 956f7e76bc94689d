Namespace Database.Módulos.Ventas.Documentos.Renglones
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly FolioDocumento As New Propiedad("venren", "vren_fol")
        Public Shared ReadOnly Sucursal As New Propiedad("venren", "vren_suc")
        Public Shared ReadOnly TipoDeConcepto As New Propiedad("venren", "vren_tip")
    End Class
    ''' <summary>Concepto (tipo de movimiento) de los renglones que distinguen los reportes.</summary>
    Public Enum TipoDeConcepto As Integer
        VentasCooperativaServicios = 1
        VentasPresupuesto = 2
    End Enum
End Namespace
