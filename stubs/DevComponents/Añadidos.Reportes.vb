' Stand-in for DevComponents DotNetBar (commercial suite): the member of ComboBoxItem that 007's Reportes/Configurar reads.
Namespace DevComponents.DotNetBar
    ' Formularios/Reportes/Configurar llena su lista de tipos con New ComboBoxItem(valor, nombre) y lee el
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

Namespace DevComponents.DotNetBar
    ' Reportes (007): Filtros/Comunes/RangoFechas pregunta a sus botones y fechas, antes de atender su evento, si son de sólo lectura.
    Partial Public Class ButtonX
        ''' <summary>Un botón no se escribe: es de sólo lectura cuando está deshabilitado.</summary>
        Public Function GetReadOnly() As Boolean
            Return Not Enabled
        End Function
    End Class
End Namespace

Namespace DevComponents.Editors.DateTimeAdv
    Partial Public Class DateTimeInput
        ''' <summary>True cuando el teclado no cambia la fecha (IsInputReadOnly) o la fecha está deshabilitada.</summary>
        Public Function GetReadOnly() As Boolean
            Return IsInputReadOnly OrElse Not Enabled
        End Function
    End Class
End Namespace
