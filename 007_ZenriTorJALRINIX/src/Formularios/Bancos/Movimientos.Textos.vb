Namespace Formularios.Bancos

    ' Lo que Movimientos.vb nombra.
    Partial Class Movimientos

        ''' <summary>La ventana marco del programa: el ancho de esta pantalla se toma de la pantalla que la muestra.</summary>
        Private NotInheritable Class ZonaJALRINIX
            Public Shared ReadOnly Property ContainerControlPrincipal As Control
                Get
                    Return My.Forms.Marco
                End Get
            End Property
        End Class

    End Class

End Namespace
