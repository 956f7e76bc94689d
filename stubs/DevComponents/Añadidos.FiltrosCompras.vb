' Stand-in for DevComponents DotNetBar (commercial suite): the flags 007's purchase filters (Filtros/Compras/Documentos
' and Auxiliar) read late-bound before attending an event of their controls: Modificado ("attend it when True", as
' DesBloquearEvento) on the buttons, the type combo and the date inputs, and ButtonIsPushing on the buttons ("attend
' it when False": the opposite of DesBloquearEvento), and ReadOnly on the date inputs (Auxiliar).
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>Otro nombre de DesBloquearEvento: True atiende el clic del botón.</summary>
        Public Property Modificado As Boolean
            Get
                Return DesBloquearEvento
            End Get
            Set(value As Boolean)
                DesBloquearEvento = value
            End Set
        End Property

        ''' <summary>Lo contrario de DesBloquearEvento: mientras es True el clic no se atiende.</summary>
        Public ReadOnly Property ButtonIsPushing As Boolean
            Get
                Return Not DesBloquearEvento
            End Get
        End Property
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    Partial Public Class ComboBoxEx
        ''' <summary>Otro nombre de DesBloquearEvento: True atiende el cambio de elemento.</summary>
        Public Property Modificado As Boolean
            Get
                Return DesBloquearEvento
            End Get
            Set(value As Boolean)
                DesBloquearEvento = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevComponents.Editors.DateTimeAdv
    Partial Public Class DateTimeInput
        ''' <summary>True atiende el cambio de fecha; False lo ignora mientras el programa la pone (ver ButtonX.DesBloquearEvento).</summary>
        Public Property Modificado As Boolean = True

        ''' <summary>Otro nombre de IsInputReadOnly (Auxiliar no atiende el cambio de una fecha de sólo lectura).</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return IsInputReadOnly
            End Get
            Set(value As Boolean)
                IsInputReadOnly = value
            End Set
        End Property
    End Class
End Namespace
