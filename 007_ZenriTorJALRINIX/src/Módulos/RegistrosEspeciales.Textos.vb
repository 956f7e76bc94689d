' Impresión (007): lo que Módulos/RegistrosEspeciales.vb nombra (valores de sus nombres y usos): el código de
' cada registro especial y los textos del aviso que lo protege (Mensajes.Show: mensaje, encabezado y el texto
' de la casilla, que ese aviso no muestra).
Namespace Módulos
    Public NotInheritable Class Menú
        Public Const Title As String = "JALRINIX"
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Artículos
    Public NotInheritable Class Códigos
        ''' <summary>Artículo genérico de las ventas sin artículo del catálogo.</summary>
        Public Const SinEspecificar As String = "SIN ESPECIFICAR"
    End Class

    Public NotInheritable Class Lista
        Public NotInheritable Class Metadatos
            Public Const Subtítulo As String = "Artículos"
        End Class
    End Class

    Partial Public Class Registro
        Public NotInheritable Class Metadatos
            Public NotInheritable Class Control
                Public NotInheritable Class Alternativo
                    Public Const Title As String = "El artículo sin especificar es un registro especial del sistema: no se puede modificar ni eliminar."
                End Class
            End Class
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Clientes
    Public NotInheritable Class RFC
        ''' <summary>El cliente de mostrador (PUBLICO EN GENERAL del seed, el cliente de las comandas).</summary>
        Public Const ClientesVarios As String = Comunes.General.ClientePrincipal
    End Class

    Partial Public Class Registro
        Public NotInheritable Class Metadatos
            Public NotInheritable Class Control
                Public NotInheritable Class Alternativo
                    Public NotInheritable Class Etiqueta
                        Public NotInheritable Class PublicoGeneral
                            Public Const Title As String = "El cliente público en general es un registro especial del sistema: no se puede modificar ni eliminar."
                            Public Const Subtítulo As String = "Clientes"
                        End Class
                    End Class
                End Class
            End Class
        End Class
    End Class
End Namespace
