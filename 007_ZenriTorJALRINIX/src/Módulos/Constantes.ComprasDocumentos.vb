Namespace Módulos
    Partial Public Module Constantes
        ' Compras Documentos (007): piezas que nombra Formularios/Compras/Documentos, escritas de sus nombres y usos.
        ''' <summary>Comparaciones de las búsquedas por texto (el texto escapado sigue entre comillas).</summary>
        Public Const Mayor As String = " >= '"
        Public Const Menor As String = " <= '"
        ''' <summary>Clave de la ventana de documentos de compras (derechos y ayuda de sus diálogos).</summary>
        Public Const FormularioPrincipal_Documentos As String = "COMDOC"
        Public Const MensajeCancelarRegistroPagosRealizados As String = "El documento tiene pagos aplicados: no se puede cancelar."
    End Module
End Namespace
