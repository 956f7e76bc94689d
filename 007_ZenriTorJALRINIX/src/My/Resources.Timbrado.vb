Namespace My.Resources
    ' Cooperativas, WhatsApp y SAT (007): InformaciónTimbradoPuntoDeVenta concatena My.Resources.Código con texto.
    Partial Friend NotInheritable Class TextoCódigo
        Public Shared Operator &(Valor As TextoCódigo, Texto As String) As String
            Return Valor.Texto & Texto
        End Operator
    End Class
End Namespace

Namespace My.Resources
    ' Cooperativas, WhatsApp y SAT (007): textos de Especiales/InformaciónTimbradoFactura (My.Resources.Lenguaje.Lenguaje).
    Partial Friend Class Lenguaje
        Friend Class Lenguaje
            ''' <summary>Periodicidades de la factura global: las dos primeras letras son la clave del SAT (c_Periodicidad).</summary>
            Friend Shared ReadOnly Property Clave_Periodicidad_Mensual As String = "04 - Mensual"
            Friend Shared ReadOnly Property Clave_Periodicidad_Bimestral As String = "05 - Bimestral"
            ''' <summary>El catálogo c_Periodicidad del SAT no tiene clave trimestral ni anual.</summary>
            Friend Shared ReadOnly Property Clave_Periodicidad_Trimestral As String = "Trimestral"
            Friend Shared ReadOnly Property Clave_Periodicidad_Anual As String = "Anual"
            Friend Shared ReadOnly Property Notificación_Usar_F6_Para_Buscar As String = "Listo. Use F6 para buscar"
            ''' <summary>Entre los caracteres escritos y los máximos ("3 de 10").</summary>
            Friend Shared ReadOnly Property TextoBarraEstado_CaracteresMáximos As String = " de "
            Friend Shared ReadOnly Property Title_Catálogo_Configuración_Predeterminada As String = "Información del timbrado"
            Friend Shared ReadOnly Property Boton_Cancelar As String = "Cancelar"
            Friend Shared ReadOnly Property Boton_Guardar As String = "Guardar"
        End Class
    End Class
End Namespace

Namespace My.Resources
    ' Cooperativas, WhatsApp y SAT (007): símbolo del botón Guardar de Cooperativas/Pescadores (como Símbolos.Guardar).
    Partial Friend Class Símbolos
        Friend Shared ReadOnly Property Save() As String
            Get
                Return Guardar
            End Get
        End Property
    End Class
End Namespace
