Namespace Database.Módulos.Inventarios.ListaDePrecios.Nombres
    ' Inventarios formularios (Artículo/ListaDePrecios lee Registro.Columnas(n).Formato): las columnas de la lista son las de la búsqueda.
    Partial Public Class Registro
        Public ReadOnly Property Columnas As List(Of Core.Database.Bases.Columna)
            Get
                Return GetColumnasForFindRecord("")
            End Get
        End Property
    End Class
End Namespace
