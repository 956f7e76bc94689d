Namespace Módulos
    ''' <summary>
    ''' Inventarios formularios (Descuentos, Artículo/*): names the form reads from Constantes, values written from their names and uses.
    ''' </summary>
    Partial Public Module Constantes
        Public Const Cadena_Vacia As String = ""
        ''' <summary>Une los caracteres usados y el máximo en la barra de estado: "4 de 10".</summary>
        Public Const DeCaracteresMostrados As String = " de "
        Public Const MensajeListoParaPrepararse As String = "Listo"
        ' Artículo/Paquete: texto vacío de campos, formatos y títulos.
        Public Const CampoVacío As String = ""
        ' Artículo/NúmerosDeSerieConsecutivos.
        Public Const MensajeGenerandoNúmerosDeSerieConsecutivos As String = "Capture el primer número de serie y la cantidad a generar"
    End Module
End Namespace
