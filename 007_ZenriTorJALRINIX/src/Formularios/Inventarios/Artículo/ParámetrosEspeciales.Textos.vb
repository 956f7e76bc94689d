Namespace Formularios.Inventarios.Artículo
''' <summary>
''' Conteos y parámetros especiales: names ParámetrosEspeciales (.vb, .designer.vb) reads.
''' The commission is kept as [INVART_COMISION=type|amount] (Core's marker, this separator and seal).
''' </summary>
Partial Public Class ParámetrosEspeciales
    ''' <summary>Sin referencia (no se muestra en la barra de estado).</summary>
    Private Const NO_DEFINIDA As String = ""
    ''' <summary>Parámetros vacíos a los que cada interruptor encendido agrega su marca.</summary>
    Private Const NO_DEFINIDO As String = ""
    Private Const MENSAJE_RESERVADO As String = "..."
    ''' <summary>Separa el tipo y el importe de la comisión (un carácter: se parte con CChar).</summary>
    Private Const MENSAJE_PARAMETRO As String = "|"
    ''' <summary>Cierra la marca de la comisión ([INVART_COMISION=…]).</summary>
    Private Const String_Sello As String = "]"
    Private Const MensajeMarcadoCambios As String = "Marque los parámetros especiales del artículo."
    Private Const MensajeGuardarSalir As String = "Hay cambios sin guardar. ¿Desea salir sin guardarlos?"
    Private Const ParámetrosEspecialesDescripción As String = "Parámetros especiales del artículo"
    ''' <summary>Símbolo (fuente de símbolos) del título de un catálogo.</summary>
    Private Shared ReadOnly IconoCatalogo As String = ChrW(&HF02D)
    ''' <summary>Nombres de estilo que el diseñador da a sus controles (EstiloProvider.SetEstilo).</summary>
    Private NotInheritable Class EstiloVenatanasEnum
        Public Const Catalogo As String = "Catalogo"
        Public Const Comun As String = "Comun"
        Public Const PieFormulario As String = "PieFormulario"
        Public Const Grupos As String = "Grupos"
        Public Const AreaTrabajo As String = "AreaTrabajo"
        Public Const Botonera As String = "Botonera"
        Public Const CancelarCerrar As String = "CancelarCerrar"
        Public Const SombreadoPanelNoShadowSencillo As String = "SombreadoPanelNoShadowSencillo"
        Public Const Control As String = "Control"
        Public Const [Decimal] As String = "Decimal"
        Public Const EtiquetaItalicNormal As String = "EtiquetaItalicNormal"
        Public Const ControlOnOffSencillo As String = "ControlOnOffSencillo"
    End Class
End Class
End Namespace
