Namespace Módulos
    ' Punto de venta: los nombres que sus formularios leen de Constantes.
    Partial Public Module Constantes
        ''' <summary>Une los caracteres escritos con el máximo en la barra de estado ("12 de 40").</summary>
        Public CaracteresDisponibles As String = " de "
        ''' <summary>Lo mismo que CaracteresDisponibles en los formularios que lo nombran así.</summary>
        Public GuionBajoConEspacio As String = " _ "
        ''' <summary>El texto vacío con que se limpian los campos y se reconoce el renglón vacío.</summary>
        Public ValorCadenaCero As String = ""
        ''' <summary>Cierra el valor de un parámetro especial (marca, valor, IdentificadorFinal).</summary>
        Public IdentificadorFinal As String = ";"
        Public MensajeLecturaHecha As String = "Información leída."
        Public MensajeRegistroModificado As String = "El registro fue modificado. ¿Desea salir sin guardar los cambios?"
        Public MensajeIngresarRegistroPrimero As String = "Seleccione primero un registro"
        Public MensajeRegistroSeleccionado As String = " (seleccionado)"
    End Module
End Namespace
