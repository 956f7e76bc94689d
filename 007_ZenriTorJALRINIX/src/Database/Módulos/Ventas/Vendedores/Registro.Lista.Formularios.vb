Namespace Database.Módulos.Ventas.Vendedores
    Partial Public Class Colección
        ''' <summary>Ventas Vendedores (007): el nombre con que la forma de vendedores llena la lista (= FillRecords).</summary>
        Public Function [Get](Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function
    End Class
End Namespace
