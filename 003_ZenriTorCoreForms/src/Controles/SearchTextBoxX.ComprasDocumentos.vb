Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Nombre con que Formularios/Compras/Documentos de JALRINIX (Compras Documentos, 007) llama a
    ''' MostrarResultados: ofrece los registros hallados para elegir el del control.
    ''' </summary>
    Public Sub ShowControls(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class
End Namespace
