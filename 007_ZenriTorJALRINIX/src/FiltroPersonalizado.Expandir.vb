Namespace Filtros.Personalizados
    Partial Public Class FiltroPersonalizado
        ' Filtros (007): SQLPersonalizado llama este método por nombre (PropiedadesControl.ControlExpandir) al pulsar F6
        ' sobre un filtro: abre la búsqueda como lo hace F6 dentro de la caja.
        Public Sub Expandir()
            ctrRegistro.PerformButtonCustomClick()
        End Sub
    End Class
End Namespace
