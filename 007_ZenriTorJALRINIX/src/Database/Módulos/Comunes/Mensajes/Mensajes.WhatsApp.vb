Namespace Database.Módulos.Comunes.Mensajes

    ''' <summary>Nombre con que Formularios/Herramientas/WhatsAppMasivo lee el texto del mensaje (late-bound).</summary>
    Partial Public Class Registro

        ''' <summary>El contenido del mensaje (men_con).</summary>
        Public ReadOnly Property Mensaje As String
            Get
                Return Contenido
            End Get
        End Property

    End Class

End Namespace
