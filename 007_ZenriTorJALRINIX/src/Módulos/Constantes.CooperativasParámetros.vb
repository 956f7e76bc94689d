Namespace Módulos
    ' Cooperativas, WhatsApp y SAT (007): Cooperativas/Configuración/Parámetros y Cooperativas/Pescadores.
    Partial Public Module Constantes
        ''' <summary>Atributo de estilo con el color de la fuente.</summary>
        Public Const AtributoColorFuente As String = "ForeColor"
        ''' <summary>Carpeta del programa en el registro de Windows (la misma que usa la báscula).</summary>
        Public Const DirectorioRegEdit As String = "ZenriTor\"
        Public Const MensajeSalirNoGuardado As String = "¿ Desea salir sin guardar los cambios ?"
        ''' <summary>Entre los caracteres escritos y los máximos ("3 de 10").</summary>
        Public Const CaracterSeparatorLenght As String = " de "
        ' Cooperativas/Pescadores.
        ''' <summary>Texto de una caja vacía (y de ningún cliente o proveedor elegido).</summary>
        Public Const ValorCeroNulo As String = ""
        Public Const MensajeFormularioListo As String = "Listo"
        ''' <summary>Entre los caracteres escritos y los máximos ("3 de 10").</summary>
        Public Const SeparadorMediciónCaracteresLongitud As String = " de "
        Public Const MensajeCerrarFormulario As String = "¿ Desea cerrar el formulario sin guardar los cambios ?"
    End Module
End Namespace
