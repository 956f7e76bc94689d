Namespace Global.a
''' <summary>
''' Hidden text named by Formularios/Ventas/Clientes.Acciones.vb that no part holds: it returns its own name
''' (nothing is decoded).
''' </summary>
Partial Friend Class ag
    Shared Function mvp() As String
        Return "mvp"
    End Function
End Class
End Namespace
