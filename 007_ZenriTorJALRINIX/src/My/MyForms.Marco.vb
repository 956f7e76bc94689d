Namespace My

    ' Reportes y Consultas (007): My.Forms.Marco, la ventana marco (principal) del programa, que las
    ' ventanas de consultas usan para tomar el tamaño de su pantalla.
    Partial Friend Module MyProject
        Partial Friend NotInheritable Class MyForms

            Private m_Marco As Form

            ''' <summary>La primera ventana abierta del programa (la principal); sin ninguna abierta, una ventana sin mostrar.</summary>
            Public ReadOnly Property Marco As Form
                Get
                    If System.Windows.Forms.Application.OpenForms.Count > 0 Then Return System.Windows.Forms.Application.OpenForms(0)
                    If m_Marco Is Nothing OrElse m_Marco.IsDisposed Then m_Marco = New Form
                    Return m_Marco
                End Get
            End Property

        End Class
    End Module

End Namespace

Namespace My

    ' Cooperativas, WhatsApp y SAT (007): Especiales/InformaciónTimbradoPago toma el tamaño de la pantalla de
    ' My.Forms.MainForm: la misma ventana marco.
    Partial Friend Module MyProject
        Partial Friend NotInheritable Class MyForms
            Public ReadOnly Property MainForm As Form
                Get
                    Return Marco
                End Get
            End Property
        End Class
    End Module

End Namespace
