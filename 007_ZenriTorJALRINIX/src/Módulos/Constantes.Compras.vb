Namespace Módulos
    ' Compras
    Partial Public Module Constantes
        ''' <summary>
        ''' Sufijo de los parámetros que llevan los valores del registro original en las sentencias
        ''' UPDATE de Compras ("@ccm_cod_Original").
        ''' </summary>
        Public Const SufijoRegistroOriginal As String = "_Original"
        ''' <summary>Estado de la barra al terminar una operación.</summary>
        Public Const MensajeEstadoListo As String = "Listo"
    End Module
End Namespace
