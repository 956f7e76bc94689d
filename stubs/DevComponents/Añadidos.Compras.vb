' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's Compras windows call.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>
        ''' Las pantallas leen esta marca (en tiempo de ejecución) antes de atender un evento del
        ''' control: True atiende el evento, False lo ignora mientras se llena el control desde código.
        ''' </summary>
        Public Property DesBloquearEvento As Boolean = True
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    Partial Public Class SwitchButton
        ''' <summary>True atiende los eventos del control; False los ignora (ver ButtonX).</summary>
        Public Property DesBloquearEvento As Boolean = True
    End Class
    Partial Public Class ComboBoxEx
        ''' <summary>True atiende los eventos del control; False los ignora (ver ButtonX).</summary>
        Public Property DesBloquearEvento As Boolean = True
    End Class
End Namespace
