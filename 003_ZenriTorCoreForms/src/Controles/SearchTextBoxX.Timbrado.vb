Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Nombre con que InformaciónTimbradoPuntoDeVenta de JALRINIX llama a MostrarResultados: ofrece los
    ''' registros hallados para elegir el del control.
    ''' </summary>
    Public Sub TraerRegistro(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    ''' <summary>Lo mismo, con el nombre que usa InformaciónTimbradoPago.</summary>
    Public Sub MostrarSeleccionarRegistro(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class
End Namespace
