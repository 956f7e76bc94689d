Namespace Módulos
    ' Formularios/WhatsApp/Mensajes.
    Partial Public Module Constantes
        ''' <summary>Encabezado del aviso al cerrar la ventana de mensajes con cambios sin guardar.</summary>
        Public Const MensajeVentanaGrabarCerrarModificado As String = "¿ Desea cerrar la ventana sin guardar los cambios ?"
        ''' <summary>Texto de la etiqueta del código cuando no hay mensaje seleccionado.</summary>
        Public Const MensajeSeleccione As String = "Seleccione"
        ''' <summary>Lo que sigue al código del mensaje en su etiqueta.</summary>
        Public Const MensajeSufijoParaCódigo As String = "."
        ''' <summary>Entre los caracteres tecleados y los permitidos en el contador de la barra de estado.</summary>
        Public Const MensajeSuperiorMaxLengthTextBoxEditBasic As String = " / "
        ''' <summary>Notificación tras un cambio en el mensaje o en la lista.</summary>
        Public Const MensajeCambiahechos As String = "Cambios sin guardar"
    End Module
End Namespace
