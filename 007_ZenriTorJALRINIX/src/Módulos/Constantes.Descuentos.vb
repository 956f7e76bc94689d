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
        ' Artículo/ListaDePrecios.
        Public Const ValorCampoNulo As String = ""
        Public Const Elipses As String = "..."
        ' Códigos (decimales) de los símbolos del botón Guardar al añadir y al guardar (ChrW(CInt(...))).
        Public Const KeyLaminaAgregar As String = "57669"
        Public Const KeyLaminaGuardar As String = "57697"
        Public Const Añadir As String = "Añadir"
        Public Const Guardar As String = "Guardar"
        ' Separador entre la ruta del programa y su carpeta en el registro (el mismo con que escribe Configuración/Parámetros).
        Public Const RutaOpcionesUsuario As String = "\"
        Public Class Listas
            Public Class De
                Public Const Precios As String = "Listas de precios"
            End Class
        End Class
        ' Artículo/NúmerosDeSerieConsecutivos.
        Public Const MensajeGenerandoNúmerosDeSerieConsecutivos As String = "Capture el primer número de serie y la cantidad a generar"
    End Module
End Namespace
