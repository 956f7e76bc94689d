Namespace Controles
    Partial Public Class SearchTextBoxX

        ''' <summary>
        ''' Movimientos de inventario (007): the movements screen shows a folio lookup's candidates with RenderSearchBox (= MostrarResultados).
        ''' </summary>
        Public Sub RenderSearchBox(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
            MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
        End Sub

        ''' <summary>
        ''' Movimientos de inventario (007): whether a change of the box counts for the screen's live save rule (the form's
        ''' ChangeValue recomputes what can be saved only for such boxes), and the mark the form sets once a record is taken.
        ''' </summary>
        Public Property AccessFastControls As Boolean = True
        Public Property ObjetoSeleccionado As Boolean

    End Class

    Partial Public Class CaptureGrid

        ''' <summary>Movimientos de inventario (007): separators of a row's values (column, row end) the movements screen joins.</summary>
        Public ReadOnly Property SearchColumn As String = vbTab
        Public ReadOnly Property SearchRow As String = vbCrLf

    End Class
End Namespace
