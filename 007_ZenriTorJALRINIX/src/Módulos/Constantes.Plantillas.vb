Namespace Módulos
    ' Cooperativas, WhatsApp y SAT (007): Utilerías/TemplatesEditor.
    Partial Public Module Constantes
        ''' <summary>Error cuando la plantilla pedida ya no existe (su código vuelve en 0).</summary>
        Public Const MensajeInformaciónNoDisponible As String = "La información solicitada ya no está disponible."
    End Module
End Namespace
