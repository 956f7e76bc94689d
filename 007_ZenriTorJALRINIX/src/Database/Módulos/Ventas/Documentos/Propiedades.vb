Namespace Database.Módulos.Ventas.Documentos
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("vendoc", "vdoc_fol")
        Public Shared ReadOnly Cliente As New Propiedad("vendoc", "vdoc_cli")
        Public Shared ReadOnly DiasPlazo As New Propiedad("vendoc", "vdoc_fch_ven")
        Public Shared ReadOnly Estatus As New Propiedad("vendoc", "vdoc_sta")
        Public Shared ReadOnly FechaCaptura As New Propiedad("vendoc", "vdoc_fch")
        Public Shared ReadOnly FechaFactura As New Propiedad("vendoc", "vdoc_fch")
        Public Shared ReadOnly Sucursal As New Propiedad("vendoc", "vdoc_suc")
        Public Shared ReadOnly TipoDeConcepto As New Propiedad("vendoc", "vdoc_tip")
        ''' <summary>Suma que da la consulta inicial del estado de cuenta (alias de su columna).</summary>
        Public Shared ReadOnly SumaCapital As Propiedad = Propiedad.Variable("SumaCapital")
    End Class
    Partial Public Class Registro
        Public Const DATABASE_TABLA As String = "vendoc"
    End Class
    ''' <summary>Estatus de los documentos (vdoc_sta): Activa es el de Constantes.EstatusActivo.</summary>
    Public Enum TodasActivasENum As Integer
        Todas = 0
        Activa = 1
    End Enum
End Namespace
