Namespace Módulos
    ''' <summary>
    ''' Inventarios formularios (Configuración/Movimientos): names the form reads from Constantes, values written from their names and uses.
    ''' </summary>
    Partial Public Module Constantes
        ''' <summary>Aviso que deja el formulario listo para capturar tras cargar (o al fallar).</summary>
        Public Const MensajeCamposObligatoriosNuevo As String = "Capture los campos obligatorios"
    End Module
End Namespace
