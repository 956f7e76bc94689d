' Stand-in for DevComponents DotNetBar (commercial suite): whether a mouse button is held down on a button, which 007's
' SeleccionarEmpresa reads late-bound before acting on a click.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>Si hay un botón del ratón oprimido sobre el botón (entre MouseDown y MouseUp).</summary>
        Public ReadOnly Property IsMouseDown As Boolean
            Get
                Return Capture AndAlso MouseButtons <> MouseButtons.None
            End Get
        End Property
    End Class
End Namespace
