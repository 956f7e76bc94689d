Namespace Controles
Partial Public Class ShadowPanel
    ''' <summary>
    ''' Lo que Ventas/ClientesResumido de JALRINIX lee en el panel que contiene el botón del código antes de
    ''' atender su clic: True (por omisión) deja que el clic cambie el estado de la ventana.
    ''' </summary>
    Public Property ModificarEstadoDeControles As Boolean = True
End Class
End Namespace
