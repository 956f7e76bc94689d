' Stand-in for DevComponents DotNetBar (commercial suite): members of ComboBoxItem and of the advanced property grid that
' 007's query windows and 003's query designer call.
Namespace DevComponents.DotNetBar
    ' Formularios/Consultas/Configurar llena su lista de tipos con New ComboBoxItem(valor, nombre)
    ' y guarda el tipo elegido desde el Value del elemento: sin uno puesto, Value es el valor con que se creó.
    Partial Public Class ComboBoxItem
        Private _Value As Object
        Public Property Value As Object
            Get
                Return If(_Value, Name)
            End Get
            Set(value As Object)
                _Value = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevComponents.DotNetBar
    ' 003's ConsultasGridEditor (the query designer) formats the property grids' trees through
    ' PropertyTree.Styles(0), the style of the grid's property nodes: the tree of a grid keeps one node style.
    Partial Public Class AdvPropertyGrid
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            If PropertyTree.Styles.Count = 0 Then PropertyTree.Styles.Add(New ElementStyle())
            MyBase.OnParentChanged(e)
        End Sub
    End Class
End Namespace
