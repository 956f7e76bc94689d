' Stand-in for DevComponents DotNetBar (commercial suite): members 007's Punto de venta windows name
' (Pago reads Builded/Constructing late-bound on the amount inputs and the buttons, NombreTicket
' IsChangingValue on its text box; MostrarTotales and Efectivo set a label's symbol set).
Namespace DevComponents.Editors
    Partial Public Class DoubleInput
        ''' <summary>
        ''' Si el control ya está construido en pantalla (su handle existe): Pago no atiende cambios
        ''' de importe mientras el formulario se construye.
        ''' </summary>
        Public ReadOnly Property Builded As Boolean
            Get
                Return IsHandleCreated
            End Get
        End Property
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        ' Si el texto lo está cambiando el usuario (TextBoxBase.Modified): NombreTicket sólo marca el
        ' formulario como modificado por esos cambios.
        Public ReadOnly Property IsChangingValue As Boolean
            Get
                Return Modified
            End Get
        End Property
    End Class
End Namespace

Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>
        ''' Si el botón ya quedó construido en pantalla (su handle existe): Pago sólo atiende el clic
        ''' de un botón construido.
        ''' </summary>
        Public ReadOnly Property Constructing As Boolean
            Get
                Return IsHandleCreated
            End Get
        End Property
    End Class

    Partial Public Class LabelItem
        Public Property SymbolSet As eSymbolSet
    End Class
End Namespace
