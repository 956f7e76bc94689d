' Stand-in for DevComponents DotNetBar (commercial suite): the member 007's ticket window (PuntoDeVenta/Documentos.Renglones.vb)
' reads after a cell edit.
Namespace DevComponents.AdvTree
    Partial Public Class CellEditEventArgs
        ''' <summary>True when the edit was cancelled (the user pressed Escape or a handler cancelled it).</summary>
        Public ReadOnly Property IsUserCanceled As Boolean
            Get
                Return Cancel
            End Get
        End Property
    End Class
End Namespace
