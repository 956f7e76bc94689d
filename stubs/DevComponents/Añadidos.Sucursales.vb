' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's Generales/Sucursales reads
' late-bound on the control that raised an event: True while the control is locked, so its text
' changes are ignored (False, the default, handles them).
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        ''' <summary>True mientras el control está bloqueado: sus cambios no se atienden.</summary>
        Public Property Bloqueado As Boolean
    End Class
    Partial Public Class MaskedTextBoxAdv
        ''' <summary>True mientras el control está bloqueado: sus cambios no se atienden.</summary>
        Public Property Bloqueado As Boolean
    End Class
End Namespace

Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>True mientras el botón está bloqueado: su clic no se atiende.</summary>
        Public Property Bloqueado As Boolean
    End Class
End Namespace

Namespace DevComponents.Editors
    Partial Public Class IntegerInput
        ''' <summary>True mientras el control está bloqueado: sus cambios no se atienden.</summary>
        Public Property Bloqueado As Boolean
    End Class
End Namespace
