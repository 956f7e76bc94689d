Namespace Database
    ''' <summary>
    ''' Cooperativas, WhatsApp y SAT (007): las columnas que Cooperativas/Pescadores nombra como título de sus
    ''' búsquedas (Columnas.Nombre.ToString: "Nombre").
    ''' </summary>
    Partial Public Class Tablas
        Public Class Cooperativas
            Public Class Pescadores
                Public Enum Columnas
                    Nombre
                End Enum
            End Class
        End Class
        Public Class Ventas
            Public Class Clientes
                Public Enum Columnas
                    Nombre
                End Enum
            End Class
        End Class
        Public Class Compras
            Public Class Proveedores
                Public Enum Columnas
                    Nombre
                End Enum
            End Class
        End Class
    End Class
End Namespace
