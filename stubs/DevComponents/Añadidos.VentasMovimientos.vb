' Stand-in for DevComponents DotNetBar (commercial suite): what 007's Ventas/Movimientos reads on its
' controls: IsReadOnly of the buttons (a read-only button's click is not attended; False by default)
' IsInputReadOnly of the date input (the date can't be typed while it is True) and Bloqueado of the
' amount input (True while it is locked: its changes are not attended; False by default).
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>True mientras el botón es de sólo lectura: su clic no se atiende.</summary>
        Public Property IsReadOnly As Boolean
    End Class
    Partial Public Class ButtonItem
        ''' <summary>True mientras el elemento es de sólo lectura: su clic no se atiende.</summary>
        Public Property IsReadOnly As Boolean
    End Class
End Namespace

Namespace DevComponents.Editors
    Partial Public Class DoubleInput
        ''' <summary>True mientras el control está bloqueado: sus cambios no se atienden.</summary>
        Public Property Bloqueado As Boolean
    End Class
End Namespace

Namespace DevComponents.Editors.DateTimeAdv
    Partial Public Class DateTimeInput
        ''' <summary>True: el teclado no cambia la fecha (el calendario sigue su propio Enabled).</summary>
        Public Property IsInputReadOnly As Boolean

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim Tecla As Keys = keyData And Keys.KeyCode
            If IsInputReadOnly AndAlso (Tecla = Keys.Up OrElse Tecla = Keys.Down OrElse (Tecla >= Keys.D0 AndAlso Tecla <= Keys.D9) OrElse (Tecla >= Keys.NumPad0 AndAlso Tecla <= Keys.NumPad9)) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class
End Namespace
