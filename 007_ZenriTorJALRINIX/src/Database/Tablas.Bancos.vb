Namespace Database
    ''' <summary>
    ''' Columnas de las tablas de Bancos que nombran las pantallas (sql/01-esquema.sql).
    ''' </summary>
    Partial Public Class Tablas
        Public Class Bancos
            Public Class Configuración
                Public Class Rubros
                    Public Class Columnas
                        ' bancfgrub no tiene más clave que el código: Id y Rubro son la misma columna.
                        Public Class Id
                            Public Const NombreFísico As String = "bcr_cod"
                        End Class
                        Public Class Rubro
                            Public Const NombreFísico As String = "bcr_cod"
                        End Class
                        Public Class Nombre
                            Public Const NombreFísico As String = "bcr_nom"
                        End Class
                    End Class
                End Class
            End Class
        End Class
    End Class
End Namespace
