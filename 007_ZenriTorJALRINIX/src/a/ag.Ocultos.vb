Imports ZenriTor.JALRINIX
Namespace Global.a
''' <summary>
''' The rest of the hidden texts: gwf gets its slots, gwg gives an empty text (nothing is decoded)
''' and every accessor the files name but no part holds returns its own name; where the name is
''' the key of an image, the resource file holds a blank placeholder under it.
''' </summary>
Partial Friend Class ag

    ''' <summary>
    ''' The shared constructor runs once, before the first access to any Shared member of ag in any
    ''' of its files, so even a call to ag.cck() allocates gwf first. The runtime runs it a single
    ''' time even when several threads make that first access together.
    ''' </summary>
    Shared Sub New()
        ' A Visual Basic array bound is the highest index, not the length. The bound 5711 gives
        ' 5712 slots, numbered 0 through 5711, and each holds Nothing until something stores a
        ' value in it; index 5712 would throw IndexOutOfRangeException.
        gwf = New String(5711) {}
    End Sub

    ''' <summary>
    ''' All three arguments are ignored and gwf is not read. Both gwg(0, 0, 5) and gwg(9999, -1, -1)
    ''' return an empty string without throwing, so no value of slot, start or length is checked
    ''' here.
    ''' </summary>
    Shared Function gwg(slot As Integer, inicio As Integer, longitud As Integer) As String
        Return ""
    End Function
    ''' <summary>
    ''' The returned text keeps its mixed case, but Visual Basic binds calls without regard to case,
    ''' so datetimeinputbackground() still reaches this function and returns DateTimeInputBackground
    ''' exactly as written.
    ''' </summary>
    Shared Function DateTimeInputBackground() As String
        Return "DateTimeInputBackground"
    End Function
    ''' <summary>
    ''' Returns its own name with the capital O, which a case-sensitive comparison needs.
    ''' </summary>
    Shared Function Operador() As String
        Return "Operador"
    End Function
    ''' <summary>
    ''' The ReimpresiónCorte accessors return texts with the accented ó and the underscores exactly
    ''' as written, so an ordinal comparison against an unaccented Reimpresion spelling does not
    ''' match.
    ''' </summary>
    Shared Function ReimpresiónCorte_Name() As String
        Return "ReimpresiónCorte_Name"
    End Function
    ''' <summary>
    ''' Names in this group follow the pattern ReimpresiónCorte_, then a control name, then _Style,
    ''' _Text or _Name. The returned text repeats the whole name, so the suffix is part of the
    ''' value.
    ''' </summary>
    Shared Function ReimpresiónCorte_ctrButtonsBar_Style() As String
        Return "ReimpresiónCorte_ctrButtonsBar_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrFechaInicial_Style() As String
        Return "ReimpresiónCorte_ctrFechaInicial_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrInformationBar_Style() As String
        Return "ReimpresiónCorte_ctrInformationBar_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrInformationItemDescripción_Style() As String
        Return "ReimpresiónCorte_ctrInformationItemDescripción_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrInformationItemTítulo_Style() As String
        Return "ReimpresiónCorte_ctrInformationItemTítulo_Style"
    End Function
    ''' <summary>
    ''' This shares its control part with the _Style accessor just above; the two texts differ only
    ''' in the last segment, Style against Text.
    ''' </summary>
    Shared Function ReimpresiónCorte_ctrInformationItemTítulo_Text() As String
        Return "ReimpresiónCorte_ctrInformationItemTítulo_Text"
    End Function
    Shared Function ReimpresiónCorte_ctrPanelWorkArea_Style() As String
        Return "ReimpresiónCorte_ctrPanelWorkArea_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrShadowPanel_Style() As String
        Return "ReimpresiónCorte_ctrShadowPanel_Style"
    End Function
    ''' <summary>
    ''' StatusBarArea1 through StatusBarArea5 differ by one digit each, and each digit gives a
    ''' separate key.
    ''' </summary>
    Shared Function ReimpresiónCorte_ctrStatusBarArea1_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarArea1_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrStatusBarArea2_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarArea2_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrStatusBarArea3_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarArea3_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrStatusBarArea4_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarArea4_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrStatusBarArea5_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarArea5_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrStatusBarCaracteresDisponibles_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarCaracteresDisponibles_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrStatusBarMessage_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarMessage_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrStatusBarProgreso_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarProgreso_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrStatusBarRegistro_Style() As String
        Return "ReimpresiónCorte_ctrStatusBarRegistro_Style"
    End Function
    ''' <summary>
    ''' This is a key of its own, not a prefix of the area keys.
    ''' ReimpresiónCorte_ctrStatusBarArea1_Style does not start with
    ''' ReimpresiónCorte_ctrStatusBar_Style, because the texts part at the underscore.
    ''' </summary>
    Shared Function ReimpresiónCorte_ctrStatusBar_Style() As String
        Return "ReimpresiónCorte_ctrStatusBar_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrSuperTooltip_Style() As String
        Return "ReimpresiónCorte_ctrSuperTooltip_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrToolBar_Style() As String
        Return "ReimpresiónCorte_ctrToolBar_Style"
    End Function
    ''' <summary>
    ''' Each tool item (Close, Delete, Edit, New, Print, Save, Search) has its own accessor with a
    ''' distinct text. No accessor builds a name from another, so a new tool item needs an accessor
    ''' of its own.
    ''' </summary>
    Shared Function ReimpresiónCorte_ctrToolItemClose_Style() As String
        Return "ReimpresiónCorte_ctrToolItemClose_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrToolItemDelete_Style() As String
        Return "ReimpresiónCorte_ctrToolItemDelete_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrToolItemDescription_Style() As String
        Return "ReimpresiónCorte_ctrToolItemDescription_Style"
    End Function
    ''' <summary>
    ''' The Text counterpart of the ctrToolItemDescription style key above; again the two differ
    ''' only in the suffix.
    ''' </summary>
    Shared Function ReimpresiónCorte_ctrToolItemDescription_Text() As String
        Return "ReimpresiónCorte_ctrToolItemDescription_Text"
    End Function
    Shared Function ReimpresiónCorte_ctrToolItemEdit_Style() As String
        Return "ReimpresiónCorte_ctrToolItemEdit_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrToolItemNew_Style() As String
        Return "ReimpresiónCorte_ctrToolItemNew_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrToolItemPrint_Style() As String
        Return "ReimpresiónCorte_ctrToolItemPrint_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrToolItemSave_Style() As String
        Return "ReimpresiónCorte_ctrToolItemSave_Style"
    End Function
    Shared Function ReimpresiónCorte_ctrToolItemSearch_Style() As String
        Return "ReimpresiónCorte_ctrToolItemSearch_Style"
    End Function
    ''' <summary>
    ''' Título keeps its accented í. This is the last of the ReimpresiónCorte accessors.
    ''' </summary>
    Shared Function ReimpresiónCorte_ctrTítuloFechas_Style() As String
        Return "ReimpresiónCorte_ctrTítuloFechas_Style"
    End Function
    ''' <summary>
    ''' From here on the accessors have short lower-case names. Each returns a literal identical to
    ''' its name (for example, cck() gives cck) and reads no field, so a call needs no setup beyond
    ''' the shared constructor that runs on first access.
    ''' </summary>
    Shared Function cck() As String
        Return "cck"
    End Function
    ''' <summary>
    ''' This longer name returns directoriopdventa as one word with no separators, exactly as the
    ''' identifier reads.
    ''' </summary>
    Shared Function directoriopdventa() As String
        Return "directoriopdventa"
    End Function
    Shared Function elf() As String
        Return "elf"
    End Function
    Shared Function ept() As String
        Return "ept"
    End Function
    Shared Function gjv() As String
        Return "gjv"
    End Function
    ''' <summary>
    ''' gwh takes no arguments and returns gwh. It shares only a name prefix with gwg, which takes
    ''' three arguments and returns an empty string.
    ''' </summary>
    Shared Function gwh() As String
        Return "gwh"
    End Function
    Shared Function gwi() As String
        Return "gwi"
    End Function
    Shared Function gwj() As String
        Return "gwj"
    End Function
    Shared Function gwk() As String
        Return "gwk"
    End Function
    Shared Function gwl() As String
        Return "gwl"
    End Function
    Shared Function gwm() As String
        Return "gwm"
    End Function
    Shared Function gwn() As String
        Return "gwn"
    End Function
    ''' <summary>
    ''' String literals in .NET are interned, so repeated calls to one accessor return the same
    ''' instance, and even a reference comparison with Is holds between two results.
    ''' </summary>
    Shared Function gwo() As String
        Return "gwo"
    End Function
    Shared Function gwp() As String
        Return "gwp"
    End Function
    Shared Function gwq() As String
        Return "gwq"
    End Function
    Shared Function gwr() As String
        Return "gwr"
    End Function
    Shared Function gws() As String
        Return "gws"
    End Function
    Shared Function gwt() As String
        Return "gwt"
    End Function
    Shared Function gwu() As String
        Return "gwu"
    End Function
    Shared Function gwv() As String
        Return "gwv"
    End Function
    Shared Function gww() As String
        Return "gww"
    End Function
    Shared Function gwx() As String
        Return "gwx"
    End Function
    ''' <summary>
    ''' Because these functions take no parameters, Visual Basic lets callers write either ag.gwy or
    ''' ag.gwy(); both call the function and give gwy.
    ''' </summary>
    Shared Function gwy() As String
        Return "gwy"
    End Function
    Shared Function gwz() As String
        Return "gwz"
    End Function
    ''' <summary>
    ''' The run from gxa through gxz follows gwz. Neighbours differ in a single letter, as gxa and
    ''' gxb do, so a mistyped accessor name still compiles and silently yields a different key.
    ''' </summary>
    Shared Function gxa() As String
        Return "gxa"
    End Function
    Shared Function gxb() As String
        Return "gxb"
    End Function
    Shared Function gxc() As String
        Return "gxc"
    End Function
    Shared Function gxd() As String
        Return "gxd"
    End Function
    Shared Function gxe() As String
        Return "gxe"
    End Function
    Shared Function gxf() As String
        Return "gxf"
    End Function
    Shared Function gxg() As String
        Return "gxg"
    End Function
    Shared Function gxh() As String
        Return "gxh"
    End Function
    Shared Function gxi() As String
        Return "gxi"
    End Function
    Shared Function gxj() As String
        Return "gxj"
    End Function
    Shared Function gxk() As String
        Return "gxk"
    End Function
    Shared Function gxl() As String
        Return "gxl"
    End Function
    Shared Function gxm() As String
        Return "gxm"
    End Function
    Shared Function gxn() As String
        Return "gxn"
    End Function
    Shared Function gxo() As String
        Return "gxo"
    End Function
    Shared Function gxp() As String
        Return "gxp"
    End Function
    Shared Function gxq() As String
        Return "gxq"
    End Function
    Shared Function gxr() As String
        Return "gxr"
    End Function
    Shared Function gxs() As String
        Return "gxs"
    End Function
    Shared Function gxt() As String
        Return "gxt"
    End Function
    Shared Function gxu() As String
        Return "gxu"
    End Function
    Shared Function gxv() As String
        Return "gxv"
    End Function
    Shared Function gxw() As String
        Return "gxw"
    End Function
    Shared Function gxx() As String
        Return "gxx"
    End Function
    Shared Function gxy() As String
        Return "gxy"
    End Function
    Shared Function gxz() As String
        Return "gxz"
    End Function
    ''' <summary>
    ''' Each return here is a non-empty literal, so callers of gya and the accessors around it never
    ''' receive Nothing.
    ''' </summary>
    Shared Function gya() As String
        Return "gya"
    End Function
    Shared Function gyb() As String
        Return "gyb"
    End Function
    Shared Function gyc() As String
        Return "gyc"
    End Function
    Shared Function gyd() As String
        Return "gyd"
    End Function
    Shared Function gye() As String
        Return "gye"
    End Function
    Shared Function gyf() As String
        Return "gyf"
    End Function
    Shared Function gyg() As String
        Return "gyg"
    End Function
    Shared Function gyh() As String
        Return "gyh"
    End Function
    Shared Function gyi() As String
        Return "gyi"
    End Function
    Shared Function gyj() As String
        Return "gyj"
    End Function
    Shared Function gyk() As String
        Return "gyk"
    End Function
    Shared Function gyl() As String
        Return "gyl"
    End Function
    Shared Function gym() As String
        Return "gym"
    End Function
    Shared Function gyn() As String
        Return "gyn"
    End Function
    Shared Function gyo() As String
        Return "gyo"
    End Function
    Shared Function gyp() As String
        Return "gyp"
    End Function
    Shared Function gyq() As String
        Return "gyq"
    End Function
    Shared Function gyr() As String
        Return "gyr"
    End Function
    Shared Function gys() As String
        Return "gys"
    End Function
    Shared Function gyt() As String
        Return "gyt"
    End Function
    Shared Function gyu() As String
        Return "gyu"
    End Function
    Shared Function gyv() As String
        Return "gyv"
    End Function
    Shared Function gyw() As String
        Return "gyw"
    End Function
    Shared Function gyx() As String
        Return "gyx"
    End Function
    Shared Function gyy() As String
        Return "gyy"
    End Function
    Shared Function gyz() As String
        Return "gyz"
    End Function
    ''' <summary>
    ''' These functions carry no access modifier, so they are Public members, but ag itself is
    ''' Friend. Their effective reach is therefore this assembly, and callers go through the class
    ''' name without an instance, as in ag.gza().
    ''' </summary>
    Shared Function gza() As String
        Return "gza"
    End Function
    Shared Function gzb() As String
        Return "gzb"
    End Function
    Shared Function gzc() As String
        Return "gzc"
    End Function
    Shared Function gzd() As String
        Return "gzd"
    End Function
    Shared Function gze() As String
        Return "gze"
    End Function
    Shared Function gzf() As String
        Return "gzf"
    End Function
    Shared Function gzg() As String
        Return "gzg"
    End Function
    Shared Function gzh() As String
        Return "gzh"
    End Function
    Shared Function gzi() As String
        Return "gzi"
    End Function
    Shared Function gzj() As String
        Return "gzj"
    End Function
    Shared Function gzk() As String
        Return "gzk"
    End Function
    Shared Function gzl() As String
        Return "gzl"
    End Function
    Shared Function gzm() As String
        Return "gzm"
    End Function
    Shared Function gzn() As String
        Return "gzn"
    End Function
    Shared Function gzo() As String
        Return "gzo"
    End Function
    Shared Function gzp() As String
        Return "gzp"
    End Function
    Shared Function gzq() As String
        Return "gzq"
    End Function
    Shared Function gzr() As String
        Return "gzr"
    End Function
    Shared Function gzs() As String
        Return "gzs"
    End Function
    Shared Function gzt() As String
        Return "gzt"
    End Function
    Shared Function gzu() As String
        Return "gzu"
    End Function
    Shared Function gzv() As String
        Return "gzv"
    End Function
    Shared Function gzw() As String
        Return "gzw"
    End Function
    Shared Function gzx() As String
        Return "gzx"
    End Function
    Shared Function gzy() As String
        Return "gzy"
    End Function
    Shared Function gzz() As String
        Return "gzz"
    End Function
    ''' <summary>
    ''' The h run begins with haa. As in the g run, a name declared again in another part of ag,
    ''' even one differing only in letter case, stops compilation, which keeps each accessor name
    ''' unique across all ag files.
    ''' </summary>
    Shared Function haa() As String
        Return "haa"
    End Function
    Shared Function hab() As String
        Return "hab"
    End Function
    Shared Function hac() As String
        Return "hac"
    End Function
    Shared Function had() As String
        Return "had"
    End Function
    Shared Function hae() As String
        Return "hae"
    End Function
    Shared Function haf() As String
        Return "haf"
    End Function
    Shared Function hag() As String
        Return "hag"
    End Function
    Shared Function hah() As String
        Return "hah"
    End Function
    Shared Function hai() As String
        Return "hai"
    End Function
    Shared Function haj() As String
        Return "haj"
    End Function
    Shared Function hak() As String
        Return "hak"
    End Function
    Shared Function hal() As String
        Return "hal"
    End Function
    Shared Function ham() As String
        Return "ham"
    End Function
    Shared Function han() As String
        Return "han"
    End Function
    Shared Function hao() As String
        Return "hao"
    End Function
    Shared Function hap() As String
        Return "hap"
    End Function
    Shared Function haq() As String
        Return "haq"
    End Function
    Shared Function har() As String
        Return "har"
    End Function
    Shared Function has() As String
        Return "has"
    End Function
    Shared Function hat() As String
        Return "hat"
    End Function
    Shared Function hau() As String
        Return "hau"
    End Function
    Shared Function hav() As String
        Return "hav"
    End Function
    Shared Function haw() As String
        Return "haw"
    End Function
    Shared Function hax() As String
        Return "hax"
    End Function
    Shared Function hay() As String
        Return "hay"
    End Function
    Shared Function haz() As String
        Return "haz"
    End Function
    ''' <summary>
    ''' hba and its neighbours take no locks and change no state, so any number of threads may call
    ''' them at once.
    ''' </summary>
    Shared Function hba() As String
        Return "hba"
    End Function
    Shared Function hbb() As String
        Return "hbb"
    End Function
    Shared Function hbc() As String
        Return "hbc"
    End Function
    Shared Function hbd() As String
        Return "hbd"
    End Function
    Shared Function hbe() As String
        Return "hbe"
    End Function
    Shared Function hbf() As String
        Return "hbf"
    End Function
    Shared Function hbg() As String
        Return "hbg"
    End Function
    Shared Function hbh() As String
        Return "hbh"
    End Function
    Shared Function hbi() As String
        Return "hbi"
    End Function
    Shared Function hbj() As String
        Return "hbj"
    End Function
    Shared Function hbk() As String
        Return "hbk"
    End Function
    Shared Function hbl() As String
        Return "hbl"
    End Function
    Shared Function hbm() As String
        Return "hbm"
    End Function
    Shared Function hbn() As String
        Return "hbn"
    End Function
    Shared Function hbo() As String
        Return "hbo"
    End Function
    Shared Function hbp() As String
        Return "hbp"
    End Function
    Shared Function hbq() As String
        Return "hbq"
    End Function
    Shared Function hbr() As String
        Return "hbr"
    End Function
    Shared Function hbs() As String
        Return "hbs"
    End Function
    Shared Function hbt() As String
        Return "hbt"
    End Function
    Shared Function hbu() As String
        Return "hbu"
    End Function
    Shared Function hbv() As String
        Return "hbv"
    End Function
    Shared Function hbw() As String
        Return "hbw"
    End Function
    Shared Function hbx() As String
        Return "hbx"
    End Function
    Shared Function hby() As String
        Return "hby"
    End Function
    Shared Function hbz() As String
        Return "hbz"
    End Function
    ''' <summary>
    ''' Renaming one of these functions changes how callers reach it but not what it returns. The
    ''' literal (hca here) has to be edited as well to keep the value equal to the name.
    ''' </summary>
    Shared Function hca() As String
        Return "hca"
    End Function
    Shared Function hcb() As String
        Return "hcb"
    End Function
    Shared Function hcc() As String
        Return "hcc"
    End Function
    Shared Function hcd() As String
        Return "hcd"
    End Function
    Shared Function hce() As String
        Return "hce"
    End Function
    Shared Function hcf() As String
        Return "hcf"
    End Function
    Shared Function hcg() As String
        Return "hcg"
    End Function
    Shared Function hch() As String
        Return "hch"
    End Function
    Shared Function hci() As String
        Return "hci"
    End Function
    Shared Function hcj() As String
        Return "hcj"
    End Function
    Shared Function hck() As String
        Return "hck"
    End Function
    Shared Function hcl() As String
        Return "hcl"
    End Function
    Shared Function hcm() As String
        Return "hcm"
    End Function
    Shared Function hcn() As String
        Return "hcn"
    End Function
    Shared Function hco() As String
        Return "hco"
    End Function
    Shared Function hcp() As String
        Return "hcp"
    End Function
    Shared Function hcq() As String
        Return "hcq"
    End Function
    Shared Function hcr() As String
        Return "hcr"
    End Function
    Shared Function hcs() As String
        Return "hcs"
    End Function
    Shared Function hct() As String
        Return "hct"
    End Function
    Shared Function hcu() As String
        Return "hcu"
    End Function
    Shared Function hcv() As String
        Return "hcv"
    End Function
    Shared Function hcw() As String
        Return "hcw"
    End Function
    Shared Function hcx() As String
        Return "hcx"
    End Function
    Shared Function hcy() As String
        Return "hcy"
    End Function
    Shared Function hcz() As String
        Return "hcz"
    End Function
    ''' <summary>
    ''' For the three-letter names each result is exactly three characters long; Len(ag.hda()) is 3,
    ''' for example. Longer names such as ihma, nthl or primerastrestareas break that width.
    ''' </summary>
    Shared Function hda() As String
        Return "hda"
    End Function
    Shared Function hdb() As String
        Return "hdb"
    End Function
    Shared Function hdc() As String
        Return "hdc"
    End Function
    Shared Function hdd() As String
        Return "hdd"
    End Function
    Shared Function hde() As String
        Return "hde"
    End Function
    Shared Function hdf() As String
        Return "hdf"
    End Function
    Shared Function hdg() As String
        Return "hdg"
    End Function
    Shared Function hdh() As String
        Return "hdh"
    End Function
    Shared Function hdi() As String
        Return "hdi"
    End Function
    Shared Function hdj() As String
        Return "hdj"
    End Function
    Shared Function hdk() As String
        Return "hdk"
    End Function
    Shared Function hdl() As String
        Return "hdl"
    End Function
    Shared Function hdm() As String
        Return "hdm"
    End Function
    Shared Function hdn() As String
        Return "hdn"
    End Function
    Shared Function hdo() As String
        Return "hdo"
    End Function
    Shared Function hdp() As String
        Return "hdp"
    End Function
    Shared Function hdq() As String
        Return "hdq"
    End Function
    Shared Function hdr() As String
        Return "hdr"
    End Function
    ''' <summary>
    ''' The result does not depend on gwf: hdu returns hdu even while all 5712 slots of gwf still
    ''' hold Nothing.
    ''' </summary>
    Shared Function hdu() As String
        Return "hdu"
    End Function
    Shared Function hdv() As String
        Return "hdv"
    End Function
    Shared Function hdw() As String
        Return "hdw"
    End Function
    Shared Function hdz() As String
        Return "hdz"
    End Function
    ''' <summary>
    ''' These texts are compile-time literals, so the value does not vary with culture or machine
    ''' settings; hek returns hek everywhere.
    ''' </summary>
    Shared Function hek() As String
        Return "hek"
    End Function
    Shared Function hen() As String
        Return "hen"
    End Function
    Shared Function het() As String
        Return "het"
    End Function
    Shared Function hfq() As String
        Return "hfq"
    End Function
    Shared Function hgh() As String
        Return "hgh"
    End Function
    Shared Function hgi() As String
        Return "hgi"
    End Function
    Shared Function hgl() As String
        Return "hgl"
    End Function
    Shared Function hgn() As String
        Return "hgn"
    End Function
    Shared Function hgp() As String
        Return "hgp"
    End Function
    Shared Function hgr() As String
        Return "hgr"
    End Function
    Shared Function hgs() As String
        Return "hgs"
    End Function
    Shared Function hhc() As String
        Return "hhc"
    End Function
    Shared Function hhn() As String
        Return "hhn"
    End Function
    Shared Function hho() As String
        Return "hho"
    End Function
    Shared Function hhv() As String
        Return "hhv"
    End Function
    Shared Function hic() As String
        Return "hic"
    End Function
    Shared Function hij() As String
        Return "hij"
    End Function
    Shared Function him() As String
        Return "him"
    End Function
    Shared Function hjr() As String
        Return "hjr"
    End Function
    ''' <summary>
    ''' Apart from the first-access constructor run, a call has no side effect, so a caller may
    ''' cache the result of hxf() or call it again and get the same text.
    ''' </summary>
    Shared Function hxf() As String
        Return "hxf"
    End Function
    Shared Function hxl() As String
        Return "hxl"
    End Function
    Shared Function hyt() As String
        Return "hyt"
    End Function
    Shared Function hyu() As String
        Return "hyu"
    End Function
    Shared Function hyv() As String
        Return "hyv"
    End Function
    Shared Function hyw() As String
        Return "hyw"
    End Function
    Shared Function hyx() As String
        Return "hyx"
    End Function
    Shared Function hyy() As String
        Return "hyy"
    End Function
    Shared Function hyz() As String
        Return "hyz"
    End Function
    Shared Function hza() As String
        Return "hza"
    End Function
    Shared Function hzb() As String
        Return "hzb"
    End Function
    Shared Function hzc() As String
        Return "hzc"
    End Function
    Shared Function hzd() As String
        Return "hzd"
    End Function
    Shared Function hze() As String
        Return "hze"
    End Function
    Shared Function hzf() As String
        Return "hzf"
    End Function
    Shared Function hzg() As String
        Return "hzg"
    End Function
    Shared Function hzh() As String
        Return "hzh"
    End Function
    Shared Function hzi() As String
        Return "hzi"
    End Function
    Shared Function hzj() As String
        Return "hzj"
    End Function
    Shared Function hzk() As String
        Return "hzk"
    End Function
    Shared Function hzl() As String
        Return "hzl"
    End Function
    Shared Function hzm() As String
        Return "hzm"
    End Function
    Shared Function hzn() As String
        Return "hzn"
    End Function
    Shared Function hzo() As String
        Return "hzo"
    End Function
    Shared Function hzp() As String
        Return "hzp"
    End Function
    Shared Function hzq() As String
        Return "hzq"
    End Function
    Shared Function hzr() As String
        Return "hzr"
    End Function
    Shared Function hzs() As String
        Return "hzs"
    End Function
    Shared Function hzt() As String
        Return "hzt"
    End Function
    Shared Function hzu() As String
        Return "hzu"
    End Function
    Shared Function hzv() As String
        Return "hzv"
    End Function
    Shared Function hzw() As String
        Return "hzw"
    End Function
    Shared Function hzx() As String
        Return "hzx"
    End Function
    Shared Function hzz() As String
        Return "hzz"
    End Function
    Shared Function ibd() As String
        Return "ibd"
    End Function
    Shared Function ibi() As String
        Return "ibi"
    End Function
    Shared Function icb() As String
        Return "icb"
    End Function
    Shared Function icp() As String
        Return "icp"
    End Function
    Shared Function idb() As String
        Return "idb"
    End Function
    Shared Function ide() As String
        Return "ide"
    End Function
    Shared Function idp() As String
        Return "idp"
    End Function
    Shared Function ids() As String
        Return "ids"
    End Function
    Shared Function idu() As String
        Return "idu"
    End Function
    Shared Function idx() As String
        Return "idx"
    End Function
    Shared Function ieb() As String
        Return "ieb"
    End Function
    Shared Function iex() As String
        Return "iex"
    End Function
    Shared Function igb() As String
        Return "igb"
    End Function
    Shared Function ign() As String
        Return "ign"
    End Function
    Shared Function iha() As String
        Return "iha"
    End Function
    Shared Function ihb() As String
        Return "ihb"
    End Function
    Shared Function ihc() As String
        Return "ihc"
    End Function
    Shared Function ihd() As String
        Return "ihd"
    End Function
    Shared Function ihi() As String
        Return "ihi"
    End Function
    Shared Function ihj() As String
        Return "ihj"
    End Function
    Shared Function ihk() As String
        Return "ihk"
    End Function
    Shared Function ihl() As String
        Return "ihl"
    End Function
    Shared Function ihm() As String
        Return "ihm"
    End Function
    ''' <summary>
    ''' ihma is the one four-letter name in the ih run. It returns ihma, so code that expects
    ''' three-character results from this run must allow four characters here.
    ''' </summary>
    Shared Function ihma() As String
        Return "ihma"
    End Function
    Shared Function ihn() As String
        Return "ihn"
    End Function
    Shared Function iho() As String
        Return "iho"
    End Function
    Shared Function ihp() As String
        Return "ihp"
    End Function
    Shared Function ihq() As String
        Return "ihq"
    End Function
    Shared Function ihr() As String
        Return "ihr"
    End Function
    Shared Function ihs() As String
        Return "ihs"
    End Function
    Shared Function iht() As String
        Return "iht"
    End Function
    Shared Function ihu() As String
        Return "ihu"
    End Function
    Shared Function ihv() As String
        Return "ihv"
    End Function
    Shared Function ihw() As String
        Return "ihw"
    End Function
    Shared Function ihx() As String
        Return "ihx"
    End Function
    Shared Function ihy() As String
        Return "ihy"
    End Function
    Shared Function ihz() As String
        Return "ihz"
    End Function
    Shared Function iia() As String
        Return "iia"
    End Function
    Shared Function iib() As String
        Return "iib"
    End Function
    Shared Function iic() As String
        Return "iic"
    End Function
    Shared Function iid() As String
        Return "iid"
    End Function
    Shared Function iie() As String
        Return "iie"
    End Function
    ''' <summary>
    ''' Inside ag, an unqualified IIf names this parameterless function and hides the IIf function
    ''' of the Visual Basic runtime. Code added to ag that needs the three-argument IIf must write
    ''' Interaction.IIf.
    ''' </summary>
    Shared Function iif() As String
        Return "iif"
    End Function
    Shared Function iig() As String
        Return "iig"
    End Function
    Shared Function iih() As String
        Return "iih"
    End Function
    Shared Function iii() As String
        Return "iii"
    End Function
    Shared Function iij() As String
        Return "iij"
    End Function
    Shared Function iik() As String
        Return "iik"
    End Function
    Shared Function iil() As String
        Return "iil"
    End Function
    Shared Function iim() As String
        Return "iim"
    End Function
    Shared Function iin() As String
        Return "iin"
    End Function
    Shared Function iio() As String
        Return "iio"
    End Function
    Shared Function iip() As String
        Return "iip"
    End Function
    Shared Function iiq() As String
        Return "iiq"
    End Function
    Shared Function iir() As String
        Return "iir"
    End Function
    Shared Function iis() As String
        Return "iis"
    End Function
    Shared Function iit() As String
        Return "iit"
    End Function
    Shared Function iiu() As String
        Return "iiu"
    End Function
    Shared Function iiv() As String
        Return "iiv"
    End Function
    Shared Function iiw() As String
        Return "iiw"
    End Function
    Shared Function iix() As String
        Return "iix"
    End Function
    Shared Function iiy() As String
        Return "iiy"
    End Function
    Shared Function iiz() As String
        Return "iiz"
    End Function
    ''' <summary>
    ''' No accessor reads another, so editing the literal of ija changes only that one result and
    ''' nothing else in the class.
    ''' </summary>
    Shared Function ija() As String
        Return "ija"
    End Function
    Shared Function ije() As String
        Return "ije"
    End Function
    Shared Function ijf() As String
        Return "ijf"
    End Function
    Shared Function ijg() As String
        Return "ijg"
    End Function
    Shared Function ijh() As String
        Return "ijh"
    End Function
    Shared Function iji() As String
        Return "iji"
    End Function
    Shared Function ijj() As String
        Return "ijj"
    End Function
    Shared Function ijp() As String
        Return "ijp"
    End Function
    Shared Function ijv() As String
        Return "ijv"
    End Function
    Shared Function ijy() As String
        Return "ijy"
    End Function
    Shared Function ikj() As String
        Return "ikj"
    End Function
    Shared Function ikl() As String
        Return "ikl"
    End Function
    ''' <summary>
    ''' iyr is declared in this file while iyd is in ag.Conteos. Both belong to the one partial
    ''' class and are called the same way, as ag.iyr() and ag.iyd().
    ''' </summary>
    Shared Function iyr() As String
        Return "iyr"
    End Function
    Shared Function jbh() As String
        Return "jbh"
    End Function
    Shared Function jda() As String
        Return "jda"
    End Function
    Shared Function jde() As String
        Return "jde"
    End Function
    Shared Function jdl() As String
        Return "jdl"
    End Function
    Shared Function jdm() As String
        Return "jdm"
    End Function
    Shared Function jdn() As String
        Return "jdn"
    End Function
    Shared Function jdo() As String
        Return "jdo"
    End Function
    Shared Function jdp() As String
        Return "jdp"
    End Function
    Shared Function jdq() As String
        Return "jdq"
    End Function
    Shared Function jds() As String
        Return "jds"
    End Function
    Shared Function jdu() As String
        Return "jdu"
    End Function
    Shared Function jdx() As String
        Return "jdx"
    End Function
    Shared Function jdy() As String
        Return "jdy"
    End Function
    Shared Function jdz() As String
        Return "jdz"
    End Function
    ''' <summary>
    ''' The literal is compiled into the method body, so a call to jea does no resource lookup or
    ''' file access and cannot fail because a resource is absent.
    ''' </summary>
    Shared Function jea() As String
        Return "jea"
    End Function
    Shared Function jeb() As String
        Return "jeb"
    End Function
    Shared Function jec() As String
        Return "jec"
    End Function
    Shared Function jed() As String
        Return "jed"
    End Function
    Shared Function jee() As String
        Return "jee"
    End Function
    Shared Function jef() As String
        Return "jef"
    End Function
    Shared Function jeg() As String
        Return "jeg"
    End Function
    Shared Function jeh() As String
        Return "jeh"
    End Function
    Shared Function jei() As String
        Return "jei"
    End Function
    Shared Function jej() As String
        Return "jej"
    End Function
    Shared Function jek() As String
        Return "jek"
    End Function
    Shared Function jel() As String
        Return "jel"
    End Function
    Shared Function jem() As String
        Return "jem"
    End Function
    Shared Function jen() As String
        Return "jen"
    End Function
    ''' <summary>
    ''' If the shared constructor failed (for example, by running out of memory for gwf), the first
    ''' call to jep or to any other accessor would surface that as a TypeInitializationException.
    ''' </summary>
    Shared Function jep() As String
        Return "jep"
    End Function
    Shared Function jeq() As String
        Return "jeq"
    End Function
    Shared Function jer() As String
        Return "jer"
    End Function
    Shared Function jes() As String
        Return "jes"
    End Function
    Shared Function jet() As String
        Return "jet"
    End Function
    Shared Function jeu() As String
        Return "jeu"
    End Function
    Shared Function jev() As String
        Return "jev"
    End Function
    Shared Function jew() As String
        Return "jew"
    End Function
    Shared Function jex() As String
        Return "jex"
    End Function
    Shared Function jey() As String
        Return "jey"
    End Function
    Shared Function jez() As String
        Return "jez"
    End Function
    Shared Function jfa() As String
        Return "jfa"
    End Function
    Shared Function jfb() As String
        Return "jfb"
    End Function
    Shared Function jfc() As String
        Return "jfc"
    End Function
    Shared Function jfd() As String
        Return "jfd"
    End Function
    Shared Function jfe() As String
        Return "jfe"
    End Function
    Shared Function jff() As String
        Return "jff"
    End Function
    Shared Function jfg() As String
        Return "jfg"
    End Function
    Shared Function jfh() As String
        Return "jfh"
    End Function
    Shared Function jfo() As String
        Return "jfo"
    End Function
    Shared Function jha() As String
        Return "jha"
    End Function
    Shared Function jjv() As String
        Return "jjv"
    End Function
    Shared Function jkb() As String
        Return "jkb"
    End Function
    Shared Function jku() As String
        Return "jku"
    End Function
    Shared Function jnf() As String
        Return "jnf"
    End Function
    Shared Function jop() As String
        Return "jop"
    End Function
    Shared Function jrb() As String
        Return "jrb"
    End Function
    Shared Function jre() As String
        Return "jre"
    End Function
    Shared Function jsc() As String
        Return "jsc"
    End Function
    Shared Function jux() As String
        Return "jux"
    End Function
    Shared Function jvb() As String
        Return "jvb"
    End Function
    Shared Function jxb() As String
        Return "jxb"
    End Function
    ''' <summary>
    ''' Like the names around it, jyc() returns the exact identifier text, jyc. The run from jya to
    ''' jyg is followed directly by jym.
    ''' </summary>
    Shared Function jya() As String
        Return "jya"
    End Function
    Shared Function jyb() As String
        Return "jyb"
    End Function
    Shared Function jyc() As String
        Return "jyc"
    End Function
    Shared Function jyd() As String
        Return "jyd"
    End Function
    Shared Function jye() As String
        Return "jye"
    End Function
    Shared Function jyf() As String
        Return "jyf"
    End Function
    Shared Function jyg() As String
        Return "jyg"
    End Function
    Shared Function jym() As String
        Return "jym"
    End Function
    Shared Function jzv() As String
        Return "jzv"
    End Function
    Shared Function kax() As String
        Return "kax"
    End Function
    ''' <summary>
    ''' kdt, kdu, kdv and kdw return texts that share the lead kd, so a caller that compares only a
    ''' two-letter prefix would not tell them apart.
    ''' </summary>
    Shared Function kdt() As String
        Return "kdt"
    End Function
    Shared Function kdu() As String
        Return "kdu"
    End Function
    Shared Function kdv() As String
        Return "kdv"
    End Function
    Shared Function kdw() As String
        Return "kdw"
    End Function
    ''' <summary>
    ''' keq and kex here, and kfj and kfk just below, fall by name among the ke and kf accessors of
    ''' ag.Conteos. Moving one of them between files changes nothing for callers, as long as it
    ''' stays declared only once.
    ''' </summary>
    Shared Function keq() As String
        Return "keq"
    End Function
    Shared Function kex() As String
        Return "kex"
    End Function
    Shared Function kfj() As String
        Return "kfj"
    End Function
    Shared Function kfk() As String
        Return "kfk"
    End Function
    Shared Function kml() As String
        Return "kml"
    End Function
    Shared Function kou() As String
        Return "kou"
    End Function
    ''' <summary>
    ''' Each name comes back as its own text, so a caller that logs or shows ag.ksm() can see which
    ''' accessor produced the value.
    ''' </summary>
    Shared Function ksm() As String
        Return "ksm"
    End Function
    Shared Function ksn() As String
        Return "ksn"
    End Function
    Shared Function kso() As String
        Return "kso"
    End Function
    Shared Function ksp() As String
        Return "ksp"
    End Function
    Shared Function ksq() As String
        Return "ksq"
    End Function
    Shared Function ksr() As String
        Return "ksr"
    End Function
    Shared Function kss() As String
        Return "kss"
    End Function
    Shared Function kst() As String
        Return "kst"
    End Function
    Shared Function ksu() As String
        Return "ksu"
    End Function
    Shared Function ksv() As String
        Return "ksv"
    End Function
    Shared Function ksw() As String
        Return "ksw"
    End Function
    Shared Function ksx() As String
        Return "ksx"
    End Function
    Shared Function ksy() As String
        Return "ksy"
    End Function
    Shared Function ksz() As String
        Return "ksz"
    End Function
    Shared Function kta() As String
        Return "kta"
    End Function
    Shared Function ktb() As String
        Return "ktb"
    End Function
    Shared Function ktc() As String
        Return "ktc"
    End Function
    Shared Function ktd() As String
        Return "ktd"
    End Function
    Shared Function kte() As String
        Return "kte"
    End Function
    Shared Function ktf() As String
        Return "ktf"
    End Function
    Shared Function ktg() As String
        Return "ktg"
    End Function
    Shared Function kth() As String
        Return "kth"
    End Function
    Shared Function kti() As String
        Return "kti"
    End Function
    Shared Function ktj() As String
        Return "ktj"
    End Function
    Shared Function ktk() As String
        Return "ktk"
    End Function
    Shared Function ktl() As String
        Return "ktl"
    End Function
    Shared Function ktm() As String
        Return "ktm"
    End Function
    Shared Function ktn() As String
        Return "ktn"
    End Function
    Shared Function kto() As String
        Return "kto"
    End Function
    Shared Function ktp() As String
        Return "ktp"
    End Function
    Shared Function ktq() As String
        Return "ktq"
    End Function
    Shared Function ktr() As String
        Return "ktr"
    End Function
    Shared Function kts() As String
        Return "kts"
    End Function
    Shared Function ktt() As String
        Return "ktt"
    End Function
    Shared Function ktu() As String
        Return "ktu"
    End Function
    Shared Function ktv() As String
        Return "ktv"
    End Function
    Shared Function ktw() As String
        Return "ktw"
    End Function
    Shared Function ktx() As String
        Return "ktx"
    End Function
    Shared Function kty() As String
        Return "kty"
    End Function
    Shared Function ktz() As String
        Return "ktz"
    End Function
    ''' <summary>
    ''' These are functions, not constants, so ag.kua() cannot initialise a Const or serve as an
    ''' attribute argument, where Visual Basic requires a constant expression.
    ''' </summary>
    Shared Function kua() As String
        Return "kua"
    End Function
    Shared Function kub() As String
        Return "kub"
    End Function
    Shared Function kuc() As String
        Return "kuc"
    End Function
    Shared Function kud() As String
        Return "kud"
    End Function
    Shared Function kue() As String
        Return "kue"
    End Function
    Shared Function kuf() As String
        Return "kuf"
    End Function
    Shared Function kug() As String
        Return "kug"
    End Function
    Shared Function kuh() As String
        Return "kuh"
    End Function
    Shared Function kui() As String
        Return "kui"
    End Function
    Shared Function kuj() As String
        Return "kuj"
    End Function
    Shared Function kuk() As String
        Return "kuk"
    End Function
    Shared Function kul() As String
        Return "kul"
    End Function
    Shared Function kum() As String
        Return "kum"
    End Function
    Shared Function kun() As String
        Return "kun"
    End Function
    Shared Function kuo() As String
        Return "kuo"
    End Function
    Shared Function kup() As String
        Return "kup"
    End Function
    Shared Function kuq() As String
        Return "kuq"
    End Function
    Shared Function kur() As String
        Return "kur"
    End Function
    Shared Function kus() As String
        Return "kus"
    End Function
    Shared Function kut() As String
        Return "kut"
    End Function
    Shared Function kuu() As String
        Return "kuu"
    End Function
    Shared Function kuv() As String
        Return "kuv"
    End Function
    Shared Function kuw() As String
        Return "kuw"
    End Function
    Shared Function kux() As String
        Return "kux"
    End Function
    Shared Function kuy() As String
        Return "kuy"
    End Function
    Shared Function kuz() As String
        Return "kuz"
    End Function
    Shared Function kva() As String
        Return "kva"
    End Function
    Shared Function kvb() As String
        Return "kvb"
    End Function
    Shared Function kvc() As String
        Return "kvc"
    End Function
    Shared Function kvd() As String
        Return "kvd"
    End Function
    Shared Function kve() As String
        Return "kve"
    End Function
    Shared Function kvi() As String
        Return "kvi"
    End Function
    Shared Function kww() As String
        Return "kww"
    End Function
    ''' <summary>
    ''' lcd, lqo, lth and ltk are the only names here that start with l. Each behaves like the rest
    ''' and returns its own name.
    ''' </summary>
    Shared Function lcd() As String
        Return "lcd"
    End Function
    Shared Function lqo() As String
        Return "lqo"
    End Function
    Shared Function lth() As String
        Return "lth"
    End Function
    Shared Function ltk() As String
        Return "ltk"
    End Function
    ''' <summary>
    ''' In this file the m names begin with mcx. The mu names of ag.Cooperativas2 (mul, mum, mue and
    ''' others) are declared there and must not be declared again here.
    ''' </summary>
    Shared Function mcx() As String
        Return "mcx"
    End Function
    Shared Function mcy() As String
        Return "mcy"
    End Function
    Shared Function mcz() As String
        Return "mcz"
    End Function
    Shared Function mda() As String
        Return "mda"
    End Function
    Shared Function mdb() As String
        Return "mdb"
    End Function
    Shared Function mdc() As String
        Return "mdc"
    End Function
    Shared Function mdd() As String
        Return "mdd"
    End Function
    Shared Function mde() As String
        Return "mde"
    End Function
    Shared Function mdf() As String
        Return "mdf"
    End Function
    Shared Function mdg() As String
        Return "mdg"
    End Function
    Shared Function mdh() As String
        Return "mdh"
    End Function
    Shared Function mdi() As String
        Return "mdi"
    End Function
    Shared Function mdj() As String
        Return "mdj"
    End Function
    Shared Function mdk() As String
        Return "mdk"
    End Function
    Shared Function mdl() As String
        Return "mdl"
    End Function
    Shared Function mdm() As String
        Return "mdm"
    End Function
    Shared Function mdr() As String
        Return "mdr"
    End Function
    Shared Function mds() As String
        Return "mds"
    End Function
    Shared Function mdt() As String
        Return "mdt"
    End Function
    Shared Function mdu() As String
        Return "mdu"
    End Function
    Shared Function mdv() As String
        Return "mdv"
    End Function
    Shared Function mdw() As String
        Return "mdw"
    End Function
    Shared Function mee() As String
        Return "mee"
    End Function
    Shared Function mer() As String
        Return "mer"
    End Function
    Shared Function mfa() As String
        Return "mfa"
    End Function
    Shared Function mfg() As String
        Return "mfg"
    End Function
    Shared Function mfk() As String
        Return "mfk"
    End Function
    Shared Function mfp() As String
        Return "mfp"
    End Function
    Shared Function mfq() As String
        Return "mfq"
    End Function
    Shared Function mfr() As String
        Return "mfr"
    End Function
    Shared Function mfx() As String
        Return "mfx"
    End Function
    Shared Function mfy() As String
        Return "mfy"
    End Function
    Shared Function mgb() As String
        Return "mgb"
    End Function
    Shared Function mgf() As String
        Return "mgf"
    End Function
    Shared Function mgg() As String
        Return "mgg"
    End Function
    Shared Function mgh() As String
        Return "mgh"
    End Function
    Shared Function mgn() As String
        Return "mgn"
    End Function
    Shared Function mgo() As String
        Return "mgo"
    End Function
    Shared Function mgp() As String
        Return "mgp"
    End Function
    Shared Function mgq() As String
        Return "mgq"
    End Function
    Shared Function mgr() As String
        Return "mgr"
    End Function
    Shared Function mgs() As String
        Return "mgs"
    End Function
    Shared Function mgt() As String
        Return "mgt"
    End Function
    Shared Function mgu() As String
        Return "mgu"
    End Function
    Shared Function mgv() As String
        Return "mgv"
    End Function
    Shared Function mhv() As String
        Return "mhv"
    End Function
    Shared Function mhw() As String
        Return "mhw"
    End Function
    Shared Function mip() As String
        Return "mip"
    End Function
    Shared Function mmu() As String
        Return "mmu"
    End Function
    Shared Function mru() As String
        Return "mru"
    End Function
    ''' <summary>
    ''' mvq, mvr and mvs sort next to mvp, which is declared in ag.Clientes. All four are members of
    ''' the same class, each declared only once.
    ''' </summary>
    Shared Function mvq() As String
        Return "mvq"
    End Function
    Shared Function mvr() As String
        Return "mvr"
    End Function
    Shared Function mvs() As String
        Return "mvs"
    End Function
    Shared Function mya() As String
        Return "mya"
    End Function
    Shared Function myb() As String
        Return "myb"
    End Function
    Shared Function myc() As String
        Return "myc"
    End Function
    Shared Function myd() As String
        Return "myd"
    End Function
    Shared Function myf() As String
        Return "myf"
    End Function
    Shared Function myg() As String
        Return "myg"
    End Function
    Shared Function myh() As String
        Return "myh"
    End Function
    Shared Function myi() As String
        Return "myi"
    End Function
    Shared Function myj() As String
        Return "myj"
    End Function
    Shared Function mzj() As String
        Return "mzj"
    End Function
    Shared Function mzk() As String
        Return "mzk"
    End Function
    Shared Function mzl() As String
        Return "mzl"
    End Function
    Shared Function mzm() As String
        Return "mzm"
    End Function
    ''' <summary>
    ''' The long n run from nar to nvz keeps the same shape: no parameters, no state, and the
    ''' function's own name as its result.
    ''' </summary>
    Shared Function nar() As String
        Return "nar"
    End Function
    Shared Function nas() As String
        Return "nas"
    End Function
    Shared Function nau() As String
        Return "nau"
    End Function
    Shared Function nav() As String
        Return "nav"
    End Function
    Shared Function naw() As String
        Return "naw"
    End Function
    Shared Function nax() As String
        Return "nax"
    End Function
    Shared Function nay() As String
        Return "nay"
    End Function
    Shared Function naz() As String
        Return "naz"
    End Function
    Shared Function nba() As String
        Return "nba"
    End Function
    Shared Function nbb() As String
        Return "nbb"
    End Function
    Shared Function nbc() As String
        Return "nbc"
    End Function
    Shared Function nbd() As String
        Return "nbd"
    End Function
    Shared Function nbe() As String
        Return "nbe"
    End Function
    Shared Function nbf() As String
        Return "nbf"
    End Function
    Shared Function nbg() As String
        Return "nbg"
    End Function
    Shared Function nbh() As String
        Return "nbh"
    End Function
    Shared Function nbi() As String
        Return "nbi"
    End Function
    Shared Function nbj() As String
        Return "nbj"
    End Function
    Shared Function nbk() As String
        Return "nbk"
    End Function
    Shared Function nbl() As String
        Return "nbl"
    End Function
    Shared Function nbm() As String
        Return "nbm"
    End Function
    Shared Function nbn() As String
        Return "nbn"
    End Function
    Shared Function nbo() As String
        Return "nbo"
    End Function
    Shared Function nbp() As String
        Return "nbp"
    End Function
    Shared Function nbq() As String
        Return "nbq"
    End Function
    Shared Function nbr() As String
        Return "nbr"
    End Function
    Shared Function nbs() As String
        Return "nbs"
    End Function
    Shared Function nbt() As String
        Return "nbt"
    End Function
    Shared Function nbu() As String
        Return "nbu"
    End Function
    Shared Function nbv() As String
        Return "nbv"
    End Function
    ''' <summary>
    ''' These lower-case texts hold only the ASCII letters a to z, so they pass unchanged through
    ''' any text encoding and compare equally under Option Compare Binary or Text.
    ''' </summary>
    Shared Function nce() As String
        Return "nce"
    End Function
    Shared Function ncf() As String
        Return "ncf"
    End Function
    Shared Function ncg() As String
        Return "ncg"
    End Function
    Shared Function nch() As String
        Return "nch"
    End Function
    Shared Function ncj() As String
        Return "ncj"
    End Function
    Shared Function nck() As String
        Return "nck"
    End Function
    Shared Function ncl() As String
        Return "ncl"
    End Function
    Shared Function ncm() As String
        Return "ncm"
    End Function
    Shared Function ncn() As String
        Return "ncn"
    End Function
    Shared Function nco() As String
        Return "nco"
    End Function
    Shared Function ncp() As String
        Return "ncp"
    End Function
    Shared Function ncq() As String
        Return "ncq"
    End Function
    Shared Function ncr() As String
        Return "ncr"
    End Function
    Shared Function ncs() As String
        Return "ncs"
    End Function
    Shared Function nct() As String
        Return "nct"
    End Function
    Shared Function ncu() As String
        Return "ncu"
    End Function
    Shared Function ncv() As String
        Return "ncv"
    End Function
    Shared Function ncw() As String
        Return "ncw"
    End Function
    Shared Function ncx() As String
        Return "ncx"
    End Function
    Shared Function ncy() As String
        Return "ncy"
    End Function
    Shared Function ncz() As String
        Return "ncz"
    End Function
    Shared Function nda() As String
        Return "nda"
    End Function
    Shared Function ndb() As String
        Return "ndb"
    End Function
    Shared Function ndc() As String
        Return "ndc"
    End Function
    Shared Function ndd() As String
        Return "ndd"
    End Function
    Shared Function nde() As String
        Return "nde"
    End Function
    Shared Function ndf() As String
        Return "ndf"
    End Function
    Shared Function ndg() As String
        Return "ndg"
    End Function
    Shared Function ndh() As String
        Return "ndh"
    End Function
    Shared Function ndi() As String
        Return "ndi"
    End Function
    Shared Function ndz() As String
        Return "ndz"
    End Function
    Shared Function nea() As String
        Return "nea"
    End Function
    Shared Function neb() As String
        Return "neb"
    End Function
    Shared Function nec() As String
        Return "nec"
    End Function
    Shared Function ned() As String
        Return "ned"
    End Function
    Shared Function nee() As String
        Return "nee"
    End Function
    Shared Function nef() As String
        Return "nef"
    End Function
    Shared Function neg() As String
        Return "neg"
    End Function
    Shared Function neh() As String
        Return "neh"
    End Function
    Shared Function nei() As String
        Return "nei"
    End Function
    Shared Function nej() As String
        Return "nej"
    End Function
    Shared Function nek() As String
        Return "nek"
    End Function
    Shared Function nel() As String
        Return "nel"
    End Function
    Shared Function nem() As String
        Return "nem"
    End Function
    Shared Function nen() As String
        Return "nen"
    End Function
    Shared Function neo() As String
        Return "neo"
    End Function
    Shared Function nep() As String
        Return "nep"
    End Function
    Shared Function neq() As String
        Return "neq"
    End Function
    Shared Function ner() As String
        Return "ner"
    End Function
    Shared Function nes() As String
        Return "nes"
    End Function
    Shared Function net() As String
        Return "net"
    End Function
    Shared Function neu() As String
        Return "neu"
    End Function
    Shared Function nev() As String
        Return "nev"
    End Function
    Shared Function nex() As String
        Return "nex"
    End Function
    Shared Function ney() As String
        Return "ney"
    End Function
    Shared Function nez() As String
        Return "nez"
    End Function
    Shared Function nfa() As String
        Return "nfa"
    End Function
    Shared Function nfb() As String
        Return "nfb"
    End Function
    Shared Function nfj() As String
        Return "nfj"
    End Function
    ''' <summary>
    ''' The result is a String, whose default property is Chars, so Visual Basic accepts ag.ngg(1)
    ''' as ag.ngg().Chars(1). That gives the character g, the second character of ngg; ag.ngg(3)
    ''' would throw, because the text has only indexes 0 to 2.
    ''' </summary>
    Shared Function ngg() As String
        Return "ngg"
    End Function
    Shared Function ngh() As String
        Return "ngh"
    End Function
    Shared Function ngi() As String
        Return "ngi"
    End Function
    Shared Function ngj() As String
        Return "ngj"
    End Function
    Shared Function ngl() As String
        Return "ngl"
    End Function
    Shared Function ngm() As String
        Return "ngm"
    End Function
    Shared Function ngn() As String
        Return "ngn"
    End Function
    Shared Function ngo() As String
        Return "ngo"
    End Function
    Shared Function ngp() As String
        Return "ngp"
    End Function
    Shared Function ngq() As String
        Return "ngq"
    End Function
    Shared Function ngr() As String
        Return "ngr"
    End Function
    Shared Function ngs() As String
        Return "ngs"
    End Function
    Shared Function ngt() As String
        Return "ngt"
    End Function
    Shared Function ngu() As String
        Return "ngu"
    End Function
    Shared Function ngv() As String
        Return "ngv"
    End Function
    Shared Function ngw() As String
        Return "ngw"
    End Function
    Shared Function ngx() As String
        Return "ngx"
    End Function
    Shared Function ngy() As String
        Return "ngy"
    End Function
    Shared Function ngz() As String
        Return "ngz"
    End Function
    Shared Function nha() As String
        Return "nha"
    End Function
    Shared Function nhb() As String
        Return "nhb"
    End Function
    Shared Function nhc() As String
        Return "nhc"
    End Function
    Shared Function nhd() As String
        Return "nhd"
    End Function
    Shared Function nhe() As String
        Return "nhe"
    End Function
    Shared Function nhf() As String
        Return "nhf"
    End Function
    Shared Function nhg() As String
        Return "nhg"
    End Function
    Shared Function nhh() As String
        Return "nhh"
    End Function
    Shared Function nhi() As String
        Return "nhi"
    End Function
    Shared Function nhj() As String
        Return "nhj"
    End Function
    Shared Function nhk() As String
        Return "nhk"
    End Function
    Shared Function nih() As String
        Return "nih"
    End Function
    Shared Function nii() As String
        Return "nii"
    End Function
    Shared Function nij() As String
        Return "nij"
    End Function
    Shared Function nik() As String
        Return "nik"
    End Function
    ''' <summary>
    ''' nil returns the three-letter text nil, not Nothing, so a caller that tests the result with
    ''' Is Nothing gets False.
    ''' </summary>
    Shared Function nil() As String
        Return "nil"
    End Function
    Shared Function nim() As String
        Return "nim"
    End Function
    Shared Function nin() As String
        Return "nin"
    End Function
    Shared Function nio() As String
        Return "nio"
    End Function
    Shared Function nip() As String
        Return "nip"
    End Function
    Shared Function niq() As String
        Return "niq"
    End Function
    Shared Function nir() As String
        Return "nir"
    End Function
    Shared Function nis() As String
        Return "nis"
    End Function
    Shared Function nit() As String
        Return "nit"
    End Function
    Shared Function niu() As String
        Return "niu"
    End Function
    Shared Function niv() As String
        Return "niv"
    End Function
    Shared Function niw() As String
        Return "niw"
    End Function
    Shared Function nix() As String
        Return "nix"
    End Function
    Shared Function niy() As String
        Return "niy"
    End Function
    Shared Function niz() As String
        Return "niz"
    End Function
    Shared Function nja() As String
        Return "nja"
    End Function
    Shared Function njb() As String
        Return "njb"
    End Function
    Shared Function njc() As String
        Return "njc"
    End Function
    Shared Function njd() As String
        Return "njd"
    End Function
    Shared Function nje() As String
        Return "nje"
    End Function
    Shared Function njf() As String
        Return "njf"
    End Function
    Shared Function njg() As String
        Return "njg"
    End Function
    Shared Function njh() As String
        Return "njh"
    End Function
    Shared Function nji() As String
        Return "nji"
    End Function
    Shared Function njj() As String
        Return "njj"
    End Function
    Shared Function njk() As String
        Return "njk"
    End Function
    Shared Function njl() As String
        Return "njl"
    End Function
    Shared Function njm() As String
        Return "njm"
    End Function
    Shared Function njn() As String
        Return "njn"
    End Function
    Shared Function njo() As String
        Return "njo"
    End Function
    Shared Function njp() As String
        Return "njp"
    End Function
    Shared Function njq() As String
        Return "njq"
    End Function
    Shared Function njr() As String
        Return "njr"
    End Function
    Shared Function njs() As String
        Return "njs"
    End Function
    Shared Function njt() As String
        Return "njt"
    End Function
    Shared Function nju() As String
        Return "nju"
    End Function
    Shared Function njv() As String
        Return "njv"
    End Function
    Shared Function njw() As String
        Return "njw"
    End Function
    Shared Function njx() As String
        Return "njx"
    End Function
    Shared Function njy() As String
        Return "njy"
    End Function
    Shared Function njz() As String
        Return "njz"
    End Function
    Shared Function nka() As String
        Return "nka"
    End Function
    Shared Function nkb() As String
        Return "nkb"
    End Function
    Shared Function nkc() As String
        Return "nkc"
    End Function
    Shared Function nkd() As String
        Return "nkd"
    End Function
    Shared Function nke() As String
        Return "nke"
    End Function
    Shared Function nkf() As String
        Return "nkf"
    End Function
    Shared Function nkg() As String
        Return "nkg"
    End Function
    Shared Function nkh() As String
        Return "nkh"
    End Function
    Shared Function nki() As String
        Return "nki"
    End Function
    Shared Function nkj() As String
        Return "nkj"
    End Function
    Shared Function nkk() As String
        Return "nkk"
    End Function
    Shared Function nkl() As String
        Return "nkl"
    End Function
    Shared Function nkm() As String
        Return "nkm"
    End Function
    Shared Function nkn() As String
        Return "nkn"
    End Function
    Shared Function nko() As String
        Return "nko"
    End Function
    Shared Function nkp() As String
        Return "nkp"
    End Function
    Shared Function nkq() As String
        Return "nkq"
    End Function
    Shared Function nkr() As String
        Return "nkr"
    End Function
    Shared Function nks() As String
        Return "nks"
    End Function
    Shared Function nkt() As String
        Return "nkt"
    End Function
    Shared Function nku() As String
        Return "nku"
    End Function
    Shared Function nkv() As String
        Return "nkv"
    End Function
    Shared Function nkw() As String
        Return "nkw"
    End Function
    Shared Function nkx() As String
        Return "nkx"
    End Function
    Shared Function nky() As String
        Return "nky"
    End Function
    Shared Function nkz() As String
        Return "nkz"
    End Function
    Shared Function nla() As String
        Return "nla"
    End Function
    Shared Function nlb() As String
        Return "nlb"
    End Function
    Shared Function nlc() As String
        Return "nlc"
    End Function
    Shared Function nld() As String
        Return "nld"
    End Function
    Shared Function nle() As String
        Return "nle"
    End Function
    Shared Function nlf() As String
        Return "nlf"
    End Function
    Shared Function nlg() As String
        Return "nlg"
    End Function
    Shared Function nlh() As String
        Return "nlh"
    End Function
    Shared Function nli() As String
        Return "nli"
    End Function
    Shared Function nlj() As String
        Return "nlj"
    End Function
    Shared Function nlk() As String
        Return "nlk"
    End Function
    Shared Function nll() As String
        Return "nll"
    End Function
    Shared Function nlm() As String
        Return "nlm"
    End Function
    Shared Function nln() As String
        Return "nln"
    End Function
    Shared Function nlo() As String
        Return "nlo"
    End Function
    Shared Function nlp() As String
        Return "nlp"
    End Function
    Shared Function nlq() As String
        Return "nlq"
    End Function
    Shared Function nlr() As String
        Return "nlr"
    End Function
    Shared Function nls() As String
        Return "nls"
    End Function
    Shared Function nlt() As String
        Return "nlt"
    End Function
    Shared Function nlu() As String
        Return "nlu"
    End Function
    Shared Function nlv() As String
        Return "nlv"
    End Function
    Shared Function nlw() As String
        Return "nlw"
    End Function
    Shared Function nlx() As String
        Return "nlx"
    End Function
    Shared Function nly() As String
        Return "nly"
    End Function
    Shared Function nlz() As String
        Return "nlz"
    End Function
    Shared Function nma() As String
        Return "nma"
    End Function
    Shared Function nmb() As String
        Return "nmb"
    End Function
    Shared Function nmc() As String
        Return "nmc"
    End Function
    Shared Function nmd() As String
        Return "nmd"
    End Function
    Shared Function nme() As String
        Return "nme"
    End Function
    Shared Function nmf() As String
        Return "nmf"
    End Function
    Shared Function nmg() As String
        Return "nmg"
    End Function
    Shared Function nmh() As String
        Return "nmh"
    End Function
    Shared Function nmi() As String
        Return "nmi"
    End Function
    Shared Function nmj() As String
        Return "nmj"
    End Function
    Shared Function nmk() As String
        Return "nmk"
    End Function
    Shared Function nml() As String
        Return "nml"
    End Function
    Shared Function nmm() As String
        Return "nmm"
    End Function
    Shared Function nmn() As String
        Return "nmn"
    End Function
    Shared Function nmo() As String
        Return "nmo"
    End Function
    Shared Function nmp() As String
        Return "nmp"
    End Function
    Shared Function nmq() As String
        Return "nmq"
    End Function
    Shared Function nmr() As String
        Return "nmr"
    End Function
    Shared Function nms() As String
        Return "nms"
    End Function
    Shared Function nmt() As String
        Return "nmt"
    End Function
    Shared Function nmu() As String
        Return "nmu"
    End Function
    Shared Function nmv() As String
        Return "nmv"
    End Function
    Shared Function nmw() As String
        Return "nmw"
    End Function
    Shared Function nmx() As String
        Return "nmx"
    End Function
    Shared Function nmy() As String
        Return "nmy"
    End Function
    Shared Function nmz() As String
        Return "nmz"
    End Function
    Shared Function nna() As String
        Return "nna"
    End Function
    Shared Function nnb() As String
        Return "nnb"
    End Function
    Shared Function nnc() As String
        Return "nnc"
    End Function
    Shared Function nnd() As String
        Return "nnd"
    End Function
    Shared Function nne() As String
        Return "nne"
    End Function
    Shared Function nnf() As String
        Return "nnf"
    End Function
    Shared Function nng() As String
        Return "nng"
    End Function
    Shared Function nnh() As String
        Return "nnh"
    End Function
    Shared Function nni() As String
        Return "nni"
    End Function
    Shared Function nnj() As String
        Return "nnj"
    End Function
    Shared Function nnk() As String
        Return "nnk"
    End Function
    Shared Function nnl() As String
        Return "nnl"
    End Function
    Shared Function nnm() As String
        Return "nnm"
    End Function
    Shared Function nnn() As String
        Return "nnn"
    End Function
    Shared Function nno() As String
        Return "nno"
    End Function
    Shared Function nnp() As String
        Return "nnp"
    End Function
    Shared Function nnq() As String
        Return "nnq"
    End Function
    Shared Function nnr() As String
        Return "nnr"
    End Function
    Shared Function nns() As String
        Return "nns"
    End Function
    Shared Function nnt() As String
        Return "nnt"
    End Function
    Shared Function nnu() As String
        Return "nnu"
    End Function
    Shared Function nnv() As String
        Return "nnv"
    End Function
    Shared Function nnw() As String
        Return "nnw"
    End Function
    Shared Function nnx() As String
        Return "nnx"
    End Function
    Shared Function nny() As String
        Return "nny"
    End Function
    Shared Function nnz() As String
        Return "nnz"
    End Function
    Shared Function noa() As String
        Return "noa"
    End Function
    Shared Function nob() As String
        Return "nob"
    End Function
    Shared Function noc() As String
        Return "noc"
    End Function
    Shared Function nod() As String
        Return "nod"
    End Function
    Shared Function noe() As String
        Return "noe"
    End Function
    Shared Function nof() As String
        Return "nof"
    End Function
    Shared Function nog() As String
        Return "nog"
    End Function
    Shared Function noh() As String
        Return "noh"
    End Function
    Shared Function noi() As String
        Return "noi"
    End Function
    Shared Function noj() As String
        Return "noj"
    End Function
    Shared Function nos() As String
        Return "nos"
    End Function
    Shared Function nou() As String
        Return "nou"
    End Function
    Shared Function nov() As String
        Return "nov"
    End Function
    ''' <summary>
    ''' Inside ag, an unqualified Now names this function and hides the Now property of the Visual
    ''' Basic runtime, so ag code that needs the current time must write DateTime.Now. Callers
    ''' elsewhere that write ag.now() get the text now, not a date.
    ''' </summary>
    Shared Function now() As String
        Return "now"
    End Function
    Shared Function nox() As String
        Return "nox"
    End Function
    Shared Function noy() As String
        Return "noy"
    End Function
    Shared Function noz() As String
        Return "noz"
    End Function
    Shared Function npa() As String
        Return "npa"
    End Function
    Shared Function npb() As String
        Return "npb"
    End Function
    Shared Function npc() As String
        Return "npc"
    End Function
    Shared Function npd() As String
        Return "npd"
    End Function
    Shared Function npe() As String
        Return "npe"
    End Function
    Shared Function npf() As String
        Return "npf"
    End Function
    Shared Function npg() As String
        Return "npg"
    End Function
    Shared Function nph() As String
        Return "nph"
    End Function
    Shared Function npi() As String
        Return "npi"
    End Function
    Shared Function npj() As String
        Return "npj"
    End Function
    Shared Function npk() As String
        Return "npk"
    End Function
    Shared Function npl() As String
        Return "npl"
    End Function
    Shared Function npm() As String
        Return "npm"
    End Function
    Shared Function npn() As String
        Return "npn"
    End Function
    Shared Function npo() As String
        Return "npo"
    End Function
    Shared Function npp() As String
        Return "npp"
    End Function
    Shared Function npq() As String
        Return "npq"
    End Function
    Shared Function npr() As String
        Return "npr"
    End Function
    Shared Function nps() As String
        Return "nps"
    End Function
    Shared Function npt() As String
        Return "npt"
    End Function
    Shared Function npu() As String
        Return "npu"
    End Function
    Shared Function npv() As String
        Return "npv"
    End Function
    Shared Function npw() As String
        Return "npw"
    End Function
    Shared Function npx() As String
        Return "npx"
    End Function
    Shared Function npy() As String
        Return "npy"
    End Function
    Shared Function npz() As String
        Return "npz"
    End Function
    Shared Function nqa() As String
        Return "nqa"
    End Function
    Shared Function nqb() As String
        Return "nqb"
    End Function
    Shared Function nqc() As String
        Return "nqc"
    End Function
    Shared Function nqd() As String
        Return "nqd"
    End Function
    Shared Function nqe() As String
        Return "nqe"
    End Function
    Shared Function nqf() As String
        Return "nqf"
    End Function
    Shared Function nqg() As String
        Return "nqg"
    End Function
    Shared Function nqh() As String
        Return "nqh"
    End Function
    Shared Function nqi() As String
        Return "nqi"
    End Function
    Shared Function nqj() As String
        Return "nqj"
    End Function
    Shared Function nqk() As String
        Return "nqk"
    End Function
    Shared Function nql() As String
        Return "nql"
    End Function
    Shared Function nqm() As String
        Return "nqm"
    End Function
    Shared Function nqn() As String
        Return "nqn"
    End Function
    Shared Function nqo() As String
        Return "nqo"
    End Function
    Shared Function nqp() As String
        Return "nqp"
    End Function
    Shared Function nqq() As String
        Return "nqq"
    End Function
    Shared Function nqr() As String
        Return "nqr"
    End Function
    Shared Function nqs() As String
        Return "nqs"
    End Function
    Shared Function nqt() As String
        Return "nqt"
    End Function
    Shared Function nqu() As String
        Return "nqu"
    End Function
    Shared Function nqv() As String
        Return "nqv"
    End Function
    Shared Function nqw() As String
        Return "nqw"
    End Function
    Shared Function nqx() As String
        Return "nqx"
    End Function
    Shared Function nqy() As String
        Return "nqy"
    End Function
    Shared Function nqz() As String
        Return "nqz"
    End Function
    Shared Function nra() As String
        Return "nra"
    End Function
    Shared Function nrb() As String
        Return "nrb"
    End Function
    Shared Function nrc() As String
        Return "nrc"
    End Function
    Shared Function nrd() As String
        Return "nrd"
    End Function
    Shared Function nre() As String
        Return "nre"
    End Function
    Shared Function nrf() As String
        Return "nrf"
    End Function
    Shared Function nrg() As String
        Return "nrg"
    End Function
    Shared Function nrh() As String
        Return "nrh"
    End Function
    Shared Function nri() As String
        Return "nri"
    End Function
    Shared Function nrj() As String
        Return "nrj"
    End Function
    Shared Function nrk() As String
        Return "nrk"
    End Function
    Shared Function nrl() As String
        Return "nrl"
    End Function
    Shared Function nrm() As String
        Return "nrm"
    End Function
    Shared Function nrn() As String
        Return "nrn"
    End Function
    Shared Function nro() As String
        Return "nro"
    End Function
    Shared Function nrp() As String
        Return "nrp"
    End Function
    Shared Function nrq() As String
        Return "nrq"
    End Function
    Shared Function nrr() As String
        Return "nrr"
    End Function
    ''' <summary>
    ''' nthl has four letters, although three-letter names surround it, and Len(ag.nthl()) is 4.
    ''' </summary>
    Shared Function nthl() As String
        Return "nthl"
    End Function
    Shared Function nvz() As String
        Return "nvz"
    End Function
    ''' <summary>
    ''' Like nthl, oaim is four letters long, and it returns oaim.
    ''' </summary>
    Shared Function oaim() As String
        Return "oaim"
    End Function
    Shared Function oau() As String
        Return "oau"
    End Function
    Shared Function oav() As String
        Return "oav"
    End Function
    Shared Function oaw() As String
        Return "oaw"
    End Function
    Shared Function oax() As String
        Return "oax"
    End Function
    Shared Function oay() As String
        Return "oay"
    End Function
    Shared Function oaz() As String
        Return "oaz"
    End Function
    Shared Function oba() As String
        Return "oba"
    End Function
    Shared Function obb() As String
        Return "obb"
    End Function
    Shared Function obc() As String
        Return "obc"
    End Function
    Shared Function obd() As String
        Return "obd"
    End Function
    Shared Function obe() As String
        Return "obe"
    End Function
    Shared Function obf() As String
        Return "obf"
    End Function
    Shared Function obg() As String
        Return "obg"
    End Function
    Shared Function obh() As String
        Return "obh"
    End Function
    Shared Function obi() As String
        Return "obi"
    End Function
    Shared Function obk() As String
        Return "obk"
    End Function
    Shared Function obl() As String
        Return "obl"
    End Function
    Shared Function obm() As String
        Return "obm"
    End Function
    Shared Function obn() As String
        Return "obn"
    End Function
    Shared Function obo() As String
        Return "obo"
    End Function
    Shared Function obp() As String
        Return "obp"
    End Function
    ''' <summary>
    ''' piha is another four-letter name; its result is the four characters piha.
    ''' </summary>
    Shared Function piha() As String
        Return "piha"
    End Function
    ''' <summary>
    ''' This is the longest all-lower-case name in the file. It returns primerastrestareas as one
    ''' unbroken word of 18 characters.
    ''' </summary>
    Shared Function primerastrestareas() As String
        Return "primerastrestareas"
    End Function
    ''' <summary>
    ''' qhgf returns four characters, like piha and oaim.
    ''' </summary>
    Shared Function qhgf() As String
        Return "qhgf"
    End Function
    Shared Function tpa() As String
        Return "tpa"
    End Function
    Shared Function vzm() As String
        Return "vzm"
    End Function
    ''' <summary>
    ''' The trailing underscore is part of both the name and the text, so wch_() returns four
    ''' characters ending in an underscore. A caller that trims or splits on underscores would
    ''' change the value.
    ''' </summary>
    Shared Function wch_() As String
        Return "wch_"
    End Function
End Class
End Namespace
