Imports ZenriTor.JALRINIX
Namespace Global.a
''' <summary>
''' Accessors of hidden texts that Formularios/Utilerías/WhatsAppTemplatesEditor, Formularios/WhatsApp/Mensajes
''' and Formularios/Cooperativas name and no part holds; each returns its own name (nothing is decoded).
''' </summary>
Partial Friend Class ag
    Shared Function mul() As String
        Return "mul"
    End Function
    Shared Function mum() As String
        Return "mum"
    End Function
    Shared Function juk() As String
        Return "juk"
    End Function
    Shared Function mue() As String
        Return "mue"
    End Function
    Shared Function muf() As String
        Return "muf"
    End Function
    Shared Function mug() As String
        Return "mug"
    End Function
    Shared Function muj() As String
        Return "muj"
    End Function
    Shared Function muo() As String
        Return "muo"
    End Function
    Shared Function mup() As String
        Return "mup"
    End Function
    Shared Function muq() As String
        Return "muq"
    End Function
    Shared Function mur() As String
        Return "mur"
    End Function
End Class
End Namespace
