Namespace Módulos
    ''' <summary>
    ''' Herramientas/Interfaz: names its pieces read from Constantes, values written from their names and uses.
    ''' </summary>
    Partial Public Module Constantes
        ''' <summary>Between the characters used and the maximum ("5 de 1,000").</summary>
        Public Const MensajeCaracteresFin As String = " de "
        ''' <summary>Text of the next button on the step before the last (it runs the step's work).</summary>
        Public Const MensajeSiguiente As String = "Siguiente"
        ''' <summary>Text of the next button on the other steps.</summary>
        Public Const MensajeAvanzar As String = "Avanzar"
    End Module
End Namespace
