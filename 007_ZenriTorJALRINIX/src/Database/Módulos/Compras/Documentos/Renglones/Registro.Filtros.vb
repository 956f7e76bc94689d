Namespace Database.Módulos.Compras.Documentos.Renglones
    Partial Public Class Registro
        ''' <summary>Columnas de comren que nombra el filtro de documentos de Compras (Filtros (007)).</summary>
        Public Class Columnas
            Public Const Artículo As String = "cren_art"
        End Class
    End Class
End Namespace
