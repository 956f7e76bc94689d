Imports ZenriTor.JALRINIX
Namespace Global.a
''' <summary>
''' Bancos y Compras formularios: accessors of hidden texts that Formularios/Bancos and Formularios/Compras name
''' and no part holds; each returns its own name (nothing is decoded).
''' </summary>
Partial Friend Class ag
    Shared Function hdy() As String
        Return "hdy"
    End Function
    Shared Function ijd() As String
        Return "ijd"
    End Function
    Shared Function hfw() As String
        Return "hfw"
    End Function
End Class
End Namespace
