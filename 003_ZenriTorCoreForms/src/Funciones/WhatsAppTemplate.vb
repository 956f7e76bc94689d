Namespace Funciones
''' <summary>
''' Variables of the WhatsApp message templates (007 Módulos/Templates.GetWhatsAppVariables lists them):
''' the same shape as HtmlTemplate.Variable.
''' </summary>
Public Class WhatsAppTemplate

    Public Class Variable
        Public Property Campo As String
        Public Property Texto As String
        Public Property Descripción As String
        Public Property Ejemplo As String
    End Class

End Class
End Namespace
