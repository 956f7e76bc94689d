' Opens a modal search form set up for one entity chosen by the Acción value, and returns whatever
' the form exposes when the user confirms. BuscarRegistro fills a new
' Formularios.Especiales.Búsquedas instance in a fixed order: a block inside the Select Case sets
' the text properties, one search field and one column, and new Registro/Colección instances;
' settings common to every entity follow after End Select. Several blocks read the shared
' VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código at call time, so the strings carry
' whichever branch is current when the call is made. The optional TipoMovimiento,
' CódigoDeReferencia and SaldosGlobales arguments matter only to the few entities that read them.
Imports ZenriTor.Core.Database

Namespace Módulos
''' <summary>
''' The module has no fields, so every call starts from a new form and no state carries over between
''' calls.
''' </summary>
Public Module Búsquedas

    ''' <summary>
    ''' Abre el forma de búsqueda filtrando los campos por códigos y nombres
    ''' </summary>
    ''' <param name="ParentForm"> Propietario del formulario</param>
    ''' <param name="Acción">Acción de la búsqueda que se quiere aplicar</param>
    ''' <param name="ModificadorSelect">Modificador para seleccionar el registro</param>
    ''' <param name="TextoTítulo">Texto del título</param>
    Public Function BuscarRegistro(ParentForm As IWin32Window, ByVal Acción As Aplicaciones.AplicacionesEnum,
                                   Optional ByVal ModificadorSelect As Core.Database.Enumeraciones.ModificadoresSqlEnum = Core.Database.Enumeraciones.ModificadoresSqlEnum.AndidionalLike,
                                   Optional ByVal TextoTítulo As String = "Seleccione el registro deseado",
                                   Optional TipoMovimiento As Integer = 0,
                                   Optional CódigoDeReferencia As String = "",
                                   Optional SaldosGlobales As Boolean = False) As Object

        ' Stays Nothing unless the dialog ends with DialogResult.Yes, so a caller must treat
        ' Nothing as "no selection" and cast a non-Nothing result itself.
        Dim Retorno As Object = Nothing
        Dim FBúsquedas As New Formularios.Especiales.Búsquedas

        ' There is no Case Else: an Acción value not listed here skips all per-entity setup, and
        ' the form is still shown with only the common settings applied after End Select
        ' (ClaveAutorizada, CarpetaRegEdit, HelpId, ModificadorSelect, TextoTítulo).
        Select Case Acción

            ' This is the plain pattern most cases repeat: an order value, a value for
            ' ConsultaSentenciawhereWithFiltro, an Instrucciones value, one field, the column
            ' a.ag.htv(), and the two return types. Cases of this kind set neither
            ' ConsultaSentenciawhereWithoutFiltro nor ResultadosSentenciaWhereAdicional, so those
            ' keep whatever the new form starts with.
            Case Aplicaciones.AplicacionesEnum.GENGPOUSU

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.jxb()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nos()

                FBúsquedas.Instrucciones = a.ag.nou()

                ' Each case adds exactly one item to ResultadosSentenciaWhereCampos and one to
                ' ResultadosSentenciaWhereColumnas. Nothing is cleared first, because the form is
                ' new on every call.
                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nov())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                ' Both are assigned as new, empty instances; nothing in this method fills or reads
                ' them again.
                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Generales.GruposUsuarios.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Generales.GruposUsuarios.Colección

            ' Same plain pattern as GENGPOUSU, with its own order, filter and field values.
            Case Aplicaciones.AplicacionesEnum.GENUSU

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.jzv()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.now()

                ' The Instrucciones value nou() is shared by GENGPOUSU, GENUSU, BANCFGRUB, INVCLF,
                ' INVARTPRENOM, the COMCFG and VENCFG cases, every SAT case and COOPES. Changing
                ' what a.ag.nou() yields affects all of them at once.
                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nox())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Generales.Usuarios.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Generales.Usuarios.Colección

            Case Aplicaciones.AplicacionesEnum.GENSUC

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.jre()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.noy()

                ' GENSUC and VENVEN share a.ag.noz() as their Instrucciones value instead of
                ' nou().
                FBúsquedas.Instrucciones = a.ag.noz()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.ibd())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Generales.Sucursales.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Generales.Sucursales.Colección

            Case Aplicaciones.AplicacionesEnum.BANCFGRUB

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hyw()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npa()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hyv())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Bancos.Configuración.Rubros.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Bancos.Configuración.Rubros.Colección

            ' Plain pattern, but this case has its own Instrucciones value npc(). COMPRO (nqf())
            ' and VENCLI (nqp()) do the same.
            Case Aplicaciones.AplicacionesEnum.BANACR

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hyy()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npb()

                FBúsquedas.Instrucciones = a.ag.npc()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hyx())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Bancos.Acreedores.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Bancos.Acreedores.Colección

            ' This is the first case that depends on the working branch. The branch code is
            ' spliced between a.ag.ilx() and a closing piece, so the strings reflect whichever
            ' branch is current when BuscarRegistro runs.
            Case Aplicaciones.AplicacionesEnum.BANCTA

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hve()

                ' WithoutFiltro and ResultadosSentenciaWhereAdicional are built from the same
                ' three pieces, ilx() + branch code + hmp(), while WithFiltro ends with npd()
                ' instead. For branch code "01" both give ilx() & "01" & hmp(). Keep the three in
                ' step when changing the branch part.
                FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.ilx() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hmp()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.ilx() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.npd()

                FBúsquedas.Instrucciones = a.ag.npe()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hyz())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.ResultadosSentenciaWhereAdicional = a.ag.ilx() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hmp()

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Bancos.Cuentas.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Bancos.Cuentas.Colección

            ' Bank documents: unlike the plain cases, both WHERE strings and
            ' ResultadosSentenciaWhereAdicional are built from the branch code, TipoMovimiento
            ' and, when supplied, CódigoDeReferencia.
            Case Aplicaciones.AplicacionesEnum.BANDOC

                ' The same npf() value serves as the order value here and as the single search
                ' field added after the If.
                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.npf()

                ' This test chooses between two sets of strings. When CódigoDeReferencia equals
                ' a.ag.hen(), the reference code is left out entirely. Otherwise it is appended
                ' through npi()/npj() and closed with hug() or hmp().
                If CódigoDeReferencia = a.ag.hen() Then

                    ' TipoMovimiento is an Integer joined with &, so its decimal text is inserted.
                    ' For example, TipoMovimiento 3 with branch code "01" gives npg() & "01" &
                    ' hwa() & "3" & nph(). The without-filter line differs only in starting with
                    ' hur() instead of npg().
                    FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npg() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hwa() & TipoMovimiento & a.ag.nph()
                    FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.hur() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hwa() & TipoMovimiento & a.ag.nph()

                    ' The additional string uses ilx()/ilz() and ends right after TipoMovimiento,
                    ' with no closing piece, unlike the two strings above.
                    FBúsquedas.ResultadosSentenciaWhereAdicional = a.ag.ilx() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.ilz() & TipoMovimiento

                Else

                    ' Same as the branch above, but nph() is replaced by npi() &
                    ' CódigoDeReferencia & hug(), so the caller's reference text sits between
                    ' those two pieces.
                    FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npg() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hwa() & TipoMovimiento & a.ag.npi() & CódigoDeReferencia & a.ag.hug()

                    FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.hur() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hwa() & TipoMovimiento & a.ag.npi() & CódigoDeReferencia & a.ag.hug()

                    ' Here the reference code is introduced by npj() and closed with hmp(), the
                    ' same closing piece BANCTA uses, rather than hug().
                    FBúsquedas.ResultadosSentenciaWhereAdicional = a.ag.ilx() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.ilz() & TipoMovimiento & a.ag.npj() & CódigoDeReferencia & a.ag.hmp()

                End If

                ' Set after the If because it is the same for both reference-code branches.
                FBúsquedas.Instrucciones = a.ag.npk()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.npf())

                ' The document cases BANDOC, INVDOC, COMDOC and VENDOC add a.ag.ieb() as their
                ' column instead of the htv() used by most other cases.
                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.ieb())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Bancos.Documentos.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Bancos.Documentos.Colección

            Case Aplicaciones.AplicacionesEnum.INVCLF

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzf()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npl()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hze())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Inventarios.Clasificaciones.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Inventarios.Clasificaciones.Colección

            ' Articles: this is the only case that forwards CódigoDeReferencia to the form's own
            ' CódigoDeReferencia property, and the only one that can set DesdePuntoDeVentas.
            Case Aplicaciones.AplicacionesEnum.INVART

                ' CódigoDeReferencia is a String, so the Integer 1 is converted implicitly. When
                ' the caller passes a value equal to a.ag.hen(), the form receives "1"; any other
                ' value passes through unchanged.
                If CódigoDeReferencia = a.ag.hen() Then CódigoDeReferencia = 1 'Precio de lista 1
                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.its()
                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npm()

                FBúsquedas.Instrucciones = a.ag.npn()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.idb())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Inventarios.Artículos.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Inventarios.Artículos.Colección

                ' This receives the possibly replaced value from the first statement of this case,
                ' so it must stay after that check.
                FBúsquedas.CódigoDeReferencia = CódigoDeReferencia

                ' Only TipoMovimiento = 1 turns DesdePuntoDeVentas on. Any other value, including
                ' the default 0, leaves the property as the new form has it.
                If TipoMovimiento = 1 Then

                    FBúsquedas.DesdePuntoDeVentas = True

                End If

            Case Aplicaciones.AplicacionesEnum.INVARTPRENOM

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzh()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npo()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzg())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección


            ' Kit search reuses INVART's return types, order value its() and field idb(), but has
            ' its own filter strings and Instrucciones. It neither forwards CódigoDeReferencia nor
            ' sets DesdePuntoDeVentas.
            Case Aplicaciones.AplicacionesEnum.INVARTKIT

                ' Acción is ByVal, so this rewrite does not reach the caller. It does change the
                ' common settings after End Select: ClaveAutorizada becomes "INVART" and
                ' CarpetaRegEdit becomes nrr() & "INVART" instead of using "INVARTKIT". Removing
                ' this line would give kit searches their own key and folder.
                Acción = Aplicaciones.AplicacionesEnum.INVART

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.its()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npp()

                ' This case also sets ConsultaSentenciawhereWithoutFiltro, using a fixed value
                ' with no branch code or argument in it.
                FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.npq()

                FBúsquedas.Instrucciones = a.ag.npr()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.idb())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Inventarios.Artículos.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Inventarios.Artículos.Colección

            ' Serial numbers: both strings embed the branch code and CódigoDeReferencia. Neither
            ' is tested against a.ag.hen(), so the reference code is always included.
            Case Aplicaciones.AplicacionesEnum.INVNUMSER

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.kml()

                ' The with-filter string closes with npu(); the without-filter string below closes
                ' with hug(). Otherwise they are identical.
                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nps() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.npt() & CódigoDeReferencia & a.ag.npu()
                FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.nps() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.npt() & CódigoDeReferencia & a.ag.hug()

                FBúsquedas.Instrucciones = a.ag.npv()

                ' Here the field reuses the order value kml(), and the column is kww() rather than
                ' htv() or ieb().
                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.kml())
                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.kww())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Inventarios.Series.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Inventarios.Series.Colección


            ' Inventory documents take TipoMovimiento but not CódigoDeReferencia, so there is no
            ' branching on the reference code as in BANDOC, COMDOC and VENDOC.
            Case Aplicaciones.AplicacionesEnum.INVDOC

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.npw()

                ' The with-filter and without-filter strings differ only in their leading piece,
                ' npx() versus ide(). The branch code and TipoMovimiento sit in the same places in
                ' both.
                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.npx() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.npy() & TipoMovimiento & a.ag.npz()

                FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.ide() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.npy() & TipoMovimiento & a.ag.npz()

                FBúsquedas.Instrucciones = a.ag.nqa()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.npw())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.ieb())

                ' Starts with nqb() and uses idp() before TipoMovimiento, ending right after it,
                ' so the additional string differs from both strings above.
                FBúsquedas.ResultadosSentenciaWhereAdicional = a.ag.nqb() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.idp() & TipoMovimiento

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Inventarios.Documentos.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Inventarios.Documentos.Colección

            Case Aplicaciones.AplicacionesEnum.COMCFGTIP

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzl()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqc()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzk())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Compras.Configuración.Tipos.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Compras.Configuración.Tipos.Colección

            Case Aplicaciones.AplicacionesEnum.COMCFGGIR

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzj()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqd()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzi())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Compras.Configuración.Giros.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Compras.Configuración.Giros.Colección

            Case Aplicaciones.AplicacionesEnum.COMPRO

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzn()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqe()

                FBúsquedas.Instrucciones = a.ag.nqf()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzm())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Compras.Proveedores.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Compras.Proveedores.Colección

            ' Purchase documents follow the BANDOC layout with their own pieces: nqh()/hwr() lead
            ' the two strings, jfo() precedes TipoMovimiento, and iuc()/hxl() build the additional
            ' string.
            Case Aplicaciones.AplicacionesEnum.COMDOC

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.nqg()

                ' Same test as in BANDOC: when the value equals a.ag.hen(), the reference code is
                ' left out and the strings close with nqi().
                If CódigoDeReferencia = a.ag.hen() Then

                    FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqh() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.jfo() & TipoMovimiento & a.ag.nqi()
                    FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.hwr() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.jfo() & TipoMovimiento & a.ag.nqi()

                    FBúsquedas.ResultadosSentenciaWhereAdicional = a.ag.iuc() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hxl() & TipoMovimiento

                Else

                    ' Here nqi() is replaced by nqj() & CódigoDeReferencia & hug(). For example,
                    ' branch "01", TipoMovimiento 2 and reference "A" give nqh() & "01" & jfo() &
                    ' "2" & nqj() & "A" & hug().
                    FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqh() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.jfo() & TipoMovimiento & a.ag.nqj() & CódigoDeReferencia & a.ag.hug()
                    FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.hwr() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.jfo() & TipoMovimiento & a.ag.nqj() & CódigoDeReferencia & a.ag.hug()

                    ' Only this branch puts the reference code into the additional string, through
                    ' nqk() and the closing hmp().
                    FBúsquedas.ResultadosSentenciaWhereAdicional = a.ag.iuc() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hxl() & TipoMovimiento & a.ag.nqk() & CódigoDeReferencia & a.ag.hmp()

                End If

                FBúsquedas.Instrucciones = a.ag.nql()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nqg())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.ieb())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Compras.Documentos.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Compras.Documentos.Colección

            Case Aplicaciones.AplicacionesEnum.VENCFGTIP

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzv()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqm()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzu())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Ventas.Configuración.Tipos.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Ventas.Configuración.Tipos.Colección

            Case Aplicaciones.AplicacionesEnum.VENCFGGIR

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzt()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqn()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzs())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Ventas.Configuración.Giros.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Ventas.Configuración.Giros.Colección

            Case Aplicaciones.AplicacionesEnum.VENCLI

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzx()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqo()

                FBúsquedas.Instrucciones = a.ag.nqp()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzw())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Ventas.Clientes.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Ventas.Clientes.Colección

                ' This is the only place SaldosGlobales is read; passing True with any other
                ' Acción has no effect.
                FBúsquedas.SaldosGlobales = SaldosGlobales

            Case Aplicaciones.AplicacionesEnum.VENVEN

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.jrb()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqq()

                FBúsquedas.Instrucciones = a.ag.noz()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nqr())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Ventas.Vendedores.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Ventas.Vendedores.Colección


            ' Sales documents repeat the BANDOC/COMDOC layout: nqt()/igb() lead the two strings,
            ' jfh() comes before TipoMovimiento, and hph()/hpi() build the additional string.
            Case Aplicaciones.AplicacionesEnum.VENDOC

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.nqs()

                ' As in the other document cases, equality with a.ag.hen() drops the reference
                ' code and the strings close with nqu(). Otherwise nqv() & CódigoDeReferencia &
                ' hug() takes its place.
                If CódigoDeReferencia = a.ag.hen() Then

                    FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqt() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.jfh() & TipoMovimiento & a.ag.nqu()
                    FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.igb() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.jfh() & TipoMovimiento & a.ag.nqu()

                    FBúsquedas.ResultadosSentenciaWhereAdicional = a.ag.hph() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hpi() & TipoMovimiento

                Else

                    FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqt() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.jfh() & TipoMovimiento & a.ag.nqv() & CódigoDeReferencia & a.ag.hug()
                    FBúsquedas.ConsultaSentenciawhereWithoutFiltro = a.ag.igb() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.jfh() & TipoMovimiento & a.ag.nqv() & CódigoDeReferencia & a.ag.hug()

                    ' Ends with nqw() & CódigoDeReferencia & hmp(), so the additional string
                    ' carries the reference code only in this branch.
                    FBúsquedas.ResultadosSentenciaWhereAdicional = a.ag.hph() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hpi() & TipoMovimiento & a.ag.nqw() & CódigoDeReferencia & a.ag.hmp()

                End If

                FBúsquedas.Instrucciones = a.ag.nqx()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nqs())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.ieb())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Ventas.Documentos.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Ventas.Documentos.Colección

            ' The SAT cases from here through SATUSO all follow the plain GENGPOUSU pattern with
            ' nou() and htv(); only the a.ag values and the return types differ.
            Case Aplicaciones.AplicacionesEnum.SATADU

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.mru()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nqy()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nqz())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.Aduana.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.Aduana.Colección

            Case Aplicaciones.AplicacionesEnum.SATBAN

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hyu()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nra()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hyt())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.Banco.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.Banco.Colección


            Case Aplicaciones.AplicacionesEnum.SATFORPAG

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzp()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nrb()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzo())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.FormaDePago.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.FormaDePago.Colección

            Case Aplicaciones.AplicacionesEnum.SATMETPAG

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzr()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nrc()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzq())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.MétodoDePago.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.MétodoDePago.Colección

            Case Aplicaciones.AplicacionesEnum.SATPRO

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzb()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nrd()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hza())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.Producto.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.Producto.Colección

            Case Aplicaciones.AplicacionesEnum.SATTIPCOM

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.nre()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nrf()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nrg())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.TipoDeComprobante.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.TipoDeComprobante.Colección

            Case Aplicaciones.AplicacionesEnum.SATTIPREL

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.nrh()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nri()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nrj())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.TipoDeRelación.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.TipoDeRelación.Colección

            Case Aplicaciones.AplicacionesEnum.SATREGFIS

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.jvb()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nrk()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nrl())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.RégimenFiscal.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.RégimenFiscal.Colección

            Case Aplicaciones.AplicacionesEnum.SATUNI

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.hzd()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nrm()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.hzc())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.Unidad.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.Unidad.Colección

            Case Aplicaciones.AplicacionesEnum.SATUSO

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.jnf()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nrn()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nro())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Sat.Uso.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Sat.Uso.Colección

            ' This is the last case and follows the same plain pattern. An Acción beyond it falls
            ' through to the common settings with no setup.
            Case Aplicaciones.AplicacionesEnum.COOPES

                FBúsquedas.ConsultaSentenciaOrderBy = a.ag.jdl()

                FBúsquedas.ConsultaSentenciawhereWithFiltro = a.ag.nrp()

                FBúsquedas.Instrucciones = a.ag.nou()

                FBúsquedas.ResultadosSentenciaWhereCampos.Add(a.ag.nrq())

                FBúsquedas.ResultadosSentenciaWhereColumnas.Add(a.ag.htv())

                FBúsquedas.TipoRegistroRetorno = New Database.Módulos.Cooperativas.Pescadores.Registro
                FBúsquedas.TipoColecciónRetorno = New Database.Módulos.Cooperativas.Pescadores.Colección

        End Select

        ' This runs after End Select so that it sees Acción after any rewrite inside a case. An
        ' enum's ToString gives the member name, for example GENUSU gives "GENUSU".
        FBúsquedas.ClaveAutorizada = Acción.ToString

        ' The folder is nrr() followed by the same member name, for example nrr() & "VENCLI". Each
        ' Acción therefore gets its own folder, except INVARTKIT, which shares INVART's.
        FBúsquedas.CarpetaRegEdit = a.ag.nrr() & Acción.ToString

        ' HelpId gets the same value whatever the Acción.
        FBúsquedas.HelpId = a.ag.ihd()

        ' Passed through unchanged for every case. When the caller omits it, the default
        ' AndidionalLike from the optional parameter applies.
        FBúsquedas.ModificadorSelect = ModificadorSelect

        FBúsquedas.TextoTítulo = TextoTítulo


        ' ShowDialog blocks until the form closes. Only DialogResult.Yes counts as a selection, so
        ' any other result, including closing the window, returns Nothing.
        If FBúsquedas.ShowDialog(ParentForm) = DialogResult.Yes Then

            ' This is read before the Dispose below, because the form is released right after and
            ' DatosRetorno must be captured while it is still alive.
            Retorno = FBúsquedas.DatosRetorno

        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly. Setting the variable to Nothing afterwards only clears the local reference.
        FBúsquedas.Dispose()
        FBúsquedas = Nothing

        ' Returns either Nothing or the DatosRetorno value captured above, typed as Object, so the
        ' caller must cast it.
        Return Retorno

    End Function

End Module
End Namespace
