Namespace Módulos
    ' Cooperativas, WhatsApp y SAT (007): Herramientas/WhatsAppMasivo.
    Partial Public Module Constantes
        ''' <summary>Valor sin configurar: instancia o token de WhatsApp de la licencia, mensaje vacío.</summary>
        Public Const NORMAL_BASEDATOS As String = ""
        ''' <summary>Texto de la casilla de los avisos de error de WhatsAppMasivo (la casilla no se muestra).</summary>
        Public Const ImágenGeneral As String = ""
        ''' <summary>Fecha en el formato de MySQL.</summary>
        Public Const FormatoFechaMySQL As String = "yyyy-MM-dd"
    End Module
End Namespace
