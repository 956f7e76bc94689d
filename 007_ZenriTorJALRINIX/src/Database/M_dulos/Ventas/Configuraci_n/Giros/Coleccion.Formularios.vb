Namespace Database.Módulos.Ventas.Configuración.Giros
    Partial Public Class Colección

        ''' <summary>
        ''' Nombre con que el formulario Ventas/Configuración/Giros llena la lista: FillRecords.
        ''' </summary>
        Public Function GetRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

    End Class
End Namespace
