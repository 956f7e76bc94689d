Namespace Global.a
''' <summary>
''' Conteos y parámetros especiales: accessors of hidden texts that Formularios/Herramientas/ConteosDetalle names (grid
''' columns, the count service's request pieces and answer fields) and no part holds; each returns its own name (nothing
''' is decoded).
''' </summary>
Partial Friend Class ag
    ''' <summary>
    ''' Each function here takes no arguments, reads no state and returns a literal equal to its own
    ''' name; for example, iyd() gives the three characters iyd. The first call to any of them, as
    ''' to any Shared member of ag, runs the shared constructor in ag.Ocultos before returning.
    ''' </summary>
    Shared Function iyd() As String
        Return "iyd"
    End Function
    Shared Function jig() As String
        Return "jig"
    End Function
    ''' <summary>
    ''' The ke and kf runs continue in another part of ag: keq, kex, kfj and kfk are declared in
    ''' ag.Ocultos. Declaring any of these names a second time in any part would not compile, even
    ''' if the copy differed only in letter case.
    ''' </summary>
    Shared Function kec() As String
        Return "kec"
    End Function
    Shared Function ked() As String
        Return "ked"
    End Function
    Shared Function kei() As String
        Return "kei"
    End Function
    Shared Function kej() As String
        Return "kej"
    End Function
    Shared Function kek() As String
        Return "kek"
    End Function
    Shared Function kep() As String
        Return "kep"
    End Function
    Shared Function ket() As String
        Return "ket"
    End Function
    Shared Function kew() As String
        Return "kew"
    End Function
    ''' <summary>
    ''' key is not a reserved word in Visual Basic, so it works as a plain function name and returns
    ''' the text key.
    ''' </summary>
    Shared Function key() As String
        Return "key"
    End Function
    Shared Function kfa() As String
        Return "kfa"
    End Function
    Shared Function kfd() As String
        Return "kfd"
    End Function
    Shared Function kfl() As String
        Return "kfl"
    End Function
    Shared Function kfm() As String
        Return "kfm"
    End Function
    Shared Function kfn() As String
        Return "kfn"
    End Function
    Shared Function kfo() As String
        Return "kfo"
    End Function
    Shared Function kfp() As String
        Return "kfp"
    End Function
    Shared Function kfq() As String
        Return "kfq"
    End Function
    Shared Function kfr() As String
        Return "kfr"
    End Function
    Shared Function kfs() As String
        Return "kfs"
    End Function
    Shared Function kft() As String
        Return "kft"
    End Function
    Shared Function kfu() As String
        Return "kfu"
    End Function
    Shared Function kfv() As String
        Return "kfv"
    End Function
    Shared Function kfw() As String
        Return "kfw"
    End Function
    Shared Function kfx() As String
        Return "kfx"
    End Function
End Class
End Namespace
