Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Named late-bound by JALRINIX's Inventarios/VerificadorDePrecios: True once the
    ''' form has shown the record picked for the typed code, so the box's button does not search it again;
    ''' any later change of the text clears it.
    ''' </summary>
    Public Property Cancel As Boolean = False

    Private Sub Cancel_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        Cancel = False
    End Sub

End Class
End Namespace
