' DevComponents DotNetBar stand-in: the ExplorerBar control (a side bar of collapsible groups), only as far
' as JALRINIX's Clientes form uses it: a control that can be locked (Enabled) with the rest of the form.
Namespace DevComponents.DotNetBar
    Public Class ExplorerBar
        Inherits System.Windows.Forms.Panel
    End Class
End Namespace
