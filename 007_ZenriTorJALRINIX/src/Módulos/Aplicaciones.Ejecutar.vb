' Opens the screen or action that matches an application name once Aplicaciones.TieneAcceso grants
' it, and returns an Object whose meaning depends on the branch taken. Known names build a dialog
' class directly: capture forms, per-module query and report selectors, configuration forms, or a
' filter picked from a module and a type. Any other name becomes a form type created by
' reflection. The access record from TieneAcceso supplies the database action, special routine,
' help id, form name and modality used by the branches. Each form branch keeps one order: set
' properties, optionally hide the parent, show the form, read the result, then dispose it.
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Formularios
Imports ZenriTor.JALRINIX.Formularios.Especiales

Namespace Módulos

    Partial Public Module Aplicaciones

        ''' <summary>
        ''' Returns what the chosen branch produced. When the branch produces nothing or the user
        ''' does not confirm, it returns the caller's Referencias.Objeto, or Nothing when
        ''' Referencias is Nothing. Parámetros goes into the opened form's Parámetros property, and
        ''' in the web branch it is the address. ParentForm is the dialog owner. When
        ''' AutoHideParentForm is True, ParentForm must be a System.Windows.Forms.Form, because
        ''' DirectCast throws on any other IWin32Window.
        ''' </summary>
        Public Function EjecutaAplicación(ByVal Aplicación As String,
                                          Optional ByVal Parámetros As String = "",
                                          Optional ByVal ParentForm As System.Windows.Forms.IWin32Window = Nothing,
                                          Optional ByVal CatálogoDatabaseAction As DatabaseAcciónEnum = DatabaseAcciónEnum.Ninguna,
                                          Optional ByVal AutoHideParentForm As Boolean = False,
                                          Optional ByVal Referencias As Referencias = Nothing) As Object

            'Opciones de llamada especiales
            Dim Objeto As Object = Nothing
            ' Seeding Objeto with the caller's object means that any path that does not overwrite
            ' it returns what the caller passed in rather than Nothing.
            If Referencias IsNot Nothing Then
                Objeto = Referencias.Objeto
            End If

            ' TieneAcceso is consulted before any dispatch. The branches below reuse its record
            ' for DatabaseAcción, RutinaEspecial, Formulario, HelpID and Modal, so the record must
            ' not be Nothing past this point.
            Dim appTieneAcceso As Aplicación = Aplicaciones.TieneAcceso(Aplicación)
            ' When TieneAcceso yields Nothing, no form is shown and the seeded Objeto is returned
            ' at once.
            If appTieneAcceso Is Nothing Then Return Objeto
            ' Ninguna acts as "not specified". A caller passing Ninguna gets the action stored on
            ' the access record, while any other value overrides it. For example, a caller that
            ' omits the argument while the record holds some action X ends up passing X to the
            ' form. Ninguna reaches the branches below only when both the caller and the record
            ' give Ninguna.
            If CatálogoDatabaseAction = DatabaseAcciónEnum.Ninguna Then CatálogoDatabaseAction = appTieneAcceso.DatabaseAcción

            ' Branches are chosen by comparing the incoming string with enum member names rendered
            ' through ToString. Aplicación must equal one of those rendered names to reach a named
            ' branch; anything else falls to the reflection path in Case Else.
            Select Case Aplicación

                Case AplicacionesEnum.NPIRWEB.ToString

                    'OBSOLETO:
                    Try
                        ' Parámetros is used as the address here. Any exception from opening it is
                        ' caught and discarded, so the call still returns the seeded Objeto.
                        Call ZenriTor.Core.Funciones.Internet.Web.GoToURL(Parámetros)
                    Catch ex As Exception

                    End Try

                ' Of the four capture branches built on Comentarios, only this one reads
                ' ObjetoAdicional2, into CondiciónCaptura. It also returns objComentarios, so here
                ' the object passed in and the object returned travel through different
                ' properties.
                Case AplicacionesEnum.NPAVISOS.ToString

                    Dim frmAvisos As New Comentarios

                    ' Every setting is applied before ShowDialog, which blocks until the form
                    ' closes. The result is read from the form afterwards, and only then is the
                    ' form disposed.
                    With frmAvisos
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = Aplicación.ToString
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        .TipoCaptura = Comentarios.TipoCapturaEnum.Avisos
                        ' Each part of Referencias is checked separately, so a caller may supply
                        ' any subset. Without Referencias the form runs with only the settings
                        ' above.
                        If Referencias IsNot Nothing Then
                            If Referencias.Objeto IsNot Nothing Then
                                ' For notices, the reference object goes to objRegistro. The
                                ' description, comment and SQL variants put it in objComentarios instead.
                                .objRegistro = Referencias.Objeto
                            End If
                            If Referencias.ObjetoAdicional IsNot Nothing Then
                                ' IsNumeric guards the conversion, so a non-numeric value leaves
                                ' LongitudMáxima untouched. Int rounds toward negative infinity:
                                ' "250" gives 250, "12.7" gives 12 and "-3.5" gives -4.
                                If IsNumeric(Referencias.ObjetoAdicional) Then
                                    .LongitudMáxima = Int(Referencias.ObjetoAdicional)
                                End If
                            End If
                            If Referencias.ObjetoAdicional2 IsNot Nothing Then
                                ' ObjetoAdicional2 must be convertible by CInt; otherwise the
                                ' conversion exception leaves this method before the form is
                                ' shown. CInt rounds halves to even, so "2.5" becomes 2 and "3.5"
                                ' becomes 4.
                                .CondiciónCaptura = CInt(Referencias.ObjetoAdicional2)
                            End If
                            ' NombreReferencia is copied whenever Referencias exists, even when
                            ' Objeto and the additional objects are Nothing.
                            .NombreReferencia = Referencias.Nombre
                        End If
                        ' The parent is hidden only when the flag is set and an owner exists. This
                        ' method does not show the parent again after the dialog closes.
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        ' Only DialogResult.Yes replaces Objeto. Any other result, including
                        ' closing the window, leaves the seeded Referencias.Objeto (or Nothing) as
                        ' the return value.
                        If .ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.Yes Then Objeto = .objComentarios
                        ' A form shown with ShowDialog is not disposed when it closes, so this
                        ' explicit Dispose releases it. It has to come after objComentarios is
                        ' read.
                        .Dispose()
                    End With

                ' Description capture uses TipoCapturaEnum.Comentarios, the same capture type as
                ' the comments branch. The two branches differ only in the name passed as
                ' ClaveAutorizada and HelpId.
                Case AplicacionesEnum.NPDESCRIPCION.ToString

                    Dim frmDescripcion As New Comentarios

                    With frmDescripcion
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = Aplicación.ToString
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        .TipoCaptura = Comentarios.TipoCapturaEnum.Comentarios
                        If Referencias IsNot Nothing Then
                            If Referencias.Objeto IsNot Nothing Then
                                .objComentarios = Referencias.Objeto
                            End If
                            If Referencias.ObjetoAdicional IsNot Nothing Then
                                If IsNumeric(Referencias.ObjetoAdicional) Then
                                    .LongitudMáxima = Int(Referencias.ObjetoAdicional)
                                End If
                            End If
                            .NombreReferencia = Referencias.Nombre
                        End If
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        If .ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.Yes Then Objeto = .objComentarios
                        .Dispose()
                    End With

                ' The incoming object goes to objComentarios, and a confirmed result is read from
                ' that same property.
                Case AplicacionesEnum.NPCOMENTARIOS.ToString

                    Dim frmComentarios As New Comentarios

                    With frmComentarios
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = Aplicación.ToString
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        .TipoCaptura = Comentarios.TipoCapturaEnum.Comentarios
                        If Referencias IsNot Nothing Then
                            If Referencias.Objeto IsNot Nothing Then
                                .objComentarios = Referencias.Objeto
                            End If
                            If Referencias.ObjetoAdicional IsNot Nothing Then
                                If IsNumeric(Referencias.ObjetoAdicional) Then
                                    .LongitudMáxima = Int(Referencias.ObjetoAdicional)
                                End If
                            End If
                            .NombreReferencia = Referencias.Nombre
                        End If
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        If .ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.Yes Then Objeto = .objComentarios
                        .Dispose()
                    End With

                ' Custom SQL capture follows the comments layout and differs only in
                ' TipoCapturaEnum.SqlPersonalizada. A confirmed result is returned from
                ' objComentarios, as in the other capture branches.
                Case AplicacionesEnum.NPSQLPERSONALIADO.ToString

                    Dim frm As New Comentarios

                    With frm
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = Aplicación.ToString
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        .TipoCaptura = Comentarios.TipoCapturaEnum.SqlPersonalizada
                        If Referencias IsNot Nothing Then
                            If Referencias.Objeto IsNot Nothing Then
                                .objComentarios = Referencias.Objeto
                            End If
                            If Referencias.ObjetoAdicional IsNot Nothing Then
                                If IsNumeric(Referencias.ObjetoAdicional) Then
                                    .LongitudMáxima = Int(Referencias.ObjetoAdicional)
                                End If
                            End If
                            .NombreReferencia = Referencias.Nombre
                        End If
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        If .ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.Yes Then Objeto = .objComentarios
                        .Dispose()
                    End With

                ' Toggles the Visible flag of a child control reached through ParentForm's
                ' Controls by the keys EstructuraGlobal.m and then EstructuraGlobal.t2. Reading
                ' and writing the same property flips it from True to False or back. ParentForm
                ' must be a Principal that holds those keys. A failed cast or lookup raises an
                ' exception that the Catch discards, leaving Objeto as seeded.
                Case AplicacionesEnum.TOOLDASH.ToString

                    Try
                        DirectCast(ParentForm, Principal).Controls(EstructuraGlobal.m).Controls(EstructuraGlobal.t2).Visible = Not DirectCast(ParentForm, Principal).Controls(EstructuraGlobal.m).Controls(EstructuraGlobal.t2).Visible
                    Catch ex As Exception

                    End Try

                ' The query and report branches differ only in the selector class (Consultas or
                ' Reportes), the module constant and the help id. Queries pass
                ' EstructuraGlobal.m116 and reports pass EstructuraGlobal.m117 instead of the
                ' application name. Their ShowDialog result is ignored, so these branches return
                ' the seeded Objeto unchanged.
                Case AplicacionesEnum.BANCON.ToString

                    With New Formularios.Consultas.Seleccionar
                        .Módulo = Constantes.MóduloBancos
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m116
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.BANREP.ToString

                    With New Formularios.Reportes.Seleccionar
                        .Módulo = Constantes.MóduloBancos
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m117
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.COMCON.ToString

                    With New Formularios.Consultas.Seleccionar
                        .Módulo = Constantes.MóduloCompras
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m116
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.COMREP.ToString

                    With New Formularios.Reportes.Seleccionar
                        .Módulo = Constantes.MóduloCompras
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m117
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.COOCON.ToString

                    With New Formularios.Consultas.Seleccionar
                        .Módulo = Constantes.MóduloCooperativas
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m116
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.COOREP.ToString

                    With New Formularios.Reportes.Seleccionar
                        .Módulo = Constantes.MóduloCooperativas
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m117
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.INVCON.ToString

                    With New Formularios.Consultas.Seleccionar
                        .Módulo = Constantes.MóduloInventarios
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m116
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.INVREP.ToString

                    With New Formularios.Reportes.Seleccionar
                        .Módulo = Constantes.MóduloInventarios
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m117
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.PVTACON.ToString

                    With New Formularios.Consultas.Seleccionar
                        .Módulo = Constantes.MóduloPuntoDeVenta
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m116
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.PVTAREP.ToString

                    With New Formularios.Reportes.Seleccionar
                        .Módulo = Constantes.MóduloPuntoDeVenta
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m117
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                ' The restaurants module appears here only as a report selector. The filter
                ' chooser further down has no types for it, so a filter requested for this module
                ' opens no dialog.
                Case AplicacionesEnum.RESREP.ToString

                    With New Formularios.Reportes.Seleccionar
                        .Módulo = Constantes.MóduloRestaurantes
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m117
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.VENCON.ToString

                    With New Formularios.Consultas.Seleccionar
                        .Módulo = Constantes.MóduloVentas
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m116
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                Case AplicacionesEnum.VENREP.ToString

                    With New Formularios.Reportes.Seleccionar
                        .Módulo = Constantes.MóduloVentas
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m117
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                ' The management module is reached through TOOLGERREP rather than a
                ' module-prefixed name. Like the other report selectors, it uses
                ' EstructuraGlobal.m117 as its help id.
                Case AplicacionesEnum.TOOLGERREP.ToString

                    With New Formularios.Reportes.Seleccionar
                        .Módulo = Constantes.MóduloGerenciales
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = EstructuraGlobal.m117
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        .ShowDialog(ParentForm)
                        .Dispose()
                    End With

                ' Unlike the selector branches, this configuration form takes its module from
                ' Referencias.ObjetoAdicional and its working record from Referencias.Objeto, so
                ' the caller decides both. Without Referencias neither property is set.
                Case AplicacionesEnum.CONCONFIG.ToString

                    With New Formularios.Consultas.Configurar
                        If Referencias IsNot Nothing Then
                            If Referencias.Objeto IsNot Nothing Then
                                .objRegistro = Referencias.Objeto
                            End If
                            If Referencias.ObjetoAdicional IsNot Nothing Then
                                ' Módulo receives ObjetoAdicional as it is, with no numeric test
                                ' or conversion.
                                .Módulo = Referencias.ObjetoAdicional
                            End If
                        End If
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = Aplicación.ToString
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        ' Yes returns objRegistro as the form leaves it. Any other result returns
                        ' Nothing explicitly, so a cancel here does not hand back the caller's
                        ' object as the capture branches do.
                        If .ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.Yes Then
                            Objeto = .objRegistro
                        Else
                            Objeto = Nothing
                        End If
                        .Dispose()
                    End With

                ' Same contract as CONCONFIG, using the report configuration form: the record goes
                ' in and out through objRegistro, and any result other than Yes returns Nothing.
                Case AplicacionesEnum.REPCONFIG.ToString

                    With New Formularios.Reportes.Configurar
                        If Referencias IsNot Nothing Then
                            If Referencias.Objeto IsNot Nothing Then
                                .objRegistro = Referencias.Objeto
                            End If
                            If Referencias.ObjetoAdicional IsNot Nothing Then
                                .Módulo = Referencias.ObjetoAdicional
                            End If
                        End If
                        .Parámetros = Parámetros
                        .ClaveAutorizada = Aplicación.ToString
                        .HelpId = Aplicación.ToString
                        .DatabaseAcción = CatálogoDatabaseAction
                        .RutinaEspecial = appTieneAcceso.RutinaEspecial
                        If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                        If .ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.Yes Then
                            Objeto = .objRegistro
                        Else
                            Objeto = Nothing
                        End If
                        .Dispose()
                    End With

                ' Both names share one chooser. Which filter opens depends only on the module in
                ' Referencias.Objeto and the type in ObjetoAdicional, not on whether REPFILTRO or
                ' CONFILTRO was asked for.
                Case AplicacionesEnum.REPFILTRO.ToString, AplicacionesEnum.CONFILTRO.ToString '"Objetivo: Abrir filtro (default).Referencia (Objeto): Módulo. Referencia (ObjetoAdicional): Tipo"

                    Dim Filtro As Object = Nothing

                    If Referencias IsNot Nothing Then
                        ' Both references are required. If either is missing, Filtro stays Nothing
                        ' and the caller receives an empty FiltrosReturn without any dialog.
                        If Referencias.Objeto IsNot Nothing AndAlso Referencias.ObjetoAdicional IsNot Nothing Then
                            Select Case Referencias.ObjetoAdicional
                                ' Type 99 is tested before the module, so it selects the custom
                                ' SQL filter whatever module Objeto names. ObjetoAdicional2 is
                                ' handed to that filter as Filtros through late binding, because
                                ' Filtro is declared Object.
                                Case 99
                                    Filtro = New ZenriTor.JALRINIX.Filtros.Personalizados.SQLPersonalizado
                                    Filtro.Filtros = Referencias.ObjetoAdicional2
                                Case Else
                                    ' The module decides which enumeration ObjetoAdicional is
                                    ' compared against. A module missing from this list, or a type
                                    ' missing from its module's list, leaves Filtro as Nothing.
                                    Select Case Referencias.Objeto
                                        Case Constantes.MóduloBancos
                                            Select Case Referencias.ObjetoAdicional
                                                Case Enumeraciones.TipoReportesYConsultasBancosEnum.Bancos,
                                                     Enumeraciones.TipoReportesYConsultasBancosEnum.Rubros,
                                                     Enumeraciones.TipoReportesYConsultasBancosEnum.Acreedores,
                                                     Enumeraciones.TipoReportesYConsultasBancosEnum.Cuentas
                                                    ' One generic range filter serves several catalog
                                                    ' types by receiving the module and type. For
                                                    ' example, module MóduloBancos with type Cuentas
                                                    ' yields RangoRegitros with Módulo set to
                                                    ' MóduloBancos and Tipo set to Cuentas.
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Comunes.RangoRegitros With {.Módulo = Referencias.Objeto, .Tipo = Referencias.ObjetoAdicional}
                                                Case Enumeraciones.TipoReportesYConsultasBancosEnum.Documentos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Bancos.Documentos
                                                Case Enumeraciones.TipoReportesYConsultasBancosEnum.Movimientos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Bancos.Movimientos
                                                Case Enumeraciones.TipoReportesYConsultasBancosEnum.Auxiliar 'OBSOLETO:
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Bancos.Auxiliar
                                            End Select
                                        Case Constantes.MóduloInventarios
                                            Select Case Referencias.ObjetoAdicional
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Productos,
                                                     Enumeraciones.TipoReportesYConsultasInventariosEnum.Unidades,
                                                     Enumeraciones.TipoReportesYConsultasInventariosEnum.Clasificaciones
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Comunes.RangoRegitros With {.Módulo = Referencias.Objeto, .Tipo = Referencias.ObjetoAdicional}
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Artículos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Inventarios.Artículos
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Lista_De_Precios
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Inventarios.ListaDePrecios
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Movimientos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Inventarios.Movimientos
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Auxiliar 'OBSOLETO:
                                                    ' This inventory type is served by the class under
                                                    ' Filtros.Gerenciales.Inventarios. The management
                                                    ' type Inventarios_Auxiliar_De_Artículos further
                                                    ' down uses the same class.
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Gerenciales.Inventarios.Auxiliar
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Nombres_De_Lista_De_Precios
                                                    ' Same range filter as the other inventory catalogs,
                                                    ' with OrdenaciónDefault additionally set to 1.
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Comunes.RangoRegitros With {.Módulo = Referencias.Objeto, .Tipo = Referencias.ObjetoAdicional, .OrdenaciónDefault = 1}
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Documentos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Inventarios.Documentos
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Números_De_Serie
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Inventarios.Series
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Etiquetas
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Inventarios.Etiquetas
                                                Case Enumeraciones.TipoReportesYConsultasInventariosEnum.Paquetes
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Inventarios.Paquetes
                                            End Select
                                        Case Constantes.MóduloCompras
                                            Select Case Referencias.ObjetoAdicional
                                                Case Enumeraciones.TipoReportesYConsultasComprasEnum.Tipos,
                                                     Enumeraciones.TipoReportesYConsultasComprasEnum.Giros,
                                                     Enumeraciones.TipoReportesYConsultasComprasEnum.Proveedores
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Comunes.RangoRegitros With {.Módulo = Referencias.Objeto, .Tipo = Referencias.ObjetoAdicional}
                                                Case Enumeraciones.TipoReportesYConsultasComprasEnum.Documentos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Compras.Documentos
                                                Case Enumeraciones.TipoReportesYConsultasComprasEnum.Movimientos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Compras.Movimientos
                                                Case Enumeraciones.TipoReportesYConsultasComprasEnum.Auxiliar 'OBSOLETO:
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Compras.Auxiliar
                                            End Select
                                        Case Constantes.MóduloCooperativas
                                            Select Case Referencias.ObjetoAdicional
                                                ' Cooperativas has a single filter type, Documentos.
                                                ' Any other type value for this module opens
                                                ' nothing.
                                                Case Enumeraciones.TipoReportesYConsultasCooperativasEnum.Documentos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Cooperativas.Documentos
                                            End Select
                                        Case Constantes.MóduloVentas
                                            Select Case Referencias.ObjetoAdicional
                                                Case Enumeraciones.TipoReportesYConsultasVentasEnum.Formas_De_Pago,
                                                     Enumeraciones.TipoReportesYConsultasVentasEnum.Métodos_De_Pago,
                                                     Enumeraciones.TipoReportesYConsultasVentasEnum.Tipos,
                                                     Enumeraciones.TipoReportesYConsultasVentasEnum.Giros,
                                                     Enumeraciones.TipoReportesYConsultasVentasEnum.Clientes,
                                                     Enumeraciones.TipoReportesYConsultasVentasEnum.Vendedores
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Comunes.RangoRegitros With {.Módulo = Referencias.Objeto, .Tipo = Referencias.ObjetoAdicional}
                                                Case Enumeraciones.TipoReportesYConsultasVentasEnum.Documentos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Ventas.Documentos
                                                Case Enumeraciones.TipoReportesYConsultasVentasEnum.Movimientos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Ventas.Movimientos
                                                Case Enumeraciones.TipoReportesYConsultasVentasEnum.Auxiliar 'OBSOLETO:
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Ventas.Auxiliar
                                                Case Enumeraciones.TipoReportesYConsultasVentasEnum.Recepción_De_Pago
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Ventas.RecepciónDePagos
                                            End Select
                                        Case Constantes.MóduloPuntoDeVenta
                                            Select Case Referencias.ObjetoAdicional
                                                Case Enumeraciones.TipoReportesYConsultasPuntoDeVentaEnum.Documentos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.PuntoDeVenta.Documentos
                                                Case Enumeraciones.TipoReportesYConsultasPuntoDeVentaEnum.Efectivo
                                                    ' Efectivo is the only type that uses the date-range
                                                    ' filter. It receives module and type the same way
                                                    ' the record-range filter does.
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Comunes.RangoFechas With {.Módulo = Referencias.Objeto, .Tipo = Referencias.ObjetoAdicional}
                                            End Select
                                        Case Constantes.MóduloGerenciales
                                            Select Case Referencias.ObjetoAdicional
                                                Case Enumeraciones.TipoReportesYConsultasGerencialesEnum.Análisis
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Gerenciales.Análisis
                                                Case Enumeraciones.TipoReportesYConsultasGerencialesEnum.Inventarios_Auxiliar_De_Artículos
                                                    Filtro = New ZenriTor.JALRINIX.Filtros.Gerenciales.Inventarios.Auxiliar
                                            End Select
                                        ' The restaurants module lists no filter types, so it
                                        ' always ends with Filtro as Nothing.
                                        Case Constantes.MóduloRestaurantes
                                    End Select
                            End Select

                        End If
                    End If

                    ' Objeto is replaced before the dialog runs, so this branch does not fall back
                    ' to the caller's Referencias.Objeto. When no filter was built, or the user
                    ' does not confirm, the result is this fresh FiltrosReturn.
                    Objeto = New FiltrosReturn

                    If Filtro IsNot Nothing Then
                        ' Filtro is declared Object, so every member used in this block is
                        ' resolved at run time. Each filter class chosen above must expose
                        ' Parámetros, ClaveAutorizada, HelpId, DatabaseAcción, RutinaEspecial,
                        ' ShowDialog, objRetorno and Dispose, or a MissingMemberException is
                        ' raised.
                        With Filtro
                            .Parámetros = Parámetros
                            .ClaveAutorizada = Aplicación.ToString
                            .HelpId = Aplicación.ToString
                            .DatabaseAcción = CatálogoDatabaseAction
                            .RutinaEspecial = appTieneAcceso.RutinaEspecial
                            ' The parent is hidden only when a filter was actually built, so a
                            ' request with no matching filter leaves the parent visible.
                            If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                            ' On Yes the filter's objRetorno becomes the result. This is the only
                            ' branch that reads objRetorno.
                            If .ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.Yes Then
                                Objeto = .objRetorno
                            End If
                            .Dispose()
                        End With
                        ' Clearing the local after Dispose drops this method's last reference to
                        ' the disposed filter.
                        Filtro = Nothing
                    End If

                ' Creates the form by reflection as Case Else does, but passes VENCLI's name as
                ' ClaveAutorizada instead of the requested name. It has neither the article filter
                ' nor the company refresh handled in Case Else. If the type cannot be created,
                ' nothing is shown and no message appears.
                Case AplicacionesEnum.VENCLISMALL.ToString

                    ' The type name is built from the assembly's root namespace,
                    ' EstructuraGlobal.m115 and the access record's Formulario, and looked up in
                    ' the running assembly. Assembly.CreateInstance returns Nothing when no type
                    ' has that name, and it needs a public parameterless constructor.
                    Dim c As Object = System.Reflection.Assembly.GetExecutingAssembly.CreateInstance(ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace & EstructuraGlobal.m115 & appTieneAcceso.Formulario)

                    If c IsNot Nothing Then
                        Dim dlgR As System.Windows.Forms.DialogResult
                        With c
                            ' c is only known as Object, so settings go through
                            ' AsignarPropiedadPorNombre by property name. Here the help id comes
                            ' from the access record, not from the application name as in the
                            ' capture branches.
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "HelpId", appTieneAcceso.HelpID)
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "ClaveAutorizada", AplicacionesEnum.VENCLI.ToString)
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "Parámetros", Parámetros)
                            ' The whole Referencias object, possibly Nothing, is handed over under
                            ' the property named by EstructuraGlobal.m72, rather than being split
                            ' into separate properties as in the named branches.
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, EstructuraGlobal.m72, Referencias)
                            ' The access record's default was applied before the Select, so this
                            ' assignment is skipped only when both the caller and the record give
                            ' Ninguna. The form then keeps its own DatabaseAcción.
                            If CatálogoDatabaseAction <> DatabaseAcciónEnum.Ninguna Then _
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "DatabaseAcción", CatálogoDatabaseAction)
                            ' When RutinaEspecial equals EstructuraGlobal.m18, the property is not
                            ' assigned and the form keeps whatever it already holds.
                            If appTieneAcceso.RutinaEspecial <> EstructuraGlobal.m18 Then _
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "RutinaEspecial", appTieneAcceso.RutinaEspecial)
                            If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                            Try
                                ' The access record's Modal flag chooses between two paths. A
                                ' modal form gets a blocking ShowDialog followed by disposal.
                                ' Otherwise the form's own Mostrar method is called, and this
                                ' method neither waits for the form nor disposes it.
                                If appTieneAcceso.Modal = True Then
                                    dlgR = .ShowDialog(ParentForm)
                                    .Dispose()
                                    ' The With block keeps its own reference, so clearing c does
                                    ' not affect it. Clearing c tells the Catch that the form was
                                    ' already disposed.
                                    c = Nothing
                                Else
                                    dlgR = .Mostrar(ParentForm)
                                End If
                            Catch ex As System.Exception
                                ' On error, only a modal form that was not yet cleared is
                                ' disposed. A non-modal form that failed in Mostrar is left as it
                                ' is, and execution goes on to the final Return with Objeto
                                ' unchanged.
                                If appTieneAcceso.Modal = True AndAlso c IsNot Nothing Then c.Dispose()
                                Mensajes.ShowErrorMessage(ex, ParentForm)
                            End Try
                        End With
                    End If

                ' Fallback for every name without its own Case. It uses the same reflection steps
                ' as VENCLISMALL with the requested name as ClaveAutorizada, plus two special
                ' cases and a message when the form type cannot be created. Nothing here writes
                ' Objeto, so the seeded value is returned.
                Case Else

                    Dim c As Object = System.Reflection.Assembly.GetExecutingAssembly.CreateInstance(ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace & EstructuraGlobal.m115 & appTieneAcceso.Formulario)

                    If c IsNot Nothing Then
                        Dim dlgR As System.Windows.Forms.DialogResult
                        With c
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "HelpId", appTieneAcceso.HelpID)
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "ClaveAutorizada", Aplicación.ToString)
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "Parámetros", Parámetros)
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, EstructuraGlobal.m72, Referencias)
                            If CatálogoDatabaseAction <> DatabaseAcciónEnum.Ninguna Then _
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "DatabaseAcción", CatálogoDatabaseAction)
                            If appTieneAcceso.RutinaEspecial <> EstructuraGlobal.m18 Then _
                            Call ZenriTor.Core.Funciones.Objetos.AsignarPropiedadPorNombre(c, "RutinaEspecial", appTieneAcceso.RutinaEspecial)
                            If AutoHideParentForm = True Then If ParentForm IsNot Nothing Then DirectCast(ParentForm, System.Windows.Forms.Form).Hide()
                            'Caso especial por si se hace referencia a un Artículo desde OrdenarCódigo(ctrlListaDeArtículos}
                            If Aplicación = AplicacionesEnum.INVART.ToString AndAlso Parámetros = EstructuraGlobal.m70 AndAlso Referencias IsNot Nothing _
                               AndAlso Referencias.Objeto IsNot Nothing Then .Filtro = Referencias.Objeto
                            ' If showing throws, a modal form is disposed and the error is
                            ' shown; Objeto is returned unchanged.
                            Try
                                ' Same modal or non-modal choice as in VENCLISMALL. For a
                                ' non-modal form, dlgR holds whatever Mostrar returns.
                                If appTieneAcceso.Modal = True Then
                                    dlgR = .ShowDialog(ParentForm)
                                    .Dispose()
                                    c = Nothing
                                Else
                                    dlgR = .Mostrar(ParentForm)
                                End If
                            Catch ex As Exception
                                If appTieneAcceso.Modal = True AndAlso c IsNot Nothing Then c.Dispose()
                                Mensajes.ShowErrorMessage(ex, ParentForm)
                            End Try
                        End With
                        ' dlgR keeps its default DialogResult.None when showing threw before the
                        ' assignment, so a failed GENEMP form does not call
                        ' ActualizaEmpresaYUsuarioDeTrabajo. A Yes, whether from ShowDialog or
                        ' from Mostrar, does call it on the main form.
                        If Aplicación = AplicacionesEnum.GENEMP.ToString AndAlso dlgR = System.Windows.Forms.DialogResult.Yes Then
                            Call My.Forms.Principal.ActualizaEmpresaYUsuarioDeTrabajo()
                        End If
                    Else
                        ' Reached only when CreateInstance returned Nothing. The message text
                        ' joins the application name, EstructuraGlobal.m57, Parámetros and
                        ' EstructuraGlobal.m85, and the seeded Objeto is returned afterwards.
                        Call Mensajes.ShowNotFinishMessage(Aplicación & EstructuraGlobal.m57 & Parámetros & EstructuraGlobal.m85, ParentForm, "", VariablesGlobales.EstructuraGlobal.MensajesExpandidos, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                    End If

            End Select

            ' Results by branch: capture dialogs give objComentarios on Yes, and configuration
            ' dialogs give objRegistro on Yes or Nothing otherwise. Filters give objRetorno on Yes
            ' or a new FiltrosReturn otherwise. The web, dashboard, selector and reflection
            ' branches leave the seeded value.
            Return Objeto

        End Function

    End Module

End Namespace
