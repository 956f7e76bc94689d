Namespace Módulos
    Partial Public Module Mensajes
        ' Ventas Movimientos (007): encabezado de la pregunta al salir de la captura sin guardar, y el aviso
        ' cuando el cliente capturado no se encontró.
        Public ReadOnly MessageNotSaveAutoFolio As String = "El movimiento no se ha guardado. ¿Desea descartar la captura?"
        Public ReadOnly MessageEnterSearchClient As String = "Capture o busque el código del cliente"
    End Module
End Namespace
