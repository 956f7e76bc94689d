Namespace Database.Módulos.Comunes.Avisos

    ''' <summary>
    ''' Avisos.vb names the hidden texts of a.ag without the class (hlo, hen, pfj…): these forward to them
    ''' (kdd, absent from a.ag, is My.Resources.Cadenas.kdd, which returns its own name). The SQL pieces stay
    ''' hidden, so the statements of this class fail at run time.
    ''' </summary>
    Friend Module Ocultos
        Friend Function hen() As String
            Return ag.hen()
        End Function
        Friend Function hjt() As String
            Return ag.hjt()
        End Function
        Friend Function hlo() As String
            Return ag.hlo()
        End Function
        Friend Function hlq() As String
            Return ag.hlq()
        End Function
        Friend Function hlu() As String
            Return ag.hlu()
        End Function
        Friend Function hmw() As String
            Return ag.hmw()
        End Function
        Friend Function hmx() As String
            Return ag.hmx()
        End Function
        Friend Function kdd() As String
            Return My.Resources.Cadenas.kdd()
        End Function
        Friend Function ota() As String
            Return ag.ota()
        End Function
        Friend Function otw() As String
            Return ag.otw()
        End Function
        Friend Function oty() As String
            Return ag.oty()
        End Function
        Friend Function pfj() As String
            Return ag.pfj()
        End Function
        Friend Function pfk() As String
            Return ag.pfk()
        End Function
        Friend Function pfl() As String
            Return ag.pfl()
        End Function
        Friend Function pfn() As String
            Return ag.pfn()
        End Function
        Friend Function pfo() As String
            Return ag.pfo()
        End Function
        Friend Function pfp() As String
            Return ag.pfp()
        End Function
        Friend Function pfq() As String
            Return ag.pfq()
        End Function
        Friend Function pfr() As String
            Return ag.pfr()
        End Function
        Friend Function pfs() As String
            Return ag.pfs()
        End Function
        Friend Function pft() As String
            Return ag.pft()
        End Function
        Friend Function pfu() As String
            Return ag.pfu()
        End Function
        Friend Function pfv() As String
            Return ag.pfv()
        End Function
    End Module

End Namespace
