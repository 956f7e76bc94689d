Namespace My.Resources
    ' Cooperativas, WhatsApp y SAT (007): InformaciónTimbradoPuntoDeVenta concatena My.Resources.Código con texto.
    Partial Friend NotInheritable Class TextoCódigo
        Public Shared Operator &(Valor As TextoCódigo, Texto As String) As String
            Return Valor.Texto & Texto
        End Operator
    End Class
End Namespace
