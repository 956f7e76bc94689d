Namespace Módulos
    ''' <summary>
    ''' Inventarios: names its files read from Constantes, values written from their names and uses.
    ''' </summary>
    Partial Public Module Constantes
        Public Const VACÍO As String = ""
        Public Const MensajeGuardar As String = "Guardar"
        Public Const Diagonal As String = "/"
        Public Const NULL As String = ""
        Public Const ParámetroContraBarra As String = "\"
        Public Const ParámetroSeparadorDeCarpetas As String = "/"
        Public Const ParámetroCaracteresDisponibles As String = " de "
        Public Const ParámetroEspacio As String = " "
        ''' <summary>Separa las palabras de los nombres de enumeración (No_Recalcular) que las listas muestran con espacios.</summary>
        Public Const ParámetroGuiónMedio As String = "_"
        Public Const MensajeCambiosSinGuardar As String = "Cambios sin guardar"
        Public Const MensajeNoSeEncontraronResultados As String = "No se encontraron resultados"
    End Module
End Namespace
