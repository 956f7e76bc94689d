Namespace Módulos
    Partial Public Module Constantes
        ' Inicio (007): lo que usan la ventana principal y la conexión con el LicenciasManager.
        ''' <summary>Marca de dato sin definir (la misma que revisa la ventana principal en el PAC).</summary>
        Public ReadOnly Property Nada As String
            Get
                Return My.Resources.Cadena_Sin_Definir
            End Get
        End Property
        Public PanelNovedadesEstilo As String = "PanelNovedades"
        Public EstiloSuperTooltip As String = "SuperTooltip"
        Public InformationBarTítuloEstilo As String = "InformationBarTítulo"
        Public InformationBarDescripciónEstilo As String = "InformationBarDescripción"
    End Module
End Namespace
