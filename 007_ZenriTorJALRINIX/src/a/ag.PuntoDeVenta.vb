Imports ZenriTor.JALRINIX
Namespace Global.a
''' <summary>
''' Punto de venta formularios: accessors of hidden texts that Formularios/PuntoDeVenta names and no part holds;
''' each returns its own name (nothing is decoded). eb_* are hidden symbols read through their ig member.
''' </summary>
Partial Friend Class ag
    ''' <summary>
    ''' Each accessor here is Shared and keeps no state, so callers use it as ag.hgb() without
    ''' creating an ag. The result is a compile-time literal that matches the method's own name, so
    ''' hgb gives "hgb" and lyj gives "lyj". Renaming a method without also editing its literal
    ''' breaks that match, and nothing in the code checks it.
    ''' </summary>
    Shared Function hgb() As String
        Return "hgb"
    End Function
    Shared Function ibx() As String
        Return "ibx"
    End Function
    Shared Function ift() As String
        Return "ift"
    End Function
    Shared Function jcf() As String
        Return "jcf"
    End Function
    Shared Function lti() As String
        Return "lti"
    End Function
    Shared Function ltl() As String
        Return "ltl"
    End Function
    Shared Function lto() As String
        Return "lto"
    End Function
    Shared Function ltp() As String
        Return "ltp"
    End Function
    Shared Function ltq() As String
        Return "ltq"
    End Function
    ''' <summary>
    ''' The names are case-insensitive in Visual Basic, so a new accessor that differs from an
    ''' existing one only by letter case would collide with it.
    ''' </summary>
    Shared Function lyj() As String
        Return "lyj"
    End Function
    Shared Function mhp() As String
        Return "mhp"
    End Function
    Shared Function mhq() As String
        Return "mhq"
    End Function
    Shared Function mhr() As String
        Return "mhr"
    End Function
    Shared Function mhs() As String
        Return "mhs"
    End Function
    Shared Function mht() As String
        Return "mht"
    End Function
    Shared Function mhu() As String
        Return "mhu"
    End Function
    ''' <summary>
    ''' Inside ag, an unqualified call spelled Mid binds to this parameterless member before the
    ''' runtime's Mid string function. Code in this class that needs the library function must
    ''' therefore qualify it.
    ''' </summary>
    Shared Function mid() As String
        Return "mid"
    End Function
    Shared Function mie() As String
        Return "mie"
    End Function
    Shared Function mmp() As String
        Return "mmp"
    End Function
    Shared Function mmt() As String
        Return "mmt"
    End Function
    Shared Function mmv() As String
        Return "mmv"
    End Function
    Shared Function mmw() As String
        Return "mmw"
    End Function
    Shared Function mmx() As String
        Return "mmx"
    End Function
    Shared Function mnb() As String
        Return "mnb"
    End Function
    Shared Function mnc() As String
        Return "mnc"
    End Function
    Shared Function mnd() As String
        Return "mnd"
    End Function
    Shared Function mne() As String
        Return "mne"
    End Function
    Shared Function mnf() As String
        Return "mnf"
    End Function
    Shared Function mng() As String
        Return "mng"
    End Function
    Shared Function mnh() As String
        Return "mnh"
    End Function
    Shared Function mni() As String
        Return "mni"
    End Function
    Shared Function mnj() As String
        Return "mnj"
    End Function
    Shared Function mnk() As String
        Return "mnk"
    End Function
    Shared Function mnl() As String
        Return "mnl"
    End Function
    Shared Function mnm() As String
        Return "mnm"
    End Function
    Shared Function mnn() As String
        Return "mnn"
    End Function
    Shared Function mno() As String
        Return "mno"
    End Function
    Shared Function mnp() As String
        Return "mnp"
    End Function
    Shared Function mnq() As String
        Return "mnq"
    End Function
    Shared Function mnr() As String
        Return "mnr"
    End Function
    Shared Function mns() As String
        Return "mns"
    End Function
    Shared Function mnt() As String
        Return "mnt"
    End Function
    Shared Function mnu() As String
        Return "mnu"
    End Function
    Shared Function mnv() As String
        Return "mnv"
    End Function
    Shared Function mnw() As String
        Return "mnw"
    End Function
    Shared Function mnx() As String
        Return "mnx"
    End Function
    Shared Function mny() As String
        Return "mny"
    End Function
    Shared Function mnz() As String
        Return "mnz"
    End Function
    Shared Function moa() As String
        Return "moa"
    End Function
    Shared Function mob() As String
        Return "mob"
    End Function
    Shared Function moc() As String
        Return "moc"
    End Function
    ''' <summary>
    ''' Mod is a reserved operator keyword, so the declaration needs brackets. The brackets only
    ''' escape the keyword: they are not part of the name or of the returned text, which is plain
    ''' "mod".
    ''' </summary>
    Shared Function [mod]() As String
        Return "mod"
    End Function
    Shared Function moe() As String
        Return "moe"
    End Function
    ''' <summary>
    ''' Each eb_ class is NotInheritable and holds only a Shared ig accessor. It is reached through
    ''' its full nested path, such as ag.eb_Aceptar.ig().
    ''' </summary>
    Friend NotInheritable Class eb_Aceptar
        ''' <summary>
        ''' This returns "ig", the accessor's name, and not "eb_Aceptar". The value alone therefore
        ''' cannot tell a caller which symbol it came from.
        ''' </summary>
        Shared Function ig() As String
            Return "ig"
        End Function
    End Class
    Friend NotInheritable Class eb_Cerrar
        ''' <summary>
        ''' The result is the same "ig" text as eb_Aceptar.ig. Code that must tell Cerrar apart from
        ''' the other symbols has to rely on the class it calls, not on the returned string.
        ''' </summary>
        Shared Function ig() As String
            Return "ig"
        End Function
    End Class
    Friend NotInheritable Class eb_FormularioAbierto
        ''' <summary>
        ''' This matches the other two ig accessors character for character. All three values
        ''' therefore compare equal in any dictionary or Select Case that uses them.
        ''' </summary>
        Shared Function ig() As String
            Return "ig"
        End Function
    End Class
End Class
End Namespace
