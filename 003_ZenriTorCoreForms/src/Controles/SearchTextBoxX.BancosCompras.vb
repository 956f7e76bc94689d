Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Otros nombres con que los formularios de JALRINIX Compras/Movimientos y Bancos/Movimientos llaman a
    ''' MostrarResultados: ofrecen los registros hallados para elegir el del control.
    ''' </summary>
    Public Sub BuscandoRegistro(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub InvokeRegistroSeleccionado(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class
End Namespace
