Namespace My.Resources

    ''' <summary>
    ''' Ventas formularios: Formularios/Ventas/Aplicaciones nombra las etiquetas como
    ''' Resources.Etiquetas (esta clase). Sus nombres no dicen nada (texto oculto): cada
    ''' accesor devuelve su propio nombre.
    ''' </summary>
    Partial Friend Class Etiquetas
        ''' <summary>
        ''' NameOf(hdr) is fixed when the code is compiled, so hdr yields the text "hdr" without any
        ''' resource lookup. Unlike a ResourceManager accessor, it never returns Nothing and does
        ''' not depend on the current UI culture.
        ''' </summary>
        Friend Shared ReadOnly Property hdr() As String
            Get
                ' The text comes from the identifier itself. Renaming the property through a
                ' refactoring changes the label text along with it, while a hand rename that
                ' leaves NameOf(hdr) behind no longer compiles.
                Return NameOf(hdr)
            End Get
        End Property
        ''' <summary>
        ''' The property is Shared and takes no parameters, so callers read Etiquetas.hds without an
        ''' instance. Every call returns the same three-character string "hds".
        ''' </summary>
        Friend Shared ReadOnly Property hds() As String
            Get
                Return NameOf(hds)
            End Get
        End Property
        Friend Shared ReadOnly Property hdu() As String
            Get
                Return NameOf(hdu)
            End Get
        End Property
        ''' <summary>
        ''' As with every accessor in this class, the returned length equals the name's length: hec
        ''' gives "hec", which is 3 characters.
        ''' </summary>
        Friend Shared ReadOnly Property hec() As String
            Get
                Return NameOf(hec)
            End Get
        End Property
        Friend Shared ReadOnly Property hek() As String
            Get
                Return NameOf(hek)
            End Get
        End Property
        Friend Shared ReadOnly Property hen() As String
            Get
                Return NameOf(hen)
            End Get
        End Property
        Friend Shared ReadOnly Property het() As String
            Get
                Return NameOf(het)
            End Get
        End Property
        ''' <summary>
        ''' The getter holds no state and no field, so reading hgl from several threads at once
        ''' always returns "hgl".
        ''' </summary>
        Friend Shared ReadOnly Property hgl() As String
            Get
                Return NameOf(hgl)
            End Get
        End Property
        Friend Shared ReadOnly Property hhc() As String
            Get
                Return NameOf(hhc)
            End Get
        End Property
        Friend Shared ReadOnly Property hho() As String
            Get
                Return NameOf(hho)
            End Get
        End Property
        Friend Shared ReadOnly Property hhv() As String
            Get
                Return NameOf(hhv)
            End Get
        End Property
        ''' <summary>
        ''' The class is Friend, so hic and its neighbours can be read only from this assembly; the
        ''' getter itself has no other effect.
        ''' </summary>
        Friend Shared ReadOnly Property hic() As String
            Get
                Return NameOf(hic)
            End Get
        End Property
        Friend Shared ReadOnly Property hij() As String
            Get
                Return NameOf(hij)
            End Get
        End Property
        Friend Shared ReadOnly Property him() As String
            Get
                Return NameOf(him)
            End Get
        End Property
        ''' <summary>
        ''' Accessors hrp through hrz each return their own name, so hrp gives "hrp" and hrz gives
        ''' "hrz". A form shows exactly those strings wherever it binds them.
        ''' </summary>
        Friend Shared ReadOnly Property hrp() As String
            Get
                Return NameOf(hrp)
            End Get
        End Property
        Friend Shared ReadOnly Property hrq() As String
            Get
                Return NameOf(hrq)
            End Get
        End Property
        Friend Shared ReadOnly Property hrs() As String
            Get
                Return NameOf(hrs)
            End Get
        End Property
        Friend Shared ReadOnly Property hrt() As String
            Get
                Return NameOf(hrt)
            End Get
        End Property
        Friend Shared ReadOnly Property hru() As String
            Get
                ' No fallback text exists: if a displayed label should read differently, the
                ' property name is the only thing that can change it.
                Return NameOf(hru)
            End Get
        End Property
        Friend Shared ReadOnly Property hrv() As String
            Get
                Return NameOf(hrv)
            End Get
        End Property
        Friend Shared ReadOnly Property hrw() As String
            Get
                Return NameOf(hrw)
            End Get
        End Property
        Friend Shared ReadOnly Property hrx() As String
            Get
                Return NameOf(hrx)
            End Get
        End Property
        Friend Shared ReadOnly Property hry() As String
            Get
                Return NameOf(hry)
            End Get
        End Property
        Friend Shared ReadOnly Property hrz() As String
            Get
                Return NameOf(hrz)
            End Get
        End Property
        ''' <summary>
        ''' hsc to hsm follow the same rule; for example, hsg returns "hsg" regardless of the
        ''' current culture or of the resources embedded in the project.
        ''' </summary>
        Friend Shared ReadOnly Property hsc() As String
            Get
                Return NameOf(hsc)
            End Get
        End Property
        Friend Shared ReadOnly Property hsd() As String
            Get
                Return NameOf(hsd)
            End Get
        End Property
        Friend Shared ReadOnly Property hse() As String
            Get
                Return NameOf(hse)
            End Get
        End Property
        Friend Shared ReadOnly Property hsf() As String
            Get
                Return NameOf(hsf)
            End Get
        End Property
        Friend Shared ReadOnly Property hsg() As String
            Get
                Return NameOf(hsg)
            End Get
        End Property
        Friend Shared ReadOnly Property hsi() As String
            Get
                Return NameOf(hsi)
            End Get
        End Property
        Friend Shared ReadOnly Property hsj() As String
            Get
                Return NameOf(hsj)
            End Get
        End Property
        Friend Shared ReadOnly Property hsm() As String
            Get
                Return NameOf(hsm)
            End Get
        End Property
        Friend Shared ReadOnly Property hsz() As String
            Get
                Return NameOf(hsz)
            End Get
        End Property
        ''' <summary>
        ''' hte returns "hte". No lookup means a missing resource can never blank this label the way
        ''' a ResourceManager key that is absent would.
        ''' </summary>
        Friend Shared ReadOnly Property hte() As String
            Get
                Return NameOf(hte)
            End Get
        End Property
        Friend Shared ReadOnly Property htm() As String
            Get
                Return NameOf(htm)
            End Get
        End Property
        Friend Shared ReadOnly Property htn() As String
            Get
                Return NameOf(htn)
            End Get
        End Property
        Friend Shared ReadOnly Property hts() As String
            Get
                Return NameOf(hts)
            End Get
        End Property
        ''' <summary>
        ''' huh is read like the others: the compiler turns NameOf(huh) into the constant "huh", so
        ''' the getter only returns a literal.
        ''' </summary>
        Friend Shared ReadOnly Property huh() As String
            Get
                Return NameOf(huh)
            End Get
        End Property
        Friend Shared ReadOnly Property hvi() As String
            Get
                Return NameOf(hvi)
            End Get
        End Property
        Friend Shared ReadOnly Property hvk() As String
            Get
                Return NameOf(hvk)
            End Get
        End Property
        Friend Shared ReadOnly Property hvr() As String
            Get
                Return NameOf(hvr)
            End Get
        End Property
        Friend Shared ReadOnly Property hxc() As String
            Get
                Return NameOf(hxc)
            End Get
        End Property
        ''' <summary>
        ''' From ibw onward, the names start with other letters, but the pattern is unchanged: ibw
        ''' returns "ibw".
        ''' </summary>
        Friend Shared ReadOnly Property ibw() As String
            Get
                Return NameOf(ibw)
            End Get
        End Property
        Friend Shared ReadOnly Property ids() As String
            Get
                Return NameOf(ids)
            End Get
        End Property
        Friend Shared ReadOnly Property idu() As String
            Get
                Return NameOf(idu)
            End Get
        End Property
        Friend Shared ReadOnly Property idx() As String
            Get
                Return NameOf(idx)
            End Get
        End Property
        Friend Shared ReadOnly Property ieb() As String
            Get
                Return NameOf(ieb)
            End Get
        End Property
        Friend Shared ReadOnly Property igf() As String
            Get
                Return NameOf(igf)
            End Get
        End Property
        Friend Shared ReadOnly Property iha() As String
            Get
                Return NameOf(iha)
            End Get
        End Property
        Friend Shared ReadOnly Property iih() As String
            Get
                Return NameOf(iih)
            End Get
        End Property
        Friend Shared ReadOnly Property ikj() As String
            Get
                Return NameOf(ikj)
            End Get
        End Property
        ''' <summary>
        ''' iom through ipc form a consecutive run of names. Each yields its own name, for example
        ''' iov returns "iov" and ipa returns "ipa".
        ''' </summary>
        Friend Shared ReadOnly Property iom() As String
            Get
                Return NameOf(iom)
            End Get
        End Property
        Friend Shared ReadOnly Property ion() As String
            Get
                Return NameOf(ion)
            End Get
        End Property
        Friend Shared ReadOnly Property iop() As String
            Get
                Return NameOf(iop)
            End Get
        End Property
        Friend Shared ReadOnly Property ioq() As String
            Get
                Return NameOf(ioq)
            End Get
        End Property
        Friend Shared ReadOnly Property ior() As String
            Get
                Return NameOf(ior)
            End Get
        End Property
        ''' <summary>
        ''' Two properties can never return the same text here, since each returns its own distinct
        ''' identifier; ios gives "ios" and iot gives "iot".
        ''' </summary>
        Friend Shared ReadOnly Property ios() As String
            Get
                Return NameOf(ios)
            End Get
        End Property
        Friend Shared ReadOnly Property iot() As String
            Get
                Return NameOf(iot)
            End Get
        End Property
        Friend Shared ReadOnly Property iou() As String
            Get
                Return NameOf(iou)
            End Get
        End Property
        Friend Shared ReadOnly Property iov() As String
            Get
                Return NameOf(iov)
            End Get
        End Property
        Friend Shared ReadOnly Property iow() As String
            Get
                Return NameOf(iow)
            End Get
        End Property
        Friend Shared ReadOnly Property iox() As String
            Get
                Return NameOf(iox)
            End Get
        End Property
        Friend Shared ReadOnly Property ioy() As String
            Get
                Return NameOf(ioy)
            End Get
        End Property
        Friend Shared ReadOnly Property ioz() As String
            Get
                Return NameOf(ioz)
            End Get
        End Property
        ''' <summary>
        ''' ipa returns "ipa". Adding a new label means declaring another property whose getter
        ''' returns NameOf of that same property.
        ''' </summary>
        Friend Shared ReadOnly Property ipa() As String
            Get
                Return NameOf(ipa)
            End Get
        End Property
        Friend Shared ReadOnly Property ipb() As String
            Get
                Return NameOf(ipb)
            End Get
        End Property
        Friend Shared ReadOnly Property ipc() As String
            Get
                Return NameOf(ipc)
            End Get
        End Property
        ''' <summary>
        ''' mus through mva continue the same scheme; for example, mux returns "mux" and mva returns
        ''' "mva".
        ''' </summary>
        Friend Shared ReadOnly Property mus() As String
            Get
                Return NameOf(mus)
            End Get
        End Property
        Friend Shared ReadOnly Property mut() As String
            Get
                Return NameOf(mut)
            End Get
        End Property
        Friend Shared ReadOnly Property muu() As String
            Get
                Return NameOf(muu)
            End Get
        End Property
        Friend Shared ReadOnly Property muv() As String
            Get
                Return NameOf(muv)
            End Get
        End Property
        Friend Shared ReadOnly Property muw() As String
            Get
                Return NameOf(muw)
            End Get
        End Property
        Friend Shared ReadOnly Property mux() As String
            Get
                Return NameOf(mux)
            End Get
        End Property
        Friend Shared ReadOnly Property muy() As String
            Get
                Return NameOf(muy)
            End Get
        End Property
        Friend Shared ReadOnly Property muz() As String
            Get
                Return NameOf(muz)
            End Get
        End Property
        ''' <summary>
        ''' mva is the last accessor in this part of the Partial class Etiquetas, and it returns
        ''' "mva" like the rest.
        ''' </summary>
        Friend Shared ReadOnly Property mva() As String
            Get
                ' If NameOf here named a different property, mva would silently return that other
                ' name, so each getter must name its own property.
                Return NameOf(mva)
            End Get
        End Property
    End Class

End Namespace
