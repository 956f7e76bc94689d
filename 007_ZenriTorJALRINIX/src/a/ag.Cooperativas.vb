Imports ZenriTor.JALRINIX
Namespace Global.a
''' <summary>
''' Cooperativas: accessors of hidden texts that Database/Módulos/Cooperativas names and no part holds;
''' each returns its own name (nothing is decoded).
''' </summary>
Partial Friend Class ag
    ''' <summary>
    ''' Namespace Global.a puts ag under the root namespace a whatever the project's root namespace
    ''' is, so callers reach these members as a.ag.ota() and so on. Each one returns its own name
    ''' and touches no state.
    ''' </summary>
    Shared Function ota() As String
        Return "ota"
    End Function
    Shared Function otw() As String
        Return "otw"
    End Function
    Shared Function oty() As String
        Return "oty"
    End Function
    ''' <summary>
    ''' The run from pmy through pns returns three-character texts that compare as ordinary strings.
    ''' Since pmy and pmz differ only in their last letter, a caller that picks the wrong one still
    ''' compiles and silently gets the other key.
    ''' </summary>
    Shared Function pmy() As String
        Return "pmy"
    End Function
    Shared Function pmz() As String
        Return "pmz"
    End Function
    Shared Function pna() As String
        Return "pna"
    End Function
    Shared Function pnb() As String
        Return "pnb"
    End Function
    Shared Function pnc() As String
        Return "pnc"
    End Function
    Shared Function pnd() As String
        Return "pnd"
    End Function
    Shared Function pne() As String
        Return "pne"
    End Function
    Shared Function pnf() As String
        Return "pnf"
    End Function
    ''' <summary>
    ''' Returns the text png, its own name, as the other accessors here do.
    ''' </summary>
    Shared Function png() As String
        Return "png"
    End Function
    Shared Function pnh() As String
        Return "pnh"
    End Function
    Shared Function pni() As String
        Return "pni"
    End Function
    Shared Function pnj() As String
        Return "pnj"
    End Function
    Shared Function pnk() As String
        Return "pnk"
    End Function
    Shared Function pnl() As String
        Return "pnl"
    End Function
    Shared Function pnm() As String
        Return "pnm"
    End Function
    Shared Function pnn() As String
        Return "pnn"
    End Function
    Shared Function pno() As String
        Return "pno"
    End Function
    Shared Function pnp() As String
        Return "pnp"
    End Function
    Shared Function pnq() As String
        Return "pnq"
    End Function
    Shared Function pnr() As String
        Return "pnr"
    End Function
    Shared Function pns() As String
        Return "pns"
    End Function
End Class
End Namespace
