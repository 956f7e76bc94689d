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

End Class
End Namespace
