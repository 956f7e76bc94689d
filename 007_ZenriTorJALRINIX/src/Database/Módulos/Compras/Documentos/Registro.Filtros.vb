Namespace Database.Módulos.Compras.Documentos
    Partial Public Class Registro
        ''' <summary>Columnas de comdoc que nombra el filtro de documentos de Compras (Filtros (007)).</summary>
        Public Class Columnas
            ''' <summary>El filtro la compara con la clave del proveedor capturado.</summary>
            Public Const Mostrador As String = "cdoc_pro"
            Public Const Sucursal As String = "cdoc_suc"
            Public Const Tipo As String = "cdoc_tip"
        End Class
    End Class
End Namespace
