' ListadoDeSeries holds the serial numbers collected for one article line, together with its tree
' node.
Imports Stimulsoft.Report
Namespace Módulos
Public Module Inventarios
    Public Class ListadoDeSeries
        Public Property Nodo As DevComponents.AdvTree.Node
        Public Property Artículo As String
        Public Property Renglón As Integer
        Public Property Series As New List(Of String)
    End Class

End Module
End Namespace
