Namespace Módulos
    ' Formularios de Ventas (Ventas formularios)
    Partial Public Module Constantes
        ''' <summary>Familia de letra de las etiquetas de Ventas/ParámetrosEspeciales (la de los demás diseños de Ventas).</summary>
        Public Const TipoFuenteControles As String = "Microsoft Sans Serif"
    End Module
End Namespace
