Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Nombres con que los catálogos SAT de JALRINIX (Aduanas, Bancos, FormasDePago, RegímenesFiscales,
    ''' Unidades) llaman a MostrarResultados: ofrecen los registros hallados para elegir el del control.
    ''' </summary>
    Public Sub Facet(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub SeleccionadoDeResultados(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub ShowSeleccionadorDialog(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub ShowListaRegistros(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub DesplegarMultiplesResultados(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class
End Namespace
