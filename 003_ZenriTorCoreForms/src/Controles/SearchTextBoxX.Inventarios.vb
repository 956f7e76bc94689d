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

End Class
End Namespace
