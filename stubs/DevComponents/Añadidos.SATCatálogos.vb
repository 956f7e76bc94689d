' Stand-in for DevComponents DotNetBar (commercial suite): other generations' names of the two flags 007's SAT
' catalogue windows read late-bound before handling a change or a click (Formas de pago reads Modificado on the
' text boxes and CancelClick on the buttons): Regímenes fiscales IsBusy, Unidades CargandoInformación (both
' "handle it when True"), Bancos SuppressKeyPress ("handle it when False").
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        ''' <summary>Modificado (el texto lo cambió el usuario), como lo lee Regímenes fiscales.</summary>
        Public ReadOnly Property IsBusy As Boolean
            Get
                Return Modificado
            End Get
        End Property

        ''' <summary>Modificado, como lo lee Unidades.</summary>
        Public ReadOnly Property CargandoInformación As Boolean
            Get
                Return Modificado
            End Get
        End Property

        ''' <summary>Lo contrario de Modificado (un cambio que no hizo el usuario), como lo lee Bancos.</summary>
        Public ReadOnly Property SuppressKeyPress As Boolean
            Get
                Return Not Modificado
            End Get
        End Property
    End Class
End Namespace

Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>CancelClick (el clic se atiende), como lo lee Regímenes fiscales.</summary>
        Public ReadOnly Property IsBusy As Boolean
            Get
                Return CancelClick
            End Get
        End Property

        ''' <summary>Lo contrario de CancelClick, como lo lee Bancos.</summary>
        Public ReadOnly Property SuppressKeyPress As Boolean
            Get
                Return Not CancelClick
            End Get
        End Property
    End Class
End Namespace
