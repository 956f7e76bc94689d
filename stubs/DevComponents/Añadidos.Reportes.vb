Namespace DevComponents.DotNetBar
    ' Reportes (007): Formularios/Reportes/Configurar llena su lista de tipos con New ComboBoxItem(valor, nombre) y lee el
    ' tipo elegido (y busca el del reporte) en el Symbol de cada elemento: sin uno puesto, Symbol es el valor con que se creó.
    Partial Public Class ComboBoxItem
        Private _Symbol As String
        Public Property Symbol As String
            Get
                Return If(_Symbol, Name)
            End Get
            Set(value As String)
                _Symbol = value
            End Set
        End Property
    End Class
End Namespace
