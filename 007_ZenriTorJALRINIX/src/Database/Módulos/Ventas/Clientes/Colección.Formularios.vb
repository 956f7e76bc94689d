Namespace Database.Módulos.Ventas.Clientes
    Partial Public Class Colección
        ''' <summary>
        ''' Nombres con que los formularios de Clientes (Clientes.BotonesYSegundoPlano.vb: AddRecords; ClientesResumido.vb: GetRecord)
        ''' llenan la colección: FillRecords.
        ''' </summary>
        Public Function AddRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        Public Function GetRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function
    End Class
End Namespace
