' Maps a special-action key string to a pair of display texts, a title and a tooltip, packed into
' an AccionEspecialInformaciónStruct. The single function GetAcciónEspecialDescripción holds the
' whole table as one Select Case over members of a.ag, with no shared state and no required call
' order. Many keys share entries: four blocks of thirty keys reuse the same thirty titles in the
' same order, all with the tooltip a.ag.niu, and several other keys repeat another key's title,
' tooltip or both. Keys that match no case yield the struct as freshly created.
Namespace Módulos
    Partial Public Module Aplicaciones

        ''' <summary>
        ''' Looks up AcciónEspecial in a fixed table and returns its title and tooltip. The result
        ''' is built in one local, filled by at most one branch, and returned at the single exit.
        ''' The function writes nothing outside that local, so it can be called at any time and from
        ''' any caller. Repeated calls with the same key give equal results for as long as the a.ag
        ''' members it reads keep their values.
        ''' </summary>
        Public Function GetAcciónEspecialDescripción(AcciónEspecial As String) As AccionEspecialInformaciónStruct
            ' Created before the Select so that a key with no matching Case still returns a usable
            ' value. In that case both Título and ToolTip stay at the defaults New leaves them
            ' with, and a caller that needs to tell an unknown key apart must test for those
            ' defaults itself.
            Dim Resultado As New AccionEspecialInformaciónStruct
            ' Cases are tested from top to bottom, and the first one whose value equals
            ' AcciónEspecial wins; later cases are not examined. If two a.ag members ever held the
            ' same value, only the earlier Case would be reachable. String equality follows the
            ' Option Compare setting in force. Under the default Binary setting it is exact and
            ' case-sensitive, so a key that differs only in letter case falls through to the
            ' defaults.
            Select Case AcciónEspecial
                ' Key a.ag.ijj gets title a.ag.nir with its own tooltip a.ag.nis. The same title
                ' a.ag.nir is reused further down for a.ag.ivi and a.ag.nip, each with a different
                ' tooltip, so the title alone does not identify the key.
                Case a.ag.ijj
                    Resultado.Título = a.ag.nir
                    Resultado.ToolTip = a.ag.nis
                ' First of four parallel blocks of thirty cases, running from a.ag.nar down to
                ' a.ag.nbv. Each block assigns the titles a.ag.nit, a.ag.niv, a.ag.niw and onward
                ' through a.ag.njx in the same order, and every case in a block uses the shared
                ' tooltip a.ag.niu. For example, a.ag.nar gives (nit, niu), and so do a.ag.nin,
                ' a.ag.nce and a.ag.ngg at the head of the other three blocks. A title added to
                ' the sequence needs a matching case in all four blocks to keep them aligned.
                Case a.ag.nar
                    Resultado.Título = a.ag.nit
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nas
                    Resultado.Título = a.ag.niv
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nau
                    Resultado.Título = a.ag.niw
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nav
                    Resultado.Título = a.ag.nix
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.naw
                    Resultado.Título = a.ag.niy
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nax
                    Resultado.Título = a.ag.niz
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nay
                    Resultado.Título = a.ag.nja
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.naz
                    Resultado.Título = a.ag.njb
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nba
                    Resultado.Título = a.ag.njc
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbb
                    Resultado.Título = a.ag.njd
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbc
                    Resultado.Título = a.ag.nje
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbd
                    Resultado.Título = a.ag.njf
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbe
                    Resultado.Título = a.ag.njg
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbf
                    Resultado.Título = a.ag.njh
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbg
                    Resultado.Título = a.ag.nji
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbh
                    Resultado.Título = a.ag.njj
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbi
                    Resultado.Título = a.ag.njk
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbj
                    Resultado.Título = a.ag.njl
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbk
                    Resultado.Título = a.ag.njm
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbl
                    Resultado.Título = a.ag.njn
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbm
                    Resultado.Título = a.ag.njo
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbn
                    Resultado.Título = a.ag.njp
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbo
                    Resultado.Título = a.ag.njq
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbp
                    Resultado.Título = a.ag.njr
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbq
                    Resultado.Título = a.ag.njs
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbr
                    Resultado.Título = a.ag.njt
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbs
                    Resultado.Título = a.ag.nju
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbt
                    Resultado.Título = a.ag.njv
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbu
                    Resultado.Título = a.ag.njw
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nbv
                    Resultado.Título = a.ag.njx
                    Resultado.ToolTip = a.ag.niu
                ' a.ag.nih shares its pair, title a.ag.njy and tooltip a.ag.njz, with a.ag.nil
                ' below. A caller cannot tell these two keys apart from the returned struct alone.
                Case a.ag.nih
                    Resultado.Título = a.ag.njy
                    Resultado.ToolTip = a.ag.njz
                ' From here to a.ag.nim, each key has a title and tooltip of its own, except
                ' a.ag.nil, which repeats a.ag.nih.
                Case a.ag.nii
                    Resultado.Título = a.ag.nka
                    Resultado.ToolTip = a.ag.nkb
                Case a.ag.nij
                    Resultado.Título = a.ag.nkc
                    Resultado.ToolTip = a.ag.nkd
                Case a.ag.nik
                    Resultado.Título = a.ag.nke
                    Resultado.ToolTip = a.ag.nkf
                ' a.ag.jjv uses the pair a.ag.nkg and a.ag.nkh, which no other case returns.
                Case a.ag.jjv
                    Resultado.Título = a.ag.nkg
                    Resultado.ToolTip = a.ag.nkh
                ' Duplicate of the a.ag.nih branch, with the same title and tooltip. Changing one
                ' branch without the other would make the two keys describe themselves
                ' differently.
                Case a.ag.nil
                    Resultado.Título = a.ag.njy
                    Resultado.ToolTip = a.ag.njz
                ' a.ag.kvi uses the pair a.ag.nki and a.ag.nkj, which no other case returns.
                Case a.ag.kvi
                    Resultado.Título = a.ag.nki
                    Resultado.ToolTip = a.ag.nkj
                ' a.ag.nim uses title a.ag.nkk. a.ag.niq further down also uses that title, but
                ' pairs it with tooltip a.ag.noi instead of a.ag.nkl.
                Case a.ag.nim
                    Resultado.Título = a.ag.nkk
                    Resultado.ToolTip = a.ag.nkl
                ' Second block of thirty, from a.ag.nin through a.ag.nfb. Its titles run in
                ' exactly the order of the first block, although the keys are different members.
                ' For instance, the seventh case, a.ag.ned, gives title a.ag.nja, just as a.ag.nay
                ' does as the seventh case of the first block.
                Case a.ag.nin
                    Resultado.Título = a.ag.nit
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nio
                    Resultado.Título = a.ag.niv
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ndz
                    Resultado.Título = a.ag.niw
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nea
                    Resultado.Título = a.ag.nix
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.neb
                    Resultado.Título = a.ag.niy
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nec
                    Resultado.Título = a.ag.niz
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ned
                    Resultado.Título = a.ag.nja
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nee
                    Resultado.Título = a.ag.njb
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nef
                    Resultado.Título = a.ag.njc
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.neg
                    Resultado.Título = a.ag.njd
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.neh
                    Resultado.Título = a.ag.nje
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nei
                    Resultado.Título = a.ag.njf
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nej
                    Resultado.Título = a.ag.njg
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nek
                    Resultado.Título = a.ag.njh
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nel
                    Resultado.Título = a.ag.nji
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nem
                    Resultado.Título = a.ag.njj
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nen
                    Resultado.Título = a.ag.njk
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.neo
                    Resultado.Título = a.ag.njl
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nep
                    Resultado.Título = a.ag.njm
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.neq
                    Resultado.Título = a.ag.njn
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ner
                    Resultado.Título = a.ag.njo
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nes
                    Resultado.Título = a.ag.njp
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.net
                    Resultado.Título = a.ag.njq
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.neu
                    Resultado.Título = a.ag.njr
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nev
                    Resultado.Título = a.ag.njs
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nex
                    Resultado.Título = a.ag.njt
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ney
                    Resultado.Título = a.ag.nju
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nez
                    Resultado.Título = a.ag.njv
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nfa
                    Resultado.Título = a.ag.njw
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nfb
                    Resultado.Título = a.ag.njx
                    Resultado.ToolTip = a.ag.niu
                ' a.ag.lcd and a.ag.ise both return title a.ag.nkm with tooltip a.ag.nkn. a.ag.jfg
                ' pairs the same title with tooltip a.ag.nkt, so three keys show one title.
                Case a.ag.lcd
                    Resultado.Título = a.ag.nkm
                    Resultado.ToolTip = a.ag.nkn
                ' Second use of title a.ag.nir, here with tooltip a.ag.nko.
                Case a.ag.ivi
                    Resultado.Título = a.ag.nir
                    Resultado.ToolTip = a.ag.nko
                ' Title a.ag.nkp appears here with tooltip a.ag.nkq, and again for a.ag.jkb with
                ' tooltip a.ag.noh.
                Case a.ag.ivj
                    Resultado.Título = a.ag.nkp
                    Resultado.ToolTip = a.ag.nkq
                ' Third block of thirty, from a.ag.nce through a.ag.ndi, again with the title
                ' sequence a.ag.nit to a.ag.njx and tooltip a.ag.niu. The key names skip from
                ' a.ag.nch to a.ag.ncj, but the title order does not skip, so the fifth case,
                ' a.ag.ncj, still receives the fifth title, a.ag.niy.
                Case a.ag.nce
                    Resultado.Título = a.ag.nit
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncf
                    Resultado.Título = a.ag.niv
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncg
                    Resultado.Título = a.ag.niw
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nch
                    Resultado.Título = a.ag.nix
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncj
                    Resultado.Título = a.ag.niy
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nck
                    Resultado.Título = a.ag.niz
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncl
                    Resultado.Título = a.ag.nja
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncm
                    Resultado.Título = a.ag.njb
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncn
                    Resultado.Título = a.ag.njc
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nco
                    Resultado.Título = a.ag.njd
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncp
                    Resultado.Título = a.ag.nje
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncq
                    Resultado.Título = a.ag.njf
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncr
                    Resultado.Título = a.ag.njg
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncs
                    Resultado.Título = a.ag.njh
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nct
                    Resultado.Título = a.ag.nji
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncu
                    Resultado.Título = a.ag.njj
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncv
                    Resultado.Título = a.ag.njk
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncw
                    Resultado.Título = a.ag.njl
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncx
                    Resultado.Título = a.ag.njm
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncy
                    Resultado.Título = a.ag.njn
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ncz
                    Resultado.Título = a.ag.njo
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nda
                    Resultado.Título = a.ag.njp
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ndb
                    Resultado.Título = a.ag.njq
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ndc
                    Resultado.Título = a.ag.njr
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ndd
                    Resultado.Título = a.ag.njs
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nde
                    Resultado.Título = a.ag.njt
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ndf
                    Resultado.Título = a.ag.nju
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ndg
                    Resultado.Título = a.ag.njv
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ndh
                    Resultado.Título = a.ag.njw
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ndi
                    Resultado.Título = a.ag.njx
                    Resultado.ToolTip = a.ag.niu
                ' Same pair as a.ag.lcd: title a.ag.nkm and tooltip a.ag.nkn.
                Case a.ag.ise
                    Resultado.Título = a.ag.nkm
                    Resultado.ToolTip = a.ag.nkn
                ' a.ag.jff uses the pair a.ag.nkr and a.ag.nks, which no other case returns.
                Case a.ag.jff
                    Resultado.Título = a.ag.nkr
                    Resultado.ToolTip = a.ag.nks
                ' Shares title a.ag.nkm with a.ag.lcd and a.ag.ise, but has its own tooltip,
                ' a.ag.nkt.
                Case a.ag.jfg
                    Resultado.Título = a.ag.nkm
                    Resultado.ToolTip = a.ag.nkt
                ' From a.ag.mcx down to a.ag.mdj, each key gets its own title and tooltip, drawn
                ' in rising order from a.ag.nku to a.ag.nob, two members per case. The keys in
                ' this run are not in the order of their names. Select Case needs no sorting; only
                ' the top-to-bottom first match matters.
                Case a.ag.mcx
                    Resultado.Título = a.ag.nku
                    Resultado.ToolTip = a.ag.nkv
                Case a.ag.mcy
                    Resultado.Título = a.ag.nkw
                    Resultado.ToolTip = a.ag.nkx
                Case a.ag.mcz
                    Resultado.Título = a.ag.nky
                    Resultado.ToolTip = a.ag.nkz
                Case a.ag.mda
                    Resultado.Título = a.ag.nla
                    Resultado.ToolTip = a.ag.nlb
                Case a.ag.mdb
                    Resultado.Título = a.ag.nlc
                    Resultado.ToolTip = a.ag.nld
                Case a.ag.mdm
                    Resultado.Título = a.ag.nle
                    Resultado.ToolTip = a.ag.nlf
                Case a.ag.mdc
                    Resultado.Título = a.ag.nlg
                    Resultado.ToolTip = a.ag.nlh
                Case a.ag.mdt
                    Resultado.Título = a.ag.nli
                    Resultado.ToolTip = a.ag.nlj
                Case a.ag.mdd
                    Resultado.Título = a.ag.nlk
                    Resultado.ToolTip = a.ag.nll
                Case a.ag.mgs
                    Resultado.Título = a.ag.nlm
                    Resultado.ToolTip = a.ag.nln
                Case a.ag.mde
                    Resultado.Título = a.ag.nlo
                    Resultado.ToolTip = a.ag.nlp
                ' Keys from the a.ag.mdX and a.ag.mgX names alternate through this stretch, while
                ' the title and tooltip members keep rising one pair per case. Inserting a case
                ' here means choosing its two members by hand; the order of the existing cases
                ' does not set them.
                Case a.ag.mgn
                    Resultado.Título = a.ag.nlq
                    Resultado.ToolTip = a.ag.nlr
                Case a.ag.mdf
                    Resultado.Título = a.ag.nls
                    Resultado.ToolTip = a.ag.nlt
                Case a.ag.mgo
                    Resultado.Título = a.ag.nlu
                    Resultado.ToolTip = a.ag.nlv
                Case a.ag.mdg
                    Resultado.Título = a.ag.nlw
                    Resultado.ToolTip = a.ag.nlx
                Case a.ag.mgp
                    Resultado.Título = a.ag.nly
                    Resultado.ToolTip = a.ag.nlz
                Case a.ag.mdh
                    Resultado.Título = a.ag.nma
                    Resultado.ToolTip = a.ag.nmb
                Case a.ag.mgq
                    Resultado.Título = a.ag.nmc
                    Resultado.ToolTip = a.ag.nmd
                Case a.ag.mdi
                    Resultado.Título = a.ag.nme
                    Resultado.ToolTip = a.ag.nmf
                Case a.ag.mgr
                    Resultado.Título = a.ag.nmg
                    Resultado.ToolTip = a.ag.nmh
                Case a.ag.mdr
                    Resultado.Título = a.ag.nmi
                    Resultado.ToolTip = a.ag.nmj
                Case a.ag.mfg
                    Resultado.Título = a.ag.nmk
                    Resultado.ToolTip = a.ag.nml
                Case a.ag.mgf
                    Resultado.Título = a.ag.nmm
                    Resultado.ToolTip = a.ag.nmn
                ' Title a.ag.nmo with tooltip a.ag.nmp. a.ag.myb near the end reuses this title,
                ' but with tooltip a.ag.noj.
                Case a.ag.mds
                    Resultado.Título = a.ag.nmo
                    Resultado.ToolTip = a.ag.nmp
                ' a.ag.mfq and the next case, a.ag.mfr, are mirrored pair for pair by a.ag.myc and
                ' a.ag.myd at the end of the Select.
                Case a.ag.mfq
                    Resultado.Título = a.ag.nmq
                    Resultado.ToolTip = a.ag.nmr
                Case a.ag.mfr
                    Resultado.Título = a.ag.nms
                    Resultado.ToolTip = a.ag.nmt
                Case a.ag.mgg
                    Resultado.Título = a.ag.nmu
                    Resultado.ToolTip = a.ag.nmv
                Case a.ag.mgb
                    Resultado.Título = a.ag.nmw
                    Resultado.ToolTip = a.ag.nmx
                Case a.ag.mfx
                    Resultado.Título = a.ag.nmy
                    Resultado.ToolTip = a.ag.nmz
                Case a.ag.mee
                    Resultado.Título = a.ag.nna
                    Resultado.ToolTip = a.ag.nnb
                Case a.ag.mfy
                    Resultado.Título = a.ag.nnc
                    Resultado.ToolTip = a.ag.nnd
                Case a.ag.mfp
                    Resultado.Título = a.ag.nne
                    Resultado.ToolTip = a.ag.nnf
                Case a.ag.mfk
                    Resultado.Título = a.ag.nng
                    Resultado.ToolTip = a.ag.nnh
                ' Pair a.ag.nni and a.ag.nnj, which the last case, a.ag.mya, returns as well.
                Case a.ag.mer
                    Resultado.Título = a.ag.nni
                    Resultado.ToolTip = a.ag.nnj
                Case a.ag.mdk
                    Resultado.Título = a.ag.nnk
                    Resultado.ToolTip = a.ag.nnl
                Case a.ag.mgh
                    Resultado.Título = a.ag.nnm
                    Resultado.ToolTip = a.ag.nnn
                Case a.ag.mgt
                    Resultado.Título = a.ag.nno
                    Resultado.ToolTip = a.ag.nnp
                Case a.ag.mdl
                    Resultado.Título = a.ag.nnq
                    Resultado.ToolTip = a.ag.nnr
                Case a.ag.mgv
                    Resultado.Título = a.ag.nns
                    Resultado.ToolTip = a.ag.nnt
                Case a.ag.mdu
                    Resultado.Título = a.ag.nnu
                    Resultado.ToolTip = a.ag.nnv
                Case a.ag.mhv
                    Resultado.Título = a.ag.nnw
                    Resultado.ToolTip = a.ag.nnx
                Case a.ag.mgu
                    Resultado.Título = a.ag.nny
                    Resultado.ToolTip = a.ag.nnz
                Case a.ag.mdj
                    Resultado.Título = a.ag.noa
                    Resultado.ToolTip = a.ag.nob
                ' a.ag.nfj and a.ag.mvs continue the rising sequence with a.ag.noc through
                ' a.ag.nof.
                Case a.ag.nfj
                    Resultado.Título = a.ag.noc
                    Resultado.ToolTip = a.ag.nod
                Case a.ag.mvs
                    Resultado.Título = a.ag.noe
                    Resultado.ToolTip = a.ag.nof
                ' Third use of title a.ag.nir, here with tooltip a.ag.nog. a.ag.ijj, a.ag.ivi and
                ' a.ag.nip therefore share a title, but each keeps a distinct tooltip.
                Case a.ag.nip
                    Resultado.Título = a.ag.nir
                    Resultado.ToolTip = a.ag.nog
                ' Second use of title a.ag.nkp, here with tooltip a.ag.noh rather than the
                ' a.ag.nkq used for a.ag.ivj.
                Case a.ag.jkb
                    Resultado.Título = a.ag.nkp
                    Resultado.ToolTip = a.ag.noh
                ' Title a.ag.nkk again, the same title as a.ag.nim, now with tooltip a.ag.noi.
                Case a.ag.niq
                    Resultado.Título = a.ag.nkk
                    Resultado.ToolTip = a.ag.noi
                ' Fourth and last block of thirty, from a.ag.ngg through a.ag.nhk. Its key names
                ' skip from a.ag.ngj to a.ag.ngl, and the fifth case, a.ag.ngl, still receives
                ' title a.ag.niy. Across the four blocks, each of the thirty titles can be reached
                ' from four different keys, so there are far fewer distinct titles than cases.
                Case a.ag.ngg
                    Resultado.Título = a.ag.nit
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngh
                    Resultado.Título = a.ag.niv
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngi
                    Resultado.Título = a.ag.niw
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngj
                    Resultado.Título = a.ag.nix
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngl
                    Resultado.Título = a.ag.niy
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngm
                    Resultado.Título = a.ag.niz
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngn
                    Resultado.Título = a.ag.nja
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngo
                    Resultado.Título = a.ag.njb
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngp
                    Resultado.Título = a.ag.njc
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngq
                    Resultado.Título = a.ag.njd
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngr
                    Resultado.Título = a.ag.nje
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngs
                    Resultado.Título = a.ag.njf
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngt
                    Resultado.Título = a.ag.njg
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngu
                    Resultado.Título = a.ag.njh
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngv
                    Resultado.Título = a.ag.nji
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngw
                    Resultado.Título = a.ag.njj
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngx
                    Resultado.Título = a.ag.njk
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngy
                    Resultado.Título = a.ag.njl
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.ngz
                    Resultado.Título = a.ag.njm
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nha
                    Resultado.Título = a.ag.njn
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhb
                    Resultado.Título = a.ag.njo
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhc
                    Resultado.Título = a.ag.njp
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhd
                    Resultado.Título = a.ag.njq
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhe
                    Resultado.Título = a.ag.njr
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhf
                    Resultado.Título = a.ag.njs
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhg
                    Resultado.Título = a.ag.njt
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhh
                    Resultado.Título = a.ag.nju
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhi
                    Resultado.Título = a.ag.njv
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhj
                    Resultado.Título = a.ag.njw
                    Resultado.ToolTip = a.ag.niu
                Case a.ag.nhk
                    Resultado.Título = a.ag.njx
                    Resultado.ToolTip = a.ag.niu
                ' The last four cases add no new pairs. a.ag.myb reuses title a.ag.nmo, while
                ' a.ag.myc, a.ag.myd and a.ag.mya return exactly what a.ag.mfq, a.ag.mfr and
                ' a.ag.mer return.
                Case a.ag.myb
                    Resultado.Título = a.ag.nmo
                    Resultado.ToolTip = a.ag.noj
                Case a.ag.myc
                    Resultado.Título = a.ag.nmq
                    Resultado.ToolTip = a.ag.nmr
                Case a.ag.myd
                    Resultado.Título = a.ag.nms
                    Resultado.ToolTip = a.ag.nmt
                Case a.ag.mya
                    Resultado.Título = a.ag.nni
                    Resultado.ToolTip = a.ag.nnj
            End Select

            ' Reached for every input, matched or not. An unmatched key comes back with the fields
            ' New gave them, and the function raises nothing of its own for unknown keys.
            Return Resultado
        End Function

    End Module

End Namespace
