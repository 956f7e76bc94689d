Namespace Database.Módulos.Inventarios.Artículos
    ' Compras: columna del código del artículo que nombran los renglones de compras (su parámetro es "@" & columna).
    Partial Public Class Registro
        Public Const NombreColumnCódigo As String = "iart_cod"
    End Class
End Namespace
