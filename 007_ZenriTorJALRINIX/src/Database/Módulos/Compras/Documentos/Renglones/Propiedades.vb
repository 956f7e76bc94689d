Namespace Database.Módulos.Compras.Documentos.Renglones
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly FolioDocumento As New Propiedad("comren", "cren_fol")
        Public Shared ReadOnly Sucursal As New Propiedad("comren", "cren_suc")
        Public Shared ReadOnly TipoDeConcepto As New Propiedad("comren", "cren_tip")
    End Class
    ''' <summary>Concepto (tipo de movimiento) de los renglones que distinguen los reportes.</summary>
    Public Enum TipoDeConcepto As Integer
        ComprasCompañias = 1
        ComprasCooperativa = 2
    End Enum
End Namespace
