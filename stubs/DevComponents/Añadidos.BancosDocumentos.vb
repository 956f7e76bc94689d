' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's Bancos Documentos window calls.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>Si el botón atiende un clic: habilitado (Bancos Documentos lo lee antes de actuar).</summary>
        Public ReadOnly Property CanClick As Boolean
            Get
                Return Enabled
            End Get
        End Property
    End Class

    Partial Public Class ButtonItem
        ''' <summary>Si el elemento atiende un clic: habilitado.</summary>
        Public ReadOnly Property CanClick As Boolean
            Get
                Return Enabled
            End Get
        End Property
    End Class
End Namespace
