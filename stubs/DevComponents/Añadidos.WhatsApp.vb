' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's WhatsAppMasivo window reads
' late-bound on a combo box before handling a change of its selection.
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class ComboBoxEx
        ''' <summary>
        ''' Si el usuario no puede cambiar la selección: con True la lista no se despliega ni atiende teclas.
        ''' </summary>
        Public Property [ReadOnly] As Boolean

        Protected Overrides Sub OnDropDown(e As EventArgs)
            If [ReadOnly] Then DroppedDown = False
            MyBase.OnDropDown(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If [ReadOnly] Then e.SuppressKeyPress = True : e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub
    End Class
End Namespace
