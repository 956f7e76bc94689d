' DevComponents DotNetBar stand-in: the ExplorerBar control (a side bar of collapsible groups), only as far
' as JALRINIX's Clientes form uses it: a control that can be locked (Enabled) with the rest of the form.
Namespace DevComponents.DotNetBar
    Public Class ExplorerBar
        Inherits System.Windows.Forms.Panel
    End Class
End Namespace

' The flag 007's Ventas/ClientesResumido window reads late-bound on a text box before handling a change of
' its text: whether the user changed the text (TextBoxBase.Modified), so the program's own settings of the
' text (the designer's mask, clearing the fields) leave the window's state alone.
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        Public ReadOnly Property ModificarEstadoDeControles As Boolean
            Get
                Return Modified
            End Get
        End Property
    End Class
    Partial Public Class MaskedTextBoxAdv
        Public ReadOnly Property ModificarEstadoDeControles As Boolean
            Get
                Return Modified
            End Get
        End Property
    End Class
End Namespace
