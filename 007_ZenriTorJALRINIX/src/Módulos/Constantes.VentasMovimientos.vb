Namespace Módulos
    Partial Public Module Constantes
        ' Ventas Movimientos (007): textos de Cadena/Caracteres que lee Formularios/Ventas/Movimientos.
        Partial Public Class Cadena
            ''' <summary>Texto de la herramienta de búsqueda (en Movimientos muestra la descripción del renglón).</summary>
            Public Const DefaultSearchActionToolText As String = "DESCRIPCIÓN"
            ''' <summary>Apartado del registro de Windows entre RegistroWindows.Path y el directorio de la empresa (como Báscula).</summary>
            Public Const ApartadoRegistro As String = "ZenriTor\"
            ''' <summary>Valor del registro con el último directorio donde se guardó un reporte.</summary>
            Public Const LlaveDirectorio As String = "Directorio"
            ''' <summary>Valor del registro: carga automática al abrir (True si falta).</summary>
            Public Const LlaveCargarAuto As String = "CargarAutomático"
            ''' <summary>Clave de las acciones especiales del usuario con sus roles, y el rol que muestra la edición del descuento.</summary>
            Public Const LlaveEspecialRoles As String = "ROLES"
            Public Const LlaveEspecialRolesEditDiscountVisible As String = "EDITARDESCUENTO"
            Public Const AbreParéntesis As String = " ("
            Public Const CierraParéntesis As String = ")"
            Public Const Etiqueta_Activo As String = "ACTIVO"
            Public Const Etiqueta_Cancelado As String = "CANCELADO"
        End Class
        Partial Public Class Caracteres
            Public Const BarraInvertida As String = "\"
            Public Const Tilde As String = "~"
            Public Const Arroba As String = "@"
        End Class
    End Module
End Namespace
