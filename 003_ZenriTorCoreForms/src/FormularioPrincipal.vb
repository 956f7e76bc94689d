''' <summary>
''' La ventana principal del programa para las ventanas que se acomodan sobre ella: ctrShadowPanel es el
''' panel de su área de trabajo (sin ventana principal registrada, el área de trabajo de la pantalla).
''' </summary>
Public Module FormularioPrincipal
  Public Property ctrShadowPanel As Control = New Control With {.Bounds = Screen.PrimaryScreen.WorkingArea}
End Module
