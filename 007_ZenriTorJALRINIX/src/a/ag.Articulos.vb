Namespace Global.a
''' <summary>
''' Hidden text named by Formularios/Inventarios/Artículos.Resultados.vb that no part holds: it returns its own name
''' (nothing is decoded).
''' </summary>
Partial Friend Class ag
    Shared Function kwd() As String
        Return "kwd"
    End Function
    Shared Function kiv() As String
        Return "kiv"
    End Function
End Class
End Namespace
