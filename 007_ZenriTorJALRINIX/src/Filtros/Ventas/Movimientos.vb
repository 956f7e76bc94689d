Namespace Filtros.Ventas
''' <summary>
''' Filtro de los reportes de movimientos de ventas (Aplicaciones.Ejecutar: REPFILTRO/CONFILTRO, tipo Movimientos): el de compras,
''' sobre los documentos de ventas de la sucursal de trabajo.
''' </summary>
Public Class Movimientos
    Inherits Compras.Movimientos

    Public Sub New()
        Me.Text = "Filtro de movimientos de ventas"
        Me.ctrInformationItemTítulo.Text = Me.Text
    End Sub

    Protected Overrides Function Prefijo() As String
        Return "vdoc"
    End Function

    Protected Overrides Function ConsultaDeReportes() As String
        Return Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(Nothing)
    End Function

End Class
End Namespace
