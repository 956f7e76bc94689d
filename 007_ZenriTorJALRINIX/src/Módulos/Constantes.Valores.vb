Namespace Módulos
    ''' <summary>
    ''' Texts, symbols and SQL pieces the files read from Constantes: values written from their names and uses.
    ''' </summary>
    Partial Public Module Constantes
        ''' <summary>
        ''' Progress text ending in an ellipsis, like Eliminando, unlike the finished-state texts
        ''' MsgFinalizaConError and MsgFinalizaSinError.
        ''' </summary>
        Public Const Actualizando As String = "Actualizando..."
        ''' <summary>
        ''' Same empty string as ConstStrEmpty and VACIO, so comparing against any of the three
        ''' gives the same result.
        ''' </summary>
        Public Const Cadena_Vacía As String = ""
        Public Const Calle As String = "Calle"
        ''' <summary>
        ''' Zero as a String, so joining it with other text gives the character 0 rather than adding
        ''' anything.
        ''' </summary>
        Public Const Cero As String = "0"
        Public Const Ciudad As String = "Ciudad"
        ''' <summary>
        ''' A one-character String, like Punto.
        ''' </summary>
        Public Const Coma As String = ","
        Public Const ConstStrEmpty As String = ""
        ''' <summary>
        ''' A display label; with the other field labels, an underscore in the name becomes a space
        ''' in the text, as Código_Postal gives "Código postal".
        ''' </summary>
        Public Const Código As String = "Código"
        Public Const Código_Postal As String = "Código postal"
        Public Const Eliminando As String = "Eliminando..."
        Public Const Estado As String = "Estado"
        Public Const MensajeEstableciendoEstructuraColección As String = "Estableciendo estructura colección"
        Public Const MensajeEstructuraColeccionEstablecida As String = "Estructura coleccion establecida"
        Public Const MensajeExcepcionFillRecords As String = "Excepcion fill records"
        ''' <summary>
        ''' Its value is its own name.
        ''' </summary>
        Public Const Mensajes As String = "Mensajes"
        Public Const MsgActualizandoTablas As String = "Actualizando tablas..."
        Public Const MsgFinalizaConError As String = "Finaliza con error"
        Public Const MsgFinalizaSinError As String = "Finaliza sin error"
        Public Const MsgLeyendoDatosDeTablas As String = "Leyendo datos de tablas..."
        Public Const Municipio As String = "Municipio"
        Public Const Nombre As String = "Nombre"
        Public Const Número_Exterior As String = "Número exterior"
        Public Const Número_Interior As String = "Número interior"
        Public Const País As String = "País"
        Public Const Punto As String = "."
        Public Const Teléfono_1 As String = "Teléfono 1"
        Public Const Teléfono_2 As String = "Teléfono 2"
        Public Const VACIO As String = ""
    End Module
End Namespace
