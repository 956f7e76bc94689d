Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Nombre con que las pantallas de Inventarios de JALRINIX (VerificadorDePrecios) llaman a
    ''' MostrarResultados: ofrece los registros hallados para elegir el del control.
    ''' </summary>
    Public Sub BuscarRegistros(Datos As DataTable, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub BuscarRegistros(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    ''' <summary>
    ''' Nombre con que Inventarios/Clasificaciones llama a MostrarResultados: ofrece los registros
    ''' hallados y escribe en el control la propiedad ColumnaMostrar del elegido.
    ''' </summary>
    Public Sub BuscarInformación(Datos As IList, ColumnaMostrar As String, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas, ColumnNameToShow:=ColumnaMostrar)
    End Sub

    ''' <summary>
    ''' Nombre con que Inventarios/Artículo/Paquete llama a MostrarResultados (artículos hallados por lo tecleado).
    ''' </summary>
    Public Sub MostrarBusquedaDeRegistros(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    ''' <summary>
    ''' Marca que Inventarios/Artículo/Paquete pone (en tiempo de ejecución) cuando el control cambió su registro.
    ''' </summary>
    Public Property HasChanged As Boolean

End Class
End Namespace
