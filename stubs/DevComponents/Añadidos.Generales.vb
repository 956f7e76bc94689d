' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's Generales windows (Empresa) read
' late-bound on a control, or on the panel holding a button, before handling its event.
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        ''' <summary>True atiende los eventos del control; False los ignora (como DesBloquearEvento).</summary>
        Public Property Bloquear As Boolean = True
    End Class
    Partial Public Class MaskedTextBoxAdv
        ''' <summary>True atiende los eventos del control; False los ignora.</summary>
        Public Property Bloquear As Boolean = True
    End Class
End Namespace

Namespace DevComponents.DotNetBar
    Partial Public Class PanelEx
        ''' <summary>True atiende los eventos de los botones que contiene; False los ignora.</summary>
        Public Property Bloquear As Boolean = True
    End Class
End Namespace

Namespace DevComponents.Editors
    Partial Public Class IntegerInput
        ''' <summary>True atiende los eventos del control; False los ignora.</summary>
        Public Property Bloquear As Boolean = True
    End Class
End Namespace
