' Generales (007): Empresa reads this flag late-bound on the panel that holds a control before handling its event.
Namespace Controles
    Partial Public Class ShadowPanel
        ''' <summary>True atiende los eventos de los controles que contiene; False los ignora.</summary>
        Public Property Bloquear As Boolean = True
    End Class
End Namespace
