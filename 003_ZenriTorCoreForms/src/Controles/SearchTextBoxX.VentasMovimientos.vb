Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Ventas Movimientos (JALRINIX): MostrarCatálogo es otro nombre de MostrarResultados (ofrece los
    ''' registros hallados para elegir el del control).
    ''' </summary>
    Public Sub MostrarCatálogo(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    ''' <summary>Ventas Vendedores (JALRINIX): otro nombre de MostrarResultados.</summary>
    Public Sub ShowFinderDialog(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    ''' <summary>
    ''' False mientras el formulario mantiene el control (le pone un registro él mismo): entonces la
    ''' selección no se atiende. True por omisión.
    ''' </summary>
    Public Property MantenimientoDeEntrada As Boolean = True

End Class
End Namespace
