Namespace Database.Módulos.Ventas.Clientes
    Partial Public Class Registro
        ''' <summary>
        ''' Ventas Movimientos (007): el nombre con que la forma de movimientos copia el cliente elegido al
        ''' documento (= Clonar: el destino queda apuntando a una copia nueva).
        ''' </summary>
        Public Sub CopyTo(ByRef Destino As Registro)
            Clonar(Destino)
        End Sub
    End Class
End Namespace
