Namespace Database.Módulos.Compras.Documentos
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("comdoc", "cdoc_fol")
        Public Shared ReadOnly Estatus As New Propiedad("comdoc", "cdoc_sta")
        Public Shared ReadOnly FechaCaptura As New Propiedad("comdoc", "cdoc_fch")
        Public Shared ReadOnly FechaFactura As New Propiedad("comdoc", "cdoc_fch")
        Public Shared ReadOnly Proveedor As New Propiedad("comdoc", "cdoc_pro")
        Public Shared ReadOnly Sucursal As New Propiedad("comdoc", "cdoc_suc")
        Public Shared ReadOnly TipoDeConcepto As New Propiedad("comdoc", "cdoc_tip")
        ''' <summary>Sumas que da la consulta inicial del estado de cuenta (alias de sus columnas).</summary>
        Public Shared ReadOnly SumaCapital As Propiedad = Propiedad.Variable("SumaCapital")
        Public Shared ReadOnly SumaInteres As Propiedad = Propiedad.Variable("SumaInteres")
    End Class
    Partial Public Class Registro
        Public Const DATABASE_TABLA As String = "comdoc"
    End Class
End Namespace
