Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Nombre con que Especiales/SolicitarRegistro de JALRINIX llama a MostrarResultados: ofrece
    ''' los registros hallados (búsqueda rápida) para elegir el del control.
    ''' </summary>
    Public Sub RellenarBúsquedaRápida(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    ''' <summary>Nombre con que Generales/Sucursales de JALRINIX llama a MostrarResultados.</summary>
    Public Sub MostrarResultadosBusquedas(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class
End Namespace
