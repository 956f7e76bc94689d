Imports System.Collections.Generic
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Office
Imports DevComponents.DotNetBar

Namespace Módulos
    Partial Public Module Aplicaciones
        ''' <summary>
        ''' Builds the global screen registry, with one Aplicación per AplicacionesEnum member.
        ''' Every entry goes in through Dictionary.Add, which throws ArgumentException if the key is
        ''' already present. This sub therefore expects an empty dictionary, and a second call
        ''' without clearing it fails at the first key, NPABOUT. Nothing here catches exceptions. Each
        ''' entry names its form by type (below the root namespace); the form is created only when
        ''' EjecutaAplicación opens the screen.
        ''' </summary>
        Public Sub FillAplicaciones()
            ' Every key is the enum member's name from ToString, for example "BANCFGPAR".
            ' Dictionary(Of String, …) created without a comparer matches keys case-sensitively,
            ' so a lookup needs the exact spelling. Dictionary makes no promise about enumeration
            ' order, so the order of the Add calls below is not a dependable display order.
            Dim Apps As Dictionary(Of String, Aplicación) = VariablesGlobales.Aplicaciones
            ' Each entry builds its own Acciones, its own Especiales list and its own TipoSistema
            ' list. No two screens share a list instance, so changing one screen's list at run
            ' time leaves the others untouched. HelpID repeats the entry's key everywhere except
            ' PVTACFGMOV, PVTAFACEMI and PVTAFACCAN.
            Apps.Add(AplicacionesEnum.NPABOUT.ToString(), New Aplicación With {
                     .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.NPABOUT.ToString(),
                         .Formulario = "Formularios.Especiales.AcercaDe",
                         .TipoSistema = New List(Of String)})
            ' NPESTILO and NPIRWEB have no form of their own: EjecutaAplicación handles them by name.
            Apps.Add(AplicacionesEnum.NPESTILO.ToString(), New Aplicación With {
                     .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.NPESTILO.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' NPIRWEB differs from NPESTILO only in its key and HelpID, and both of those come
            ' from the same enum member, so they stay equal unless one of the two expressions is
            ' edited on its own. With Formulario empty and every flag False, the entry carries no
            ' form type and no permissions of its own.
            Apps.Add(AplicacionesEnum.NPIRWEB.ToString(), New Aplicación With {
                     .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.NPIRWEB.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Uses Update with no action flags, the same pairing as the parameter screens.
            Apps.Add(AplicacionesEnum.NPCHANGEPASSWORD.ToString(), New Aplicación With {
                     .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.NPCHANGEPASSWORD.ToString(),
                         .Formulario = "Formularios.Especiales.CambiarContraseña",
                         .TipoSistema = New List(Of String)})
            ' NPAVISOS, NPCOMENTARIOS, NPDESCRIPCION and NPSQLPERSONALIADO use Update, while
            ' NPABOUT, NPESTILO and NPIRWEB use Sin_Acción. All of them have every action flag
            ' False.
            Apps.Add(AplicacionesEnum.NPAVISOS.ToString(), New Aplicación With {
                     .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.NPAVISOS.ToString(),
                         .Formulario = "Formularios.Especiales.Comentarios",
                         .TipoSistema = New List(Of String)})
            ' NPCOMENTARIOS names the same form type as NPAVISOS and NPDESCRIPCION, with identical
            ' flags and DatabaseAcción. Among those three entries the key and HelpID are the only
            ' fields that differ, so anything that must behave differently per screen has to tell
            ' them apart by one of those two values rather than by Formulario.
            Apps.Add(AplicacionesEnum.NPCOMENTARIOS.ToString(), New Aplicación With {
                     .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.NPCOMENTARIOS.ToString(),
                         .Formulario = "Formularios.Especiales.Comentarios",
                         .TipoSistema = New List(Of String)})
            ' This is the third entry naming Formularios.Especiales.Comentarios. Each Formulario
            ' is a separate string literal, so moving or renaming that form type means editing all
            ' three entries. The compiler does not check these strings, and an entry left with an
            ' old name is still added to the dictionary without complaint.
            Apps.Add(AplicacionesEnum.NPDESCRIPCION.ToString(), New Aplicación With {
                     .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.NPDESCRIPCION.ToString(),
                         .Formulario = "Formularios.Especiales.Comentarios",
                         .TipoSistema = New List(Of String)})
            ' NPSQLPERSONALIADO pairs Update with an empty Formulario, as GENCFGPAR and VENCFGPAR
            ' also do; these three are the only Update entries without a form type. Every Update
            ' entry in this sub, this one included, keeps AddNew, Edit and Delete False, so Update
            ' is never combined with an enabled action here.
            Apps.Add(AplicacionesEnum.NPSQLPERSONALIADO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.NPSQLPERSONALIADO.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})

            ' CONCONFIG, CONFILTRO, REPCONFIG and REPFILTRO enable all three actions with
            ' Sin_Acción and add no extras. The report and consultation entries of each module
            ' below follow the same shape.
            Apps.Add(AplicacionesEnum.CONCONFIG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.CONCONFIG.ToString(),
                         .Formulario = "Formularios.Consultas.Configurar",
                         .TipoSistema = New List(Of String)})
            ' CONFILTRO, REPFILTRO and TOOLDASH are the only entries that enable all three actions
            ' while leaving Formulario empty. This filter entry sits next to CONCONFIG, which has
            ' a form; the two share flags and DatabaseAcción and differ only in key, HelpID and
            ' the form string.
            Apps.Add(AplicacionesEnum.CONFILTRO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.CONFILTRO.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' REPCONFIG mirrors CONCONFIG field for field, with Reportes in place of Consultas in
            ' the form path. Keeping the two pairs, CONCONFIG with CONFILTRO and REPCONFIG with
            ' REPFILTRO, in step means editing both blocks by hand, since nothing here derives one
            ' entry from another.
            Apps.Add(AplicacionesEnum.REPCONFIG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.REPCONFIG.ToString(),
                         .Formulario = "Formularios.Reportes.Configurar",
                         .TipoSistema = New List(Of String)})
            ' REPFILTRO has the same flags, Sin_Acción and empty form as CONFILTRO. None of these
            ' four shared entries puts anything into TipoSistema or Especiales, so each one starts
            ' with two fresh empty lists that callers can test with a count of zero.
            Apps.Add(AplicacionesEnum.REPFILTRO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.REPFILTRO.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Module and configuration group entries such as BAN and BANCFG disable every action,
            ' use Sin_Acción and no form, and add no extras. COM, COMCFG, GEN, GENCFG, INV,
            ' INVCFG, PVTA, PVTACFG, SAT, SATCAT, VEN and VENCFG follow the same shape.
            Apps.Add(AplicacionesEnum.BAN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False,.Edit = False,.Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.BAN.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' BANCFG is a prefix of BANCFGPAR, BANCFGMOV and BANCFGRUB, but the dictionary
            ' compares whole keys. A lookup of BANCFG returns only this group entry and never one
            ' of the screens whose names start with it, so the prefix relation exists only in the
            ' names.
            Apps.Add(AplicacionesEnum.BANCFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False,.Edit = False,.Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.BANCFG.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Parameter screens follow one pattern: DatabaseAcción Update, all action flags False
            ' and a form of their own. The …CFGPAR and …CFGMOV entries, INVCFGPRE, INVDESC, GENEMP
            ' and GENIMP all match it.
            Apps.Add(AplicacionesEnum.BANCFGPAR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False,.Edit = False,.Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.BANCFGPAR.ToString(),
                         .Formulario = "Formularios.Bancos.Configuración.Parámetros",
                         .TipoSistema = New List(Of String)})
            ' BANCFGMOV is the first of five …CFGMOV entries, for BAN, COM, INV, PVTA and VEN, and
            ' each points at its own module's Configuración.Movimientos form. Only PVTACFGMOV
            ' borrows another key for its HelpID, so this entry's help topic is not shared with
            ' any other entry.
            Apps.Add(AplicacionesEnum.BANCFGMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False,.Edit = False,.Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.BANCFGMOV.ToString(),
                         .Formulario = "Formularios.Bancos.Configuración.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' BANCFGRUB is a configuration catalog that enables all three actions yet uses
            ' Sin_Acción, while the Compras and Ventas Tipos and Giros catalogs pair the same
            ' flags with DatabaseList. Copying this entry as the template for a new catalog
            ' therefore brings Sin_Acción with it, not DatabaseList.
            Apps.Add(AplicacionesEnum.BANCFGRUB.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.BANCFGRUB.ToString(),
                         .Formulario = "Formularios.Bancos.Configuración.Rubros",
                         .TipoSistema = New List(Of String)})

            ' BANACRAVI appears only as a permission string inside Especiales and is never added
            ' as a key in this sub. Looking it up in Aplicaciones would not find it. The same
            ' holds for COMPROAVI, COMPROCOM, INVCLFMAR, the INVART* extras, INVARTPARESP and the
            ' VENCLI* extras used below.
            Apps.Add(AplicacionesEnum.BANACR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True,
                             .Especiales = New List(Of String) From {AplicacionesEnum.BANACRAVI.ToString()}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.BANACR.ToString(),
                         .Formulario = "Formularios.Bancos.Acreedores",
                         .TipoSistema = New List(Of String)})
            ' BANCTA has the same flags, DatabaseAcción and empty TipoSistema as BANACR above.
            ' Apart from key, HelpID and form, the only difference is that BANACR lists BANACRAVI
            ' in Especiales while BANCTA lists nothing, so code walking the extras finds an empty
            ' list here.
            Apps.Add(AplicacionesEnum.BANCTA.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.BANCTA.ToString(),
                         .Formulario = "Formularios.Bancos.Cuentas",
                         .TipoSistema = New List(Of String)})
            ' Document and movement screens follow one pattern: AddNew and Delete True, Edit
            ' False, DatabaseAcción DatabaseList. BANDOC, BANMOV, COMDOC, COMMOV, COOTRAN, INVDOC,
            ' PVTADOC, VENDOC and VENMOV all match it.
            Apps.Add(AplicacionesEnum.BANDOC.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = False, .Delete = True,
                             .Especiales = New List(Of String) From {Constantes.Config_ImpresionPaginas, Constantes.Config_ImpresionFormatos}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.BANDOC.ToString(),
                         .Formulario = "Formularios.Bancos.Documentos",
                         .TipoSistema = New List(Of String)})
            ' Indices 0 through 27 of LstConceptosBancarios give 28 concept strings, in index
            ' order. The list must have at least 28 elements. A concept added at index 28 or later
            ' is not included until it is listed here.
            Apps.Add(AplicacionesEnum.BANMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = False, .Delete = True,
                             .Especiales = New List(Of String) From {Constantes.LstConceptosBancarios(0), Constantes.LstConceptosBancarios(1), Constantes.LstConceptosBancarios(2), Constantes.LstConceptosBancarios(3),
                             Constantes.LstConceptosBancarios(4), Constantes.LstConceptosBancarios(5), Constantes.LstConceptosBancarios(6), Constantes.LstConceptosBancarios(7), Constantes.LstConceptosBancarios(8),
                             Constantes.LstConceptosBancarios(9), Constantes.LstConceptosBancarios(10), Constantes.LstConceptosBancarios(11), Constantes.LstConceptosBancarios(12), Constantes.LstConceptosBancarios(13),
                             Constantes.LstConceptosBancarios(14), Constantes.LstConceptosBancarios(15), Constantes.LstConceptosBancarios(16), Constantes.LstConceptosBancarios(17), Constantes.LstConceptosBancarios(18),
                             Constantes.LstConceptosBancarios(19), Constantes.LstConceptosBancarios(20), Constantes.LstConceptosBancarios(21), Constantes.LstConceptosBancarios(22), Constantes.LstConceptosBancarios(23),
                             Constantes.LstConceptosBancarios(24), Constantes.LstConceptosBancarios(25), Constantes.LstConceptosBancarios(26), Constantes.LstConceptosBancarios(27)}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.BANMOV.ToString(),
                         .Formulario = "Formularios.Bancos.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' Consultas.Seleccionar is the form of every consultation entry: BANCON, COMCON, COOCON,
            ' INVCON, PVTACON and VENCON.
            Apps.Add(AplicacionesEnum.BANCON.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.BANCON.ToString(),
                         .Formulario = "Formularios.Consultas.Seleccionar",
                         .TipoSistema = New List(Of String)})
            ' If any LstConceptosBancarios index above is out of range, the BANMOV initializer
            ' throws before its Add runs. BANMOV, this entry and every later one are then missing,
            ' while the entries already added stay in the dictionary, because nothing here rolls
            ' it back. BANREP uses Reportes.Seleccionar, the form shared by all eight entries
            ' whose key ends in REP.
            Apps.Add(AplicacionesEnum.BANREP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.BANREP.ToString(),
                         .Formulario = "Formularios.Reportes.Seleccionar",
                         .TipoSistema = New List(Of String)})

            ' AplicacionesEnum.COM.ToString() yields the member name, so renaming that enum member
            ' renames this key and its HelpID together. Any code that looks the entry up by a
            ' literal string instead of the enum would then stop finding it. COM has the same
            ' group shape as BAN.
            Apps.Add(AplicacionesEnum.COM.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False,.Edit = False,.Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COM.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' COMCFG is the Compras configuration group and, like BANCFG, holds no form and no
            ' permissions. It is built as a separate Aplicación object, so setting a property on
            ' one group entry at run time leaves the other unchanged.
            Apps.Add(AplicacionesEnum.COMCFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False,.Edit = False,.Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COMCFG.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Of the eight …CFGPAR entries, for BAN, COM, COO, GEN, INV, PVTA, RES and VEN, six
            ' name a Configuración.Parámetros form, while GENCFGPAR and VENCFGPAR leave Formulario
            ' empty. COMCFGPAR is one of the six, with its own Compras path and its own key as
            ' HelpID.
            Apps.Add(AplicacionesEnum.COMCFGPAR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False,.Edit = False,.Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.COMCFGPAR.ToString(),
                         .Formulario = "Formularios.Compras.Configuración.Parámetros",
                         .TipoSistema = New List(Of String)})
            ' COMCFGMOV keeps its own key as HelpID and its own Compras form. Its flags,
            ' DatabaseAcción and empty lists have the same values as those of the other …CFGMOV
            ' entries, but they are separate instances, so changing this entry does not affect the
            ' others.
            Apps.Add(AplicacionesEnum.COMCFGMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False,.Edit = False,.Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.COMCFGMOV.ToString(),
                         .Formulario = "Formularios.Compras.Configuración.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' Type and classification catalogs (COMCFGTIP, COMCFGGIR, VENCFGTIP, VENCFGGIR,
            ' INVCLF) combine all three actions with DatabaseList.
            Apps.Add(AplicacionesEnum.COMCFGTIP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.COMCFGTIP.ToString(),
                         .Formulario = "Formularios.Compras.Configuración.Tipos",
                         .TipoSistema = New List(Of String)})
            ' COMCFGGIR matches COMCFGTIP except for key, HelpID and form, and the Ventas pair
            ' VENCFGTIP and VENCFGGIR repeats the same shape. All four combine every action with
            ' DatabaseList and carry no extras, unlike INVCLF, which has the same flags and
            ' DatabaseAcción but adds INVCLFMAR.
            Apps.Add(AplicacionesEnum.COMCFGGIR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.COMCFGGIR.ToString(),
                         .Formulario = "Formularios.Compras.Configuración.Giros",
                         .TipoSistema = New List(Of String)})
            ' COMPRO's two extras are enum names that are not registered as keys here. VENCLI uses
            ' the matching …AVI and …COM pair.
            Apps.Add(AplicacionesEnum.COMPRO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String) From {AplicacionesEnum.COMPROAVI.ToString(), AplicacionesEnum.COMPROCOM.ToString()}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COMPRO.ToString(),
                         .Formulario = "Formularios.Compras.Proveedores",
                         .TipoSistema = New List(Of String)})
            ' The four text entries are plain literals, including the accented "Ú". A misspelling
            ' still compiles, because unlike the AplicacionesEnum names nothing ties these strings
            ' to a definition. Any code that checks for them has to use this exact text.
            ' FormatosDeImpresion._297 is the only member of this list taken from a constant.
            Apps.Add(AplicacionesEnum.COMDOC.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = False, .Delete = True, .Especiales = New List(Of String) From {
                             "ImpÚltimosPDF", "ImpPendientesPDF",
                             "AfecAvisos", "AfecCompras",
                             FormatosDeImpresion._297
                             }},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.COMDOC.ToString(),
                         .Formulario = "Formularios.Compras.Documentos",
                         .TipoSistema = New List(Of String)})
            ' Indices 0 through 25 of LstConceptosCompras give 26 concept strings. The list needs
            ' at least 26 elements, and later additions to it are not picked up automatically.
            Apps.Add(AplicacionesEnum.COMMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = False, .Delete = True, .Especiales = New List(Of String) From {
                             Constantes.LstConceptosCompras(0), Constantes.LstConceptosCompras(1), Constantes.LstConceptosCompras(2),
                             Constantes.LstConceptosCompras(3), Constantes.LstConceptosCompras(4), Constantes.LstConceptosCompras(5), Constantes.LstConceptosCompras(6),
                             Constantes.LstConceptosCompras(7), Constantes.LstConceptosCompras(8), Constantes.LstConceptosCompras(9), Constantes.LstConceptosCompras(10),
                             Constantes.LstConceptosCompras(11), Constantes.LstConceptosCompras(12), Constantes.LstConceptosCompras(13), Constantes.LstConceptosCompras(14),
                             Constantes.LstConceptosCompras(15), Constantes.LstConceptosCompras(16), Constantes.LstConceptosCompras(17), Constantes.LstConceptosCompras(18), Constantes.LstConceptosCompras(19),
                             Constantes.LstConceptosCompras(20), Constantes.LstConceptosCompras(21), Constantes.LstConceptosCompras(22), Constantes.LstConceptosCompras(23),
                             Constantes.LstConceptosCompras(24), Constantes.LstConceptosCompras(25)
                             }},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.COMMOV.ToString(),
                         .Formulario = "Formularios.Compras.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' COMCON is one of the six entries that name Consultas.Seleccionar. Besides key and
            ' HelpID, those six differ only in COOCON's license tag and PVTACON's Visible setting.
            ' Each of them enables all three actions with Sin_Acción and lists no extras.
            Apps.Add(AplicacionesEnum.COMCON.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COMCON.ToString(),
                         .Formulario = "Formularios.Consultas.Seleccionar",
                         .TipoSistema = New List(Of String)})
            ' COMREP has the report shape shared by the …REP entries: every action enabled,
            ' Sin_Acción, Reportes.Seleccionar and no extras. Among them only COOREP, RESREP and
            ' TOOLGERREP put a license constant in TipoSistema, and COMREP leaves that list empty.
            Apps.Add(AplicacionesEnum.COMREP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COMREP.ToString(),
                         .Formulario = "Formularios.Reportes.Seleccionar",
                         .TipoSistema = New List(Of String)})
            ' From here through COOREP, every cooperative entry lists
            ' LicenciaEspeciales_Cooperativas in TipoSistema. A new cooperative screen needs the
            ' same constant to be grouped with them.
            Apps.Add(AplicacionesEnum.COO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COO.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Cooperativas}})
            ' COOCFG carries the cooperatives license tag even though it has no form, so the tag
            ' is attached to group entries as well as to screens. Each of the seven cooperative
            ' entries builds its own one-element list, and every one of them reads
            ' Constantes.LicenciaEspeciales_Cooperativas, so all seven hold the same string.
            Apps.Add(AplicacionesEnum.COOCFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COOCFG.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Cooperativas}})
            ' COOCFGPAR and RESCFGPAR are the only parameter screens with a non-empty TipoSistema,
            ' and the other six …CFGPAR entries leave it empty. Otherwise COOCFGPAR has the
            ' standard parameter shape: Update, no actions and a Configuración.Parámetros form of
            ' its own.
            Apps.Add(AplicacionesEnum.COOCFGPAR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.COOCFGPAR.ToString(),
                         .Formulario = "Formularios.Cooperativas.Configuración.Parámetros",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Cooperativas}})
            ' COOPES is the cooperative catalog screen. It enables all three actions on Sin_Acción
            ' with no extras, which is the same shape as BANCTA, but it is tagged with the
            ' cooperatives license in TipoSistema.
            Apps.Add(AplicacionesEnum.COOPES.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COOPES.ToString(),
                         .Formulario = "Formularios.Cooperativas.Pescadores",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Cooperativas}})
            ' The two cooperative movement constants are the only extras. The entry otherwise
            ' follows the document pattern, with AddNew and Delete allowed and Edit not, over a
            ' DatabaseList.
            Apps.Add(AplicacionesEnum.COOTRAN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = False, .Delete = True, .Especiales = New List(Of String) From {Constantes.MovCooCG_Aportaciones, Constantes.MovCooCG_Retiros}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.COOTRAN.ToString(),
                         .Formulario = "Formularios.Cooperativas.Transacciones",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Cooperativas}})
            ' COOCON is the only one of the six Consultas.Seleccionar entries with a license
            ' constant in TipoSistema. Apart from that, it matches BANCON, COMCON, INVCON and
            ' VENCON in every field except key and HelpID.
            Apps.Add(AplicacionesEnum.COOCON.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COOCON.ToString(),
                         .Formulario = "Formularios.Consultas.Seleccionar",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Cooperativas}})
            ' COOREP differs from COMREP and the other untagged report entries only in its key,
            ' its HelpID and its TipoSistema list, which holds the cooperatives license. Without
            ' that constant it would have the same shape as BANREP.
            Apps.Add(AplicacionesEnum.COOREP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.COOREP.ToString(),
                         .Formulario = "Formularios.Reportes.Seleccionar",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Cooperativas}})

            ' GEN and GENCFG carry no license tag, unlike the cooperative and restaurant group
            ' entries. Their TipoSistema lists are therefore empty, like those of BAN, COM and
            ' INV.
            Apps.Add(AplicacionesEnum.GEN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.GEN.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Only one key, GENCFGPAR, begins with GENCFG. GENEMP and GENIMP are also Update
            ' parameter screens but do not share this prefix, so a prefix alone does not find
            ' every general parameter screen.
            Apps.Add(AplicacionesEnum.GENCFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.GENCFG.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' GENCFGPAR keeps the parameter pairing of Update and no actions but has no form type,
            ' like VENCFGPAR. Giving it a form would mean changing only the Formulario string,
            ' since its flags and DatabaseAcción already match the parameter pattern.
            Apps.Add(AplicacionesEnum.GENCFGPAR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.GENCFGPAR.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' User groups and users (GENGPOUSU, GENUSU) and branches (GENSUC) enable all actions
            ' over a DatabaseList and add no extras.
            Apps.Add(AplicacionesEnum.GENGPOUSU.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.GENGPOUSU.ToString(),
                         .Formulario = "Formularios.Generales.GruposUsuarios",
                         .TipoSistema = New List(Of String)})
            ' GENUSU repeats GENGPOUSU's shape: every action, DatabaseList, no extras and no
            ' license tag. Neither entry lists any permission string, so for these user screens
            ' Especiales adds nothing beyond the three flags.
            Apps.Add(AplicacionesEnum.GENUSU.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.GENUSU.ToString(),
                         .Formulario = "Formularios.Generales.Usuarios",
                         .TipoSistema = New List(Of String)})
            ' GENEMP and GENIMP are the general-module parameter screens. They use Update with
            ' every action flag False, each with its own form.
            Apps.Add(AplicacionesEnum.GENEMP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.GENEMP.ToString(),
                         .Formulario = "Formularios.Generales.Empresa",
                         .TipoSistema = New List(Of String)})
            ' GENSUC sits between GENEMP and GENIMP in the sub, but it has the catalog shape of
            ' GENUSU rather than their Update shape. The position of an entry in this sub
            ' therefore says nothing about which pattern it follows.
            Apps.Add(AplicacionesEnum.GENSUC.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.GENSUC.ToString(),
                         .Formulario = "Formularios.Generales.Sucursales",
                         .TipoSistema = New List(Of String)})
            ' GENIMP has the same flags and DatabaseAcción as GENEMP and differs only in key,
            ' HelpID and form. It closes the general block, and none of the GEN entries carries a
            ' license constant in TipoSistema.
            Apps.Add(AplicacionesEnum.GENIMP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.GENIMP.ToString(),
                         .Formulario = "Formularios.Generales.Impuestos",
                         .TipoSistema = New List(Of String)})

            ' INV is the inventory group entry, with the same group shape as BAN and COM. The
            ' Inventarios screens after it mix three DatabaseAcción values: Update for the
            ' configuration and discount screens, DatabaseList for INVCLF, INVART, INVDOC and
            ' others, and Sin_Acción for the consultation and report entries.
            Apps.Add(AplicacionesEnum.INV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.INV.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Three keys start with INVCFG and use Update: INVCFGPAR, INVCFGMOV and INVCFGPRE.
            ' That is more than for any other module's CFG prefix in this sub, where at most two
            ' keys use Update.
            Apps.Add(AplicacionesEnum.INVCFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.INVCFG.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' INVCFGPAR is one of the six …CFGPAR entries with a Configuración.Parámetros form.
            ' Its flags, DatabaseAcción and empty lists have the same values as BANCFGPAR's, with
            ' only key, HelpID and form path differing.
            Apps.Add(AplicacionesEnum.INVCFGPAR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.INVCFGPAR.ToString(),
                         .Formulario = "Formularios.Inventarios.Configuración.Parámetros",
                         .TipoSistema = New List(Of String)})
            ' INVCFGMOV has the …CFGMOV shape with the Inventarios form. Like BANCFGMOV and
            ' COMCFGMOV, it uses its own key as HelpID.
            Apps.Add(AplicacionesEnum.INVCFGMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.INVCFGMOV.ToString(),
                         .Formulario = "Formularios.Inventarios.Configuración.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' INVCFGPRE is a configuration key, while INVARTPRE, listed among INVART's extras
            ' below, is a different enum name. A permission check on one of the two strings does
            ' not match the other, even though both names end in PRE.
            Apps.Add(AplicacionesEnum.INVCFGPRE.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.INVCFGPRE.ToString(),
                         .Formulario = "Formularios.Inventarios.Configuración.ListaDePrecios",
                         .TipoSistema = New List(Of String)})
            ' INVCLF and INVART are the only entries that combine all three actions with
            ' DatabaseList and still list extras, and INVCLF's single extra is the enum name
            ' INVCLFMAR. The other DatabaseList catalogs, such as COMCFGTIP or GENUSU, have empty
            ' Especiales.
            Apps.Add(AplicacionesEnum.INVCLF.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String) From {AplicacionesEnum.INVCLFMAR.ToString()}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.INVCLF.ToString(),
                         .Formulario = "Formularios.Inventarios.Clasificaciones",
                         .TipoSistema = New List(Of String)})
            ' Seven extras are mixed here. Five are AplicacionesEnum names, then comes a license
            ' constant, LicenciaEspeciales_ProductosServicios, and last another enum name. Because
            ' the license constant sits in Especiales rather than TipoSistema, it travels with the
            ' other permission strings for this screen.
            Apps.Add(AplicacionesEnum.INVART.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String) From {AplicacionesEnum.INVARTPRE.ToString(), AplicacionesEnum.INVARTKIT.ToString(),
                             AplicacionesEnum.INVARTSUC.ToString(), AplicacionesEnum.INVARTDES.ToString(), AplicacionesEnum.INVARTMAR.ToString(),
                             Constantes.LicenciaEspeciales_ProductosServicios, AplicacionesEnum.INVARTPARESP.ToString()}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.INVART.ToString(),
                         .Formulario = "Formularios.Inventarios.Artículos",
                         .TipoSistema = New List(Of String)})
            ' INVDESC is an Update screen whose key does not contain CFG. Together with GENEMP and
            ' GENIMP, it shows that Update entries are not limited to keys with a configuration
            ' prefix.
            Apps.Add(AplicacionesEnum.INVDESC.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.INVDESC.ToString(),
                         .Formulario = "Formularios.Inventarios.Descuentos",
                         .TipoSistema = New List(Of String)})
            ' Indices 0 through 28 of LstConceptosInv give 29 concept strings. The list must hold
            ' at least 29 elements for this entry to be added.
            Apps.Add(AplicacionesEnum.INVDOC.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = False, .Delete = True, .Especiales = New List(Of String) From {
                             Constantes.LstConceptosInv(0), Constantes.LstConceptosInv(1), Constantes.LstConceptosInv(2), Constantes.LstConceptosInv(3), Constantes.LstConceptosInv(4),
                             Constantes.LstConceptosInv(5), Constantes.LstConceptosInv(6), Constantes.LstConceptosInv(7), Constantes.LstConceptosInv(8), Constantes.LstConceptosInv(9),
                             Constantes.LstConceptosInv(10), Constantes.LstConceptosInv(11), Constantes.LstConceptosInv(12), Constantes.LstConceptosInv(13), Constantes.LstConceptosInv(14),
                             Constantes.LstConceptosInv(15), Constantes.LstConceptosInv(16), Constantes.LstConceptosInv(17), Constantes.LstConceptosInv(18), Constantes.LstConceptosInv(19),
                             Constantes.LstConceptosInv(20), Constantes.LstConceptosInv(21), Constantes.LstConceptosInv(22), Constantes.LstConceptosInv(23), Constantes.LstConceptosInv(24),
                             Constantes.LstConceptosInv(25), Constantes.LstConceptosInv(26), Constantes.LstConceptosInv(27), Constantes.LstConceptosInv(28)
                             }},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.INVDOC.ToString(),
                         .Formulario = "Formularios.Inventarios.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' Uses DatabaseList while every action flag is False. INVVERPRE and INVEXIGLO below do
            ' the same, so DatabaseList does not depend on any action being enabled.
            Apps.Add(AplicacionesEnum.INVAJU.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.INVAJU.ToString(),
                         .Formulario = "Formularios.Inventarios.AjustesRápidos",
                         .TipoSistema = New List(Of String)})
            ' INVCON enables all actions with Sin_Acción, while neighbouring inventory screens
            ' such as INVAJU and INVDOC use DatabaseList. DatabaseAcción is therefore set entry by
            ' entry, not per module.
            Apps.Add(AplicacionesEnum.INVCON.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.INVCON.ToString(),
                         .Formulario = "Formularios.Consultas.Seleccionar",
                         .TipoSistema = New List(Of String)})
            ' INVREP is the inventory report entry and has no license tag. The two entries after
            ' it do not follow the report shape: both pair DatabaseList with no actions, and
            ' INVEXIGLO's form string is the only one in this sub that does not begin with
            ' Formularios.
            Apps.Add(AplicacionesEnum.INVREP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.INVREP.ToString(),
                         .Formulario = "Formularios.Reportes.Seleccionar",
                         .TipoSistema = New List(Of String)})
            'Inventarios - Versibilidad
            Apps.Add(AplicacionesEnum.INVVERPRE.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.INVVERPRE.ToString(),
                         .Formulario = "Formularios.Inventarios.VerificadorDePrecios",
                         .TipoSistema = New List(Of String)})
            ' Like INVAJU, it pairs DatabaseList with
            ' no actions.
            Apps.Add(AplicacionesEnum.INVEXIGLO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.INVEXIGLO.ToString(),
                         .Formulario = "Forms.FrmInvExi",
                         .TipoSistema = New List(Of String)})

            ' PACUTIS is keyed outside the SAT prefix, while its form lives under Formularios.SAT.
            ' Like PVTAREITIC and TOOLSERIAL, it has a form but no actions and uses Sin_Acción, so
            ' the entry carries no flags or extras beyond the form itself.
            Apps.Add(AplicacionesEnum.PACUTIS.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PACUTIS.ToString(),
                         .Formulario = "Formularios.SAT.UtileríasPAC",
                         .TipoSistema = New List(Of String)})
            ' PVTA opens the point-of-sale block with the group shape. Apart from COO, COOCFG,
            ' RES, RESCFG and TOOLGER, no entry with an empty form lists a license constant, so
            ' this one holds an empty TipoSistema.
            Apps.Add(AplicacionesEnum.PVTA.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTA.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Two Update keys start with PVTACFG, PVTACFGPAR and PVTACFGMOV, and the second takes
            ' its HelpID from the Ventas block. PVTACFG itself is a group entry with no form.
            Apps.Add(AplicacionesEnum.PVTACFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTACFG.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' PVTACFGPAR has its own Configuración.Parámetros form, unlike VENCFGPAR, which has
            ' none. Its HelpID is its own key, while the PVTACFGMOV entry that follows does not
            ' use its own key as HelpID.
            Apps.Add(AplicacionesEnum.PVTACFGPAR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.PVTACFGPAR.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.Configuración.Parámetros",
                         .TipoSistema = New List(Of String)})
            ' This entry is keyed PVTACFGMOV, but its HelpID is VENCFGMOV's name and its form is
            ' the point-of-sale movement types form. Changing the help topic for one of the two does
            ' not carry over to the other.
            Apps.Add(AplicacionesEnum.PVTACFGMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.VENCFGMOV.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.Configuración.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' The concept strings are listed in this exact order, not by index: 0–5, then 29, 6,
            ' 30, 7, 31, 8 and so on. A List(Of String) keeps insertion order, so anything that
            ' walks Especiales sees this sequence. Keep the order when adding or removing a
            ' concept. The 43 indices form a subset: 20, 21, 24, 26, 28, 39, 40, 44, 46, 48, 50
            ' and 53–93 are skipped, and none repeats. The highest index is 94, so
            ' LstConceptosPvta must hold at least 95 elements for this entry to be built. A
            ' concept appended to that list is not granted here until its index is added.
            Apps.Add(AplicacionesEnum.PVTADOC.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = False,.Delete = True, .Especiales = New List(Of String) From {
                             Constantes.LstConceptosPvta(0), Constantes.LstConceptosPvta(1), Constantes.LstConceptosPvta(2), Constantes.LstConceptosPvta(3), Constantes.LstConceptosPvta(4),
                             Constantes.LstConceptosPvta(5), Constantes.LstConceptosPvta(29), Constantes.LstConceptosPvta(6), Constantes.LstConceptosPvta(30), Constantes.LstConceptosPvta(7),
                             Constantes.LstConceptosPvta(31), Constantes.LstConceptosPvta(8), Constantes.LstConceptosPvta(32), Constantes.LstConceptosPvta(9), Constantes.LstConceptosPvta(33),
                             Constantes.LstConceptosPvta(19), Constantes.LstConceptosPvta(18), Constantes.LstConceptosPvta(49), Constantes.LstConceptosPvta(27), Constantes.LstConceptosPvta(47),
                             Constantes.LstConceptosPvta(43), Constantes.LstConceptosPvta(51), Constantes.LstConceptosPvta(38), Constantes.LstConceptosPvta(52), Constantes.LstConceptosPvta(12),
                             Constantes.LstConceptosPvta(13), Constantes.LstConceptosPvta(14), Constantes.LstConceptosPvta(15), Constantes.LstConceptosPvta(16), Constantes.LstConceptosPvta(10),
                             Constantes.LstConceptosPvta(34), Constantes.LstConceptosPvta(11), Constantes.LstConceptosPvta(35), Constantes.LstConceptosPvta(17), Constantes.LstConceptosPvta(41),
                             Constantes.LstConceptosPvta(22), Constantes.LstConceptosPvta(36), Constantes.LstConceptosPvta(23), Constantes.LstConceptosPvta(37), Constantes.LstConceptosPvta(45),
                             Constantes.LstConceptosPvta(25), Constantes.LstConceptosPvta(42), Constantes.LstConceptosPvta(94)}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.PVTADOC.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.Documentos",
                         .TipoSistema = New List(Of String)})
            ' Only this entry and PVTAREP set Visible. Here it is False, so of the six
            ' consultation screens, only this one is marked invisible. Every
            ' other entry keeps whatever value Aplicación gives Visible when none is set.
            Apps.Add(AplicacionesEnum.PVTACON.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True,.Edit = True,.Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTACON.ToString(),
                         .Formulario = "Formularios.Consultas.Seleccionar",
                         .TipoSistema = New List(Of String),
                         .Visible = False})
            ' PVTAREITIC, PVTAREICOR and PVTAREIPAG share one shape: no actions, Sin_Acción, empty
            ' lists and a form for each. Nothing in the enum or in this sub ties the three
            ' together beyond the common PVTAREI start of their names.
            Apps.Add(AplicacionesEnum.PVTAREITIC.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTAREITIC.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.ReimpresiónTickets",
                         .TipoSistema = New List(Of String)})


            ' As with the other reprint entries, HelpID is the entry's own key, so each of the
            ' three has a separate help topic. The two invoice entries below are different, since
            ' both point at PVTAFAC.
            Apps.Add(AplicacionesEnum.PVTAREICOR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTAREICOR.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.ReimpresiónCorte",
                         .TipoSistema = New List(Of String)})

            ' PVTAREIPAG completes the three reprint entries. None of them sets RutinaEspecial or
            ' Visible, so those properties keep whatever Aplicación assigns when the initializer
            ' leaves them out.
            Apps.Add(AplicacionesEnum.PVTAREIPAG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTAREIPAG.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.ReimpresiónPagos",
                         .TipoSistema = New List(Of String)})

            ' HelpID is PVTAFAC, not this entry's own key, and PVTAFACCAN uses the same topic. No
            ' entry in this sub is keyed PVTAFAC, so that name is used only as a help topic.
            Apps.Add(AplicacionesEnum.PVTAFACEMI.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTAFAC.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.Factruación",
                         .TipoSistema = New List(Of String)})
            ' Shares the PVTAFAC help topic with PVTAFACEMI. Renaming that enum member changes the
            ' HelpID of both entries.
            Apps.Add(AplicacionesEnum.PVTAFACCAN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTAFAC.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.Cancelación",
                         .TipoSistema = New List(Of String)})
            ' PVTATICCAN names the same Cancelación form as PVTAFACCAN, but its HelpID is its own
            ' key while PVTAFACCAN uses PVTAFAC. Only the key and HelpID differ between the two
            ' entries, so code that must tell the two cancellations apart cannot rely on
            ' Formulario.
            Apps.Add(AplicacionesEnum.PVTATICCAN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTATICCAN.ToString(),
                         .Formulario = "Formularios.PuntoDeVenta.Cancelación",
                         .TipoSistema = New List(Of String)})
            ' Visible is set to True explicitly here. Every other entry except PVTACON leaves the
            ' property at Aplicación's own initial value.
            Apps.Add(AplicacionesEnum.PVTAREP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.PVTAREP.ToString(),
                         .Formulario = "Formularios.Reportes.Seleccionar",
                         .TipoSistema = New List(Of String),
                         .Visible = True})

            ' Every restaurant entry from here through RESREP lists
            ' LicenciaEspeciales_Restaurantes in TipoSistema.
            Apps.Add(AplicacionesEnum.RES.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.RES.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Restaurantes}})
            ' RESCFG is the restaurant configuration group. Like COOCFG in the cooperative block,
            ' it carries the license constant even though it has no form.
            Apps.Add(AplicacionesEnum.RESCFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.RESCFG.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Restaurantes}})
            ' RESCFGPAR's TipoSistema holds LicenciaEspeciales_Restaurantes, not the cooperatives
            ' constant, so the two tagged parameter screens are tied to different license strings.
            ' Its flags and DatabaseAcción follow the standard parameter shape.
            Apps.Add(AplicacionesEnum.RESCFGPAR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.RESCFGPAR.ToString(),
                         .Formulario = "Formularios.Restaurantes.Configuración.Parámetros",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Restaurantes}})
            ' RESREP is the only restaurant entry with any action enabled, since RES, RESCFG and
            ' RESCFGPAR keep every flag False. It uses the shared Reportes.Seleccionar form.
            Apps.Add(AplicacionesEnum.RESREP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.RESREP.ToString(),
                         .Formulario = "Formularios.Reportes.Seleccionar",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Restaurantes}})

            ' SAT is a group entry and SATCAT a second group after it, and neither has a license
            ' tag, form or permissions. PACUTIS, whose form lives under Formularios.SAT, is
            ' registered earlier in the sub and not under this prefix.
            Apps.Add(AplicacionesEnum.SAT.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SAT.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' SATCAT precedes the eight SAT catalog entries. Each of them builds its form path as
            ' Formularios.SAT followed by a catalog name, for example Formularios.SAT.Aduanas for
            ' SATADU.
            Apps.Add(AplicacionesEnum.SATCAT.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATCAT.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Each SAT catalog entry from here through SATUSO enables all three actions with
            ' Sin_Acción, the SAT catalogue form and no extras.
            Apps.Add(AplicacionesEnum.SATADU.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATADU.ToString(),
                         .Formulario = "Formularios.SAT.Aduanas",
                         .TipoSistema = New List(Of String)})
            ' SATBAN's form is Formularios.SAT.Bancos, a different type name from the
            ' Formularios.Bancos forms of the BAN block. Its key does not start with BAN, so in
            ' this dictionary it has no link to BANCTA or BANACR.
            Apps.Add(AplicacionesEnum.SATBAN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATBAN.ToString(),
                         .Formulario = "Formularios.SAT.Bancos",
                         .TipoSistema = New List(Of String)})
            ' SATFORPAG has the SAT catalog shape. None of the SAT catalog entries uses
            ' DatabaseList or lists extras, so their Especiales lists stay empty.
            Apps.Add(AplicacionesEnum.SATFORPAG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATFORPAG.ToString(),
                         .Formulario = "Formularios.SAT.FormasDePago",
                         .TipoSistema = New List(Of String)})
            ' SATMETPAG matches SATFORPAG except for key, HelpID and form. The two are independent
            ' entries, each with its own Acciones object.
            Apps.Add(AplicacionesEnum.SATMETPAG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATMETPAG.ToString(),
                         .Formulario = "Formularios.SAT.MétodosDePago",
                         .TipoSistema = New List(Of String)})
            ' SATPRO keeps the catalog shape. Its form path, Formularios.SAT.Productos, is a
            ' separate type name from the inventory form Formularios.Inventarios.Artículos.
            Apps.Add(AplicacionesEnum.SATPRO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATPRO.ToString(),
                         .Formulario = "Formularios.SAT.Productos",
                         .TipoSistema = New List(Of String)})
            ' SATREGFIS follows the same catalog shape, with the accented form name
            ' RegímenesFiscales. The accent is part of the string, so the form type it names has
            ' to be spelled with the same character.
            Apps.Add(AplicacionesEnum.SATREGFIS.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATREGFIS.ToString(),
                         .Formulario = "Formularios.SAT.RegímenesFiscales",
                         .TipoSistema = New List(Of String)})
            ' SATUNI is another SAT catalog entry with every action enabled over Sin_Acción. Its
            ' TipoSistema is empty, so it carries no license constant.
            Apps.Add(AplicacionesEnum.SATUNI.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATUNI.ToString(),
                         .Formulario = "Formularios.SAT.Unidades",
                         .TipoSistema = New List(Of String)})
            ' SATUSO is the last of the eight SAT catalog entries. A ninth entry needs a full
            ' Apps.Add with a new AplicacionesEnum member, and its key must not repeat an existing
            ' one, or Add throws at that point and the entries after it are skipped.
            Apps.Add(AplicacionesEnum.SATUSO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.SATUSO.ToString(),
                         .Formulario = "Formularios.SAT.Usos",
                         .TipoSistema = New List(Of String)})

            ' VEN opens the sales block with the group shape. The name VEN is also the start of
            ' VENVEN, VENCLI and other keys, but each of those is a separate entry found only by
            ' its full key.
            Apps.Add(AplicacionesEnum.VEN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.VEN.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Four keys begin with VENCFG: VENCFGPAR and VENCFGMOV use Update, while VENCFGTIP and
            ' VENCFGGIR use DatabaseList. VENCFG itself is a group entry with no form.
            Apps.Add(AplicacionesEnum.VENCFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.VENCFG.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' VENCFGPAR pairs Update with no form type, as GENCFGPAR does, while PVTACFGPAR has a
            ' form. Its HelpID is its own key.
            Apps.Add(AplicacionesEnum.VENCFGPAR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.VENCFGPAR.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' VENCFGMOV's enum name is also the HelpID of PVTACFGMOV. Renaming the VENCFGMOV
            ' member changes the key here and the help topic there in one step.
            Apps.Add(AplicacionesEnum.VENCFGMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.VENCFGMOV.ToString(),
                         .Formulario = "Formularios.Ventas.Configuración.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' VENCFGTIP matches COMCFGTIP in every field apart from key, HelpID and form.
            Apps.Add(AplicacionesEnum.VENCFGTIP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.VENCFGTIP.ToString(),
                         .Formulario = "Formularios.Ventas.Configuración.Tipos",
                         .TipoSistema = New List(Of String)})
            ' VENCFGGIR closes the sales configuration entries. Like the other DatabaseList
            ' catalogs, it enables all actions and lists no extras.
            Apps.Add(AplicacionesEnum.VENCFGGIR.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.VENCFGGIR.ToString(),
                         .Formulario = "Formularios.Ventas.Configuración.Giros",
                         .TipoSistema = New List(Of String)})
            ' LicenciaEspeciales_RedSocial is listed in Especiales alongside three enum names
            ' rather than in TipoSistema, which stays empty for this screen.
            Apps.Add(AplicacionesEnum.VENCLI.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String) From {AplicacionesEnum.VENCLIAVI.ToString(), AplicacionesEnum.VENCLICOM.ToString(), AplicacionesEnum.VENCLIPARESP.ToString(),
                             Constantes.LicenciaEspeciales_RedSocial}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.VENCLI.ToString(),
                         .Formulario = "Formularios.Ventas.Clientes",
                         .TipoSistema = New List(Of String)})
            ' VENCLISMALL enables the same three actions as VENCLI but adds none of VENCLI's
            ' extras.
            Apps.Add(AplicacionesEnum.VENCLISMALL.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.VENCLISMALL.ToString(),
                         .Formulario = "Formularios.Ventas.ClientesResumido",
                         .TipoSistema = New List(Of String)})
            ' VENVEN enables all three actions on Sin_Acción with no extras. It comes right before
            ' VENDOC, which switches to DatabaseList with Edit False.
            Apps.Add(AplicacionesEnum.VENVEN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.VENVEN.ToString(),
                         .Formulario = "Formularios.Ventas.Vendedores",
                         .TipoSistema = New List(Of String)})
            ' Only eight concepts come from LstConceptosVen, in the order 0, 1, 2, 3, 66, 67, 68,
            ' 65. The list therefore needs at least 69 elements. Index 65 is listed after 68, and
            ' that order is what the Especiales list keeps.
            Apps.Add(AplicacionesEnum.VENDOC.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = False, .Delete = True, .Especiales = New List(Of String) From {
                             Constantes.LstConceptosVen(0), Constantes.LstConceptosVen(1), Constantes.LstConceptosVen(2), Constantes.LstConceptosVen(3),
                             Constantes.LstConceptosVen(66), Constantes.LstConceptosVen(67), Constantes.LstConceptosVen(68), Constantes.LstConceptosVen(65)}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.VENDOC.ToString(),
                         .Formulario = "Formularios.Ventas.Documentos",
                         .TipoSistema = New List(Of String)})
            ' This reads LstConceptosVnt, a different list from the LstConceptosVen used by VENDOC
            ' above. Indices 0 through 25 give 26 strings, so that list needs at least 26
            ' elements.
            Apps.Add(AplicacionesEnum.VENMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = False, .Delete = True, .Especiales = New List(Of String) From {
                             Constantes.LstConceptosVnt(0), Constantes.LstConceptosVnt(1), Constantes.LstConceptosVnt(2), Constantes.LstConceptosVnt(3), Constantes.LstConceptosVnt(4),
                             Constantes.LstConceptosVnt(5), Constantes.LstConceptosVnt(6), Constantes.LstConceptosVnt(7), Constantes.LstConceptosVnt(8), Constantes.LstConceptosVnt(9),
                             Constantes.LstConceptosVnt(10), Constantes.LstConceptosVnt(11), Constantes.LstConceptosVnt(12), Constantes.LstConceptosVnt(13), Constantes.LstConceptosVnt(14),
                             Constantes.LstConceptosVnt(15), Constantes.LstConceptosVnt(16), Constantes.LstConceptosVnt(17), Constantes.LstConceptosVnt(18), Constantes.LstConceptosVnt(19),
                             Constantes.LstConceptosVnt(20), Constantes.LstConceptosVnt(21), Constantes.LstConceptosVnt(22), Constantes.LstConceptosVnt(23), Constantes.LstConceptosVnt(24),
                             Constantes.LstConceptosVnt(25)}},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList,
                         .HelpID = AplicacionesEnum.VENMOV.ToString(),
                         .Formulario = "Formularios.Ventas.Movimientos",
                         .TipoSistema = New List(Of String)})
            ' VENCON is the sales consultation entry. Apart from key and HelpID, it has the same
            ' field values as BANCON, COMCON and INVCON.
            Apps.Add(AplicacionesEnum.VENCON.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.VENCON.ToString(),
                         .Formulario = "Formularios.Consultas.Seleccionar",
                         .TipoSistema = New List(Of String)})
            ' VENREP matches BANREP and COMREP in every field apart from key and HelpID. After it
            ' the sub moves to the tools entries, none of which uses DatabaseList.
            Apps.Add(AplicacionesEnum.VENREP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.VENREP.ToString(),
                         .Formulario = "Formularios.Reportes.Seleccionar",
                         .TipoSistema = New List(Of String)})

            ' TOOLSERIAL sets no RutinaEspecial.
            Apps.Add(AplicacionesEnum.TOOLSERIAL.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLSERIAL.ToString(),
                         .Formulario = "Formularios.Herramientas.ActivarSerial",
                         .TipoSistema = New List(Of String)})
            ' Group-level tools entry: every action flag is False, DatabaseAcción is Sin_Acción,
            ' there is no form and RutinaEspecial is not set.
            Apps.Add(AplicacionesEnum.TOOLINT.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINT.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' TOOLINTINV names the Interfaz form yet sets no RutinaEspecial, while TOOLINTCOM and
            ' TOOLINTVEN have no form. Every TOOLINT entry that sets RutinaEspecial uses this same
            ' Interfaz form type.
            Apps.Add(AplicacionesEnum.TOOLINTINV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTINV.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .TipoSistema = New List(Of String)})
            ' RutinaEspecial repeats the entry's own key. It is set only on the leaf TOOLINT*
            ' screens and on TOOLUTIINVPRE and TOOLUTIINVIF. The group entries TOOLINT,
            ' TOOLINTINV, TOOLINTCOM, TOOLINTVEN, TOOLUTI and TOOLUTIINV leave it unset.
            Apps.Add(AplicacionesEnum.TOOLINTINVCLF.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTINVCLF.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .RutinaEspecial = AplicacionesEnum.TOOLINTINVCLF.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLINTINVART shares form, flags and DatabaseAcción with the other interface
            ' entries, so its key, HelpID and RutinaEspecial are the only fields that set it
            ' apart. All three hold the same string, the enum member's name.
            Apps.Add(AplicacionesEnum.TOOLINTINVART.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTINVART.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .RutinaEspecial = AplicacionesEnum.TOOLINTINVART.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLINTINVKIT's RutinaEspecial repeats its key, as on every other interface entry.
            ' Editing one of the two expressions alone would leave this entry's key and routine
            ' name different, which no other interface entry does.
            Apps.Add(AplicacionesEnum.TOOLINTINVKIT.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTINVKIT.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .RutinaEspecial = AplicacionesEnum.TOOLINTINVKIT.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLINTINVPRE is a third name ending in PRE, alongside INVCFGPRE and INVARTPRE. Each
            ' is a distinct key or extra, and only an exact string match finds this entry.
            Apps.Add(AplicacionesEnum.TOOLINTINVPRE.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTINVPRE.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .RutinaEspecial = AplicacionesEnum.TOOLINTINVPRE.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLINTINVNIV follows the same interface shape: all flags False, Sin_Acción, empty
            ' lists, the Interfaz form and its own key as RutinaEspecial.
            Apps.Add(AplicacionesEnum.TOOLINTINVNIV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTINVNIV.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .RutinaEspecial = AplicacionesEnum.TOOLINTINVNIV.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLINTINVMOV is the last of six interface entries under the TOOLINTINV prefix: CLF,
            ' ART, KIT, PRE, NIV and MOV. The Compras and Ventas prefixes that follow each have
            ' one interface entry.
            Apps.Add(AplicacionesEnum.TOOLINTINVMOV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTINVMOV.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .RutinaEspecial = AplicacionesEnum.TOOLINTINVMOV.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLINTCOM has no form and no RutinaEspecial, which is the group shape. TOOLINTINV
            ' above differs, because it names the Interfaz form.
            Apps.Add(AplicacionesEnum.TOOLINTCOM.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTCOM.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' TOOLINTCOMPRO is the only interface entry under the TOOLINTCOM prefix. Its
            ' RutinaEspecial is its key, as with the inventory interface entries.
            Apps.Add(AplicacionesEnum.TOOLINTCOMPRO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTCOMPRO.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .RutinaEspecial = AplicacionesEnum.TOOLINTCOMPRO.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLINTVEN, like TOOLINTCOM, is a group entry with an empty form and no
            ' RutinaEspecial.
            Apps.Add(AplicacionesEnum.TOOLINTVEN.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTVEN.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' TOOLINTVENCLI is the only interface entry under TOOLINTVEN. Like every TOOLINT entry
            ' that sets RutinaEspecial, it uses the shared Interfaz form, with RutinaEspecial
            ' equal to its key.
            Apps.Add(AplicacionesEnum.TOOLINTVENCLI.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLINTVENCLI.ToString(),
                         .Formulario = "Formularios.Herramientas.Interfaz",
                         .RutinaEspecial = AplicacionesEnum.TOOLINTVENCLI.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLUTI and TOOLUTIINV are group entries for the utilities, and neither sets a form
            ' or RutinaEspecial.
            Apps.Add(AplicacionesEnum.TOOLUTI.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLUTI.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' TOOLUTIINV comes before the two inventory utilities. Unlike the interface entries,
            ' each of those names a form of its own rather than the shared Interfaz form.
            Apps.Add(AplicacionesEnum.TOOLUTIINV.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLUTIINV.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' TOOLUTIINVPRE sets RutinaEspecial to its key while naming CambioDePrecios rather
            ' than Interfaz, so RutinaEspecial is not tied to the interface form. It keeps every
            ' action off, unlike TOOLUTIINVIF next.
            Apps.Add(AplicacionesEnum.TOOLUTIINVPRE.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLUTIINVPRE.ToString(),
                         .Formulario = "Formularios.Herramientas.CambioDePrecios",
                         .RutinaEspecial = AplicacionesEnum.TOOLUTIINVPRE.ToString(),
                         .TipoSistema = New List(Of String)})
            ' This is the only tools entry that enables an action. Delete is True, while AddNew
            ' and Edit stay False.
            Apps.Add(AplicacionesEnum.TOOLUTIINVIF.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLUTIINVIF.ToString(),
                         .Formulario = "Formularios.Herramientas.Conteos",
                         .RutinaEspecial = AplicacionesEnum.TOOLUTIINVIF.ToString(),
                         .TipoSistema = New List(Of String)})
            ' TOOLGER and TOOLGERREP both list LicenciaEspeciales_Gerenciales. They are the only
            ' entries that use that constant.
            Apps.Add(AplicacionesEnum.TOOLGER.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLGER.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Gerenciales}})
            ' TOOLGERREP uses the shared report form with all actions enabled, like the module
            ' report entries. It is tagged with LicenciaEspeciales_Gerenciales, the same constant
            ' as TOOLGER.
            Apps.Add(AplicacionesEnum.TOOLGERREP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLGERREP.ToString(),
                         .Formulario = "Formularios.Reportes.Seleccionar",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Gerenciales}})
            ' TOOLDASH is the only entry tagged with LicenciaEspeciales_Dashboard, and it enables
            ' all three actions.
            Apps.Add(AplicacionesEnum.TOOLDASH.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = True, .Edit = True, .Delete = True, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLDASH.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_Dashboard}})
            ' Group-level WhatsApp entry: all flags False, Sin_Acción, no form, and an empty
            ' TipoSistema.
            Apps.Add(AplicacionesEnum.TOOLWHATSAPP.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLWHATSAPP.ToString(),
                         .Formulario = "",
                         .TipoSistema = New List(Of String)})
            ' Among the WhatsApp entries, only this configuration screen carries
            ' LicenciaEspeciales_WhatsApp in TipoSistema. TOOLWHATSAPP, TOOLWHATSAPPADM and
            ' TOOLWHATSAPPMASIVO leave TipoSistema empty.
            Apps.Add(AplicacionesEnum.TOOLWHATSAPPCFG.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLWHATSAPPCFG.ToString(),
                         .Formulario = "Formularios.WhatsApp.Utilerías",
                         .TipoSistema = New List(Of String) From {Constantes.LicenciaEspeciales_WhatsApp}})
            ' This is the only WhatsApp entry with DatabaseAcción Update. All action flags stay
            ' False and TipoSistema is empty.
            Apps.Add(AplicacionesEnum.TOOLWHATSAPPADM.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update,
                         .HelpID = AplicacionesEnum.TOOLWHATSAPPADM.ToString(),
                         .Formulario = "Formularios.WhatsApp.Mensajes",
                         .TipoSistema = New List(Of String)})
            ' Same shape as the WhatsApp group entry: no actions, Sin_Acción, and an empty
            ' TipoSistema.
            Apps.Add(AplicacionesEnum.TOOLWHATSAPPMASIVO.ToString(), New Aplicación With {
                         .Acciones = New Acciones() With {.AddNew = False, .Edit = False, .Delete = False, .Especiales = New List(Of String)},
                         .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Sin_Acción,
                         .HelpID = AplicacionesEnum.TOOLWHATSAPPMASIVO.ToString(),
                         .Formulario = "Formularios.Herramientas.WhatsAppMasivo",
                         .TipoSistema = New List(Of String)})
        End Sub
    End Module
End Namespace
