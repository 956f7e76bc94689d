' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's Compras windows call.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>
        ''' Las pantallas leen esta marca (en tiempo de ejecución) antes de atender un evento del
        ''' control: True atiende el evento, False lo ignora mientras se llena el control desde código.
        ''' </summary>
        Public Property DesBloquearEvento As Boolean = True
        ''' <summary>
        ''' Como el ButtonX de la suite (que no es un Button de WinForms), lanza Click aunque el botón
        ''' esté oculto (las pantallas usan botones ocultos como acciones: ctrActualizar), pero no si está deshabilitado.
        ''' </summary>
        Public Shadows Sub PerformClick()
            If Enabled Then OnClick(EventArgs.Empty)
        End Sub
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
