Namespace Database.Módulos.Ventas.Clientes

    Partial Public Class Registro
        ''' <summary>Formatos de las columnas numéricas de la búsqueda de clientes.</summary>
        Private NotInheritable Class Formatos
            Public Const Enteros As String = "#,##0"
            Public Const Decimales As String = "#,##0.00"
        End Class
    End Class

End Namespace
