Namespace Controles
    Partial Public Class SearchTextBoxX

        ''' <summary>
        ''' Artículos (007): the article screen shows a lookup's candidates with Seleccionar (= MostrarResultados).
        ''' </summary>
        Public Sub Seleccionar(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
            MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
        End Sub

    End Class
End Namespace
