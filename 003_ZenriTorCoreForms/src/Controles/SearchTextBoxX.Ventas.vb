Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Otros nombres con que los formularios de Ventas y Compras de JALRINIX (Configuración: Giros,
    ''' Tipos) llaman a MostrarResultados: ofrecen los registros hallados para elegir el del control.
    ''' </summary>
    Public Sub MostrarBúsqueda(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub LoadResults(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub Buscar(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class
End Namespace
