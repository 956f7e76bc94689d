Namespace Módulos
    ' Impresión (007): texto del pie de los tickets (ImpresiónDirecta.ImprimeFooter).
    Partial Public Module Mensajes
        Public Const GraciasCompraEstado As String = "GRACIAS POR SU COMPRA"
    End Module
End Namespace
