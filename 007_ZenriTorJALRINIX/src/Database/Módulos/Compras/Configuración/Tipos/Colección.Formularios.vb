Namespace Database.Módulos.Compras.Configuración.Tipos
Partial Public Class Colección

    ''' <summary>
    ''' Nombre con que el formulario Compras/Configuración/Tipos llena la lista: FillRecords.
    ''' </summary>
    Public Function LoadAll(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
        Return FillRecords(Parámetros)
    End Function

End Class
End Namespace
