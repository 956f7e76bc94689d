Namespace Database.Módulos.Bancos.Documentos
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Número As New Propiedad("bandoc", "bdoc_fol")
        Public Shared ReadOnly CtaBeneficiario As New Propiedad("bandoc", "bdoc_ben")
        Public Shared ReadOnly Estatus As New Propiedad("bandoc", "bdoc_sta")
        Public Shared ReadOnly FechaCaptura As New Propiedad("bandoc", "bdoc_fch")
        Public Shared ReadOnly TipoDocumento As New Propiedad("bandoc", "bdoc_tip")
        ''' <summary>Sumas que da la consulta inicial del estado de cuenta (alias de sus columnas).</summary>
        Public Shared ReadOnly Retiro As Propiedad = Propiedad.Variable("Retiro")
        Public Shared ReadOnly Deposito As Propiedad = Propiedad.Variable("Deposito")
    End Class
    ''' <summary>Tipo de documento de banco (bdoc_tip) que los reportes separan: cheques y los demás.</summary>
    Public Enum TipoDocumentoENum As Integer
        Cheque = 1
    End Enum
End Namespace
