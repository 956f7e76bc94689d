' Builds a filter dialog for purchase document reports: the user picks a supplier code, a document
' type, a date range, an optional folio range and one or more statuses, and Aceptar turns these
' into a parameterized WHERE clause, grouping, ordering and query text stored in objRetorno before
' returning DialogResult.Yes. Load applies the user's permissions, default dates and the status
' menu. Shown then starts a background load of document types, and its completion binds them to
' ctrTipo or closes the form on failure. Enter and F6 drive navigation and searches. TextChanged
' marks the form modified, clears stale tags and decides whether Aceptar is enabled.
Imports ZenriTor.JALRINIX.Módulos

Namespace Filtros.Compras
Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Receives the registro, dates, parameter values, WHERE/GROUP BY/ORDER BY text, query and
    ''' serial-number flag when Aceptar is clicked.
    ''' </summary>
    Public objRetorno As New Módulos.Aplicaciones.FiltrosReturn()
    ''' <summary>
    ''' Document-type collection filled on the background worker and bound to ctrTipo once loading
    ''' completes.
    ''' </summary>
    Private mclsCFDIs As New Database.Módulos.Compras.Configuración.Movimientos.Colección()

    Public Sub New()
        InitializeComponent()
        InicializaControles()
        ' The three search-capable boxes get the same search icon, scaled to 12x12 to fit the
        ' embedded button.
        ctrDelRegistro.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.Resources.Buscar, 12, 12)
        ctrDelFolio.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.Resources.Buscar, 12, 12)
        ctrAlFolio.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.Resources.Buscar, 12, 12)
    End Sub

    Private Sub Documentos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        ' Each right below is granted only when the user's action parameters for ClaveAutorizada
        ' do not contain the matching Agregar/Editar/Eliminar parameter.
        Me.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        Me.CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        Me.CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        Me.CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)
        ' PARAMETROS.
        ' Inicializando el listado de controles que necesitan ser bloqueados.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' These containers are locked while the background load or the Aceptar processing runs.
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        ' Parámetros de este fomulario.
        ctrNombreDelRegistro.Text = Nothing
        ' FECHAS
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ctrAlFecha.Value = Now()
        Dim mobjFechaPredeterminada1 = New DevComponents.DotNetBar.ButtonItem()
        Dim mobjFechaPredeterminada2 = New DevComponents.DotNetBar.ButtonItem()
        ' AutoCheckOnClick makes a click toggle the item, and AutoCollapseOnClick False keeps the
        ' popup open so both statuses can be toggled in one visit.
        mobjFechaPredeterminada1.AutoCheckOnClick = True
        mobjFechaPredeterminada2.AutoCheckOnClick = True
        mobjFechaPredeterminada1.AutoCollapseOnClick = False
        mobjFechaPredeterminada2.AutoCollapseOnClick = False

        mobjFechaPredeterminada1.Text = "{" & Constantes.EstatusActivo & "} Activos"
        mobjFechaPredeterminada2.Text = "{" & Constantes.EstatusCancelado & "} Canceladas"

        ' The Tag holds "code|caption", which ctrEstatus_ItemChanged splits on the pipe to get the
        ' status code and its caption.
        mobjFechaPredeterminada1.Tag = Constantes.EstatusActivo & "|Activos"
        mobjFechaPredeterminada2.Tag = Constantes.EstatusCancelado & "|Canceladas"

        ' Only active documents are selected by default.
        mobjFechaPredeterminada1.Checked = True
        mobjFechaPredeterminada2.Checked = False

        ' Both items share one handler, which rebuilds the combined status from every checked item
        ' rather than from the item that changed.
        AddHandler mobjFechaPredeterminada1.CheckedChanged, AddressOf ctrEstatus_ItemChanged
        AddHandler mobjFechaPredeterminada2.CheckedChanged, AddressOf ctrEstatus_ItemChanged

        ctrEstatus.SubItems.Add(mobjFechaPredeterminada1)
        ctrEstatus.SubItems.Add(mobjFechaPredeterminada2)
        ctrEstatus.Refresh()

        ' Checked was set before the handler was attached, so it is called by hand here to fill
        ' ctrEstatus.Tag and its caption for the initial state.
        ctrEstatus_ItemChanged(mobjFechaPredeterminada1, EventArgs.Empty)
        ctrEstatus.Enabled = True

        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Documentos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Controls stay locked and the progress indicator runs until RunWorkerCompleted binds the
        ' document types.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()
        Dim mobjArgumentos As New Clases.BackgroundWorker.Argumentos()
        mobjArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
        ' The load starts only if the worker is not already running, because RunWorkerAsync on a
        ' busy worker throws.
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(mobjArgumentos)
        End If
    End Sub

#Region "Eventos de los Controles"
    Private Sub Documentos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves focus to the next control in tab order, with two exceptions: an
        ' empty-sentinel supplier code opens the supplier search, and the last folio box wraps
        ' back to ctrTipo.
        Select Case True
            Case Me.ActiveControl Is ctrDelRegistro
                If e.KeyChar = Convert.ToChar(Keys.Return) Then
                    e.Handled = True
                    ' When the supplier code still equals Constantes.Unknown, Enter opens the
                    ' search instead of leaving the field without a value.
                    If ctrDelRegistro.Text = Constantes.Unknown Then
                        ctrDelRegistro.PerformButtonCustomClick()
                    Else
                        ProcessTabKey(True)
                    End If
                End If
            Case Me.ActiveControl Is ctrTipo
                If e.KeyChar = Convert.ToChar(Keys.Return) Then
                    e.Handled = True
                    ProcessTabKey(True)
                End If
            Case Me.ActiveControl Is ctrDelFecha
                If e.KeyChar = Convert.ToChar(Keys.Return) Then
                    e.Handled = True
                    ProcessTabKey(True)
                End If
            Case Me.ActiveControl Is ctrAlFecha
                If e.KeyChar = Convert.ToChar(Keys.Return) Then
                    e.Handled = True
                    ProcessTabKey(True)
                End If
            Case Me.ActiveControl Is ctrDelFolio
                If e.KeyChar = Convert.ToChar(Keys.Return) Then
                    e.Handled = True
                    ProcessTabKey(True)
                End If
            Case Me.ActiveControl Is ctrAlFolio
                If e.KeyChar = Convert.ToChar(Keys.Return) Then
                    e.Handled = True
                    ' Enter in the last field returns to the document type, so the form cycles
                    ' through its filters.
                    ctrTipo.Focus()
                End If
        End Select
    End Sub

    Private Sub Documentos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F6 opens the search for the focused box. SuppressKeyPress keeps the key from also
            ' reaching the KeyPress handler.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                Select Case True
                    Case Me.ActiveControl Is ctrDelRegistro
                        ctrDelRegistro.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrAlFolio
                        ctrAlFolio.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrDelFolio
                        ctrDelFolio.PerformButtonCustomClick()
                End Select
        End Select
    End Sub

#End Region


#Region "Métodos Generales"


#End Region

#Region "Funciones de acciones de la forma."
    Private Sub Documentos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Documentos_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub Documentos_ControlEnabledChanged(pcontrolname As String)

    End Sub

    Private Sub Documentos_ToolBarItemActionChange(Optional pSave As Boolean = True, Optional pClose As Boolean = True, Optional pNew As Boolean = True, Optional pEdit As Boolean = True, Optional pDelete As Boolean = True, Optional pSearch As Boolean = True, Optional pPrint As Boolean = True) Handles Me.ToolBarItemActionChange

        ' Aceptar and Cancelar follow the Save and Close toolbar items. Any hidden toolbar item is
        ' forced disabled whatever value is passed.
        ctrToolItemSave.Enabled = pSave
        ctrAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = pClose
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, pNew)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, pEdit)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, pDelete)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, pSearch)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, pPrint)
    End Sub

#End Region

    ''' <summary>
    ''' Opens the supplier or document search for the box whose button was clicked, fills the box
    ''' and its Tag from the chosen record, and then simulates Enter to move on.
    ''' </summary>
    Private Sub ctrTextBoxX_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrAlFolio.ButtonCustomClick, ctrDelFolio.ButtonCustomClick, ctrDelRegistro.ButtonCustomClick
        ' Modificado is read late-bound from the sending control, and the search is skipped when
        ' it is false.
        If Not (sender.Modificado) Then Exit Sub
        Select Case True
            Case sender Is ctrDelRegistro
                Dim mRegistro As New Database.Módulos.Compras.Proveedores.Registro()
                ' The supplier search returns Nothing or a record whose Código equals
                ' Constantes.Unknown when nothing usable was picked, and both cases leave the box
                ' untouched.
                mRegistro = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.COMPRO, Core.Database.Enumeraciones.ModificadoresSqlEnum.NoNull, LeyendasGlobal.TodosLosRegistros, 0, Constantes.Unknown, False)
                If mRegistro IsNot Nothing Then
                    If mRegistro.Código <> Constantes.Unknown Then
                        sender.Text = mRegistro.Código
                        sender.Tag = mRegistro
                        ctrNombreDelRegistro.Text = mRegistro.NombreFiscal
                        ' The simulated Enter acts on whichever control is active, not on sender,
                        ' so focus advances only if the search left the supplier box focused.
                        Documentos_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Return)))
                    End If
                End If
            Case sender Is ctrDelFolio, sender Is ctrAlFolio
                Dim mRegistro As New Database.Módulos.Compras.Documentos.Registro()
                ' The folio search is limited to the document type selected in ctrTipo, so a type
                ' must already be selected.
                mRegistro = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.COMDOC, Core.Database.Enumeraciones.ModificadoresSqlEnum.NoNull, LeyendasGlobal.TodosLosRegistros, ctrTipo.SelectedItem.Código, Constantes.Unknown, False)
                If mRegistro IsNot Nothing Then
                    If mRegistro.Folio <> Constantes.Unknown Then
                        sender.Text = mRegistro.Folio
                        sender.Tag = mRegistro
                        If sender Is ctrDelFolio Then
                            ' The date range widens to include the picked document. For example,
                            ' with ctrDelFecha at January 1 and a starting folio dated the
                            ' previous December 15, ctrDelFecha moves back to December 15.
                            If mRegistro.Fecha < ctrDelFecha.Value Then
                                ctrDelFecha.Value = mRegistro.Fecha
                            End If
                        Else
                            If mRegistro.Fecha > ctrAlFecha.Value Then
                                ctrAlFecha.Value = mRegistro.Fecha
                            End If
                        End If
                        If sender Is ctrDelFolio Then
                            ' When the end folio is still empty, picking a start folio also copies
                            ' it to the end, giving a one-document range, and widens the end date
                            ' if needed.
                            If ctrAlFolio.Text = Constantes.Unknown Then
                                ctrAlFolio.Text = mRegistro.Folio
                                ctrAlFolio.Tag = mRegistro
                                ctrAlFolio.Text = mRegistro.Folio
                                If mRegistro.Fecha > ctrAlFecha.Value Then
                                    ctrAlFecha.Value = mRegistro.Fecha
                                End If
                            End If
                        End If
                        Documentos_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Return)))
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds ctrEstatus.Tag as the comma-joined codes of every checked item and the button
    ''' caption from their names. With nothing checked, the Tag stays Constantes.Unknown and the
    ''' caption reads "Todas".
    ''' </summary>
    Private Sub ctrEstatus_ItemChanged(sender As Object, e As EventArgs)
        Dim mEstatus As String = Constantes.Unknown
        Dim mCaption As String = Constantes.Unknown

        For Each mItem As DevComponents.DotNetBar.ButtonItem In ctrEstatus.SubItems
            If mItem.Checked Then
                ' The first checked item supplies its code and caption. For example, with only
                ' Activos checked, Tag becomes the active code and the caption reads Activos.
                If mCaption = Constantes.Unknown Then
                    mEstatus = mItem.Tag.ToString().Split("|"c)(0)
                    mCaption = mItem.Tag.ToString.Split("|"c)(1)
                Else
                    ' From the second checked item on, the caption switches to the joined codes.
                    ' With both items checked, Tag and caption both become "{activo code},
                    ' {cancelado code}".
                    mCaption = mEstatus
                    mEstatus = mEstatus & ", " & mItem.Tag.ToString().Split("|"c)(0)
                    mCaption = mCaption & ", " & mItem.Tag.ToString().Split("|"c)(0)
                End If
            End If
        Next

        ctrEstatus.Tag = mEstatus
        If mCaption = Constantes.Unknown Then
            mCaption = "Todas"
        End If

        ctrEstatus.Text = "Estatus" & " {" & mCaption & "}"

        ' Re-runs the enable check for Aceptar with the new status Tag. It only has an effect when
        ' ctrEstatus reports Modificado.
        ctrTextBoxX_TextChanged(ctrEstatus, EventArgs.Empty)
    End Sub

    Private Sub ctrTextBoxX_GotFocus(sender As Object, e As EventArgs) Handles ctrTipo.GotFocus, ctrAlFolio.GotFocus, ctrDelFolio.GotFocus, ctrAlFecha.GotFocus, ctrDelFecha.GotFocus, ctrDelRegistro.GotFocus, ctrEstatus.GotFocus

        ' The length counter appears only for text boxes. For example, three characters in a box
        ' with MaxLength 8 shows "3/8".
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & "/" & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrTextBoxX_LostFocus(sender As Object, e As EventArgs) Handles ctrTipo.LostFocus, ctrAlFolio.LostFocus, ctrDelFolio.LostFocus, ctrAlFecha.LostFocus, ctrDelFecha.LostFocus, ctrDelRegistro.LostFocus, ctrEstatus.LostFocus
        ' The counter is hidden on leaving any filter control, and the status bar relayouts only
        ' when its visibility actually changes.
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
        If sender Is ctrDelFolio Then
            ' A non-empty folio is left-padded with zeros to MaxLength so it compares correctly
            ' against stored folios. For example, "123" with MaxLength 8 becomes "00000123".
            If Not ctrDelFolio.Text.Trim = Constantes.Unknown Then
                ctrDelFolio.Text = Microsoft.VisualBasic.Right(New String("0"c, ctrDelFolio.MaxLength) & ctrDelFolio.Text.Trim(), ctrDelFolio.MaxLength)
                ' A padded start folio is copied to an empty end folio, giving a single-folio
                ' range by default.
                If ctrAlFolio.Text = Constantes.Unknown Then
                    ctrAlFolio.Text = ctrDelFolio.Text
                End If
            End If
        ElseIf sender Is ctrAlFolio Then
            If Not ctrAlFolio.Text.Trim = Constantes.Unknown Then
                ctrAlFolio.Text = Microsoft.VisualBasic.Right(New String("0"c, ctrAlFolio.MaxLength) & ctrAlFolio.Text.Trim(), ctrAlFolio.MaxLength)
            End If
        End If
    End Sub

    Private Sub ctrTextBoxX_TextChanged(sender As Object, e As EventArgs) Handles ctrTipo.SelectedIndexChanged, ctrAlFolio.TextChanged, ctrDelFolio.TextChanged, ctrAlFecha.ValueChanged, ctrDelFecha.ValueChanged, ctrDelRegistro.TextChanged
        ' Changes raised while the control's Modificado is false, such as programmatic fills, are
        ' ignored.
        If Not sender.Modificado Then Exit Sub
        Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & "/" & FormatNumber(sender.MaxLength, 0)
        End If
        ChangeNotificación(Constantes.StatusBarTextListo)
        Select Case True
            Case sender Is ctrDelRegistro
                ' Editing the supplier code drops the previously chosen record and its displayed
                ' name, so stale data cannot reach objRetorno.
                ctrDelRegistro.Tag = Constantes.Unknown
                ctrNombreDelRegistro.Text = Constantes.Unknown
            Case sender Is ctrTipo
                ' Nothing.
            Case sender Is ctrDelFolio
                ' Typing a folio by hand discards the record stored by the search.
                ctrDelFolio.Tag = Nothing
            Case sender Is ctrAlFolio
                ctrAlFolio.Tag = Nothing
            Case sender Is ctrDelFecha
                ' The end date cannot precede the start date, because its minimum follows the
                ' start date.
                ctrAlFecha.MinDate = ctrDelFecha.Value
        End Select
        ' Aceptar requires a supplier code and at least one checked status. An unchecked status
        ' set leaves the Tag at Constantes.Unknown and keeps Aceptar disabled.
        ctrAceptar.Enabled = ctrDelRegistro.Text <> Constantes.Unknown AndAlso Not ctrEstatus.Tag Is Nothing AndAlso ctrEstatus.Tag <> Constantes.Unknown
    End Sub

    Private Sub ctrButtonX_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click, ctrAño.Click, ctrMes.Click, ctrSemana.Click, ctrDía.Click
        If Not sender.Modificado Then Exit Sub
        Select Case True
            ' Builds the filter on the UI thread, fills objRetorno and closes the dialog with Yes.
            ' Every value goes in as a named parameter rather than as literal text.
            Case sender Is ctrAceptar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()
                Cursor = Cursors.WaitCursor
                Dim mstrWhere As String = Constantes.Unknown
                ' Without a resolved name only the code is returned. Otherwise the return value is
                ' code and name joined by LeyendasGlobal.Coma, used for both the start and end
                ' registro.
                If ctrNombreDelRegistro.Text = Constantes.Unknown Then
                    objRetorno.RegistroInicial = ctrDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text
                Else
                    objRetorno.RegistroInicial = ctrDelRegistro.Text & LeyendasGlobal.Coma & ctrNombreDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text & LeyendasGlobal.Coma & ctrNombreDelRegistro.Text
                End If
                ' SE CONCATENAN LAS CONDICIONANTES
                mstrWhere = Constantes.TablaAliasComDOC & Constantes.Punto & Database.Módulos.Compras.Documentos.Registro.Columnas.Mostrador & Constantes.Igual & "@Registro"
                objRetorno.Parámetros.Valores("@Registro") = ctrDelRegistro.Text
                ' Dates are formatted with FechaSqlOnlyDate and compared against DATE() of the
                ' document date, so times of day do not exclude documents on the end day.
                objRetorno.FechaInicial = ctrDelFecha.Value.ToString(Constantes.FechaSqlOnlyDate)
                objRetorno.FechaFinal = ctrAlFecha.Value.ToString(Constantes.FechaSqlOnlyDate)
                objRetorno.Parámetros.Valores("@FechaInicial") = objRetorno.FechaInicial
                objRetorno.Parámetros.Valores("@FechaFinal") = objRetorno.FechaFinal
                If mstrWhere = Constantes.Unknown Then
                    mstrWhere = "DATE(comdoc.cdoc_fch) BETWEEN @FechaInicial AND @FechaFinal"
                Else
                    mstrWhere = mstrWhere & " AND DATE(comdoc.cdoc_fch) BETWEEN @FechaInicial AND @FechaFinal"
                End If
                ' Each folio bound is added only when its box is non-empty, so either end of the
                ' range can stay open.
                If ctrDelFolio.Text.Trim <> Constantes.Unknown Then
                    objRetorno.Parámetros.Valores("@DelFolio") = ctrDelFolio.Text
                    If mstrWhere = Constantes.Unknown Then
                        mstrWhere = "comdoc.cdoc_fol >= @DelFolio"
                    Else
                        mstrWhere = mstrWhere & " AND comdoc.cdoc_fol >= @DelFolio"
                    End If
                End If
                If ctrAlFolio.Text.Trim <> Constantes.Unknown Then
                    objRetorno.Parámetros.Valores("@AlFolio") = ctrAlFolio.Text
                    If mstrWhere = Constantes.Unknown Then
                        mstrWhere = "comdoc.cdoc_fol <= @AlFolio"
                    Else
                        mstrWhere = mstrWhere & " AND comdoc.cdoc_fol <= @AlFolio"
                    End If
                End If
                Dim mstrParams As String = Constantes.Unknown
                ' Each status code from the comma-joined Tag becomes its own parameter inside an
                ' IN list.
                For Each par In ctrEstatus.Tag.ToString().Split(","c)
                    par = par.Trim()
                    ' Names are built from the number of values already stored, so they stay
                    ' distinct from one another. For example, with five values present the first
                    ' status becomes @Estatus5.
                    Dim Nombre As String = "@Estatus" & objRetorno.Parámetros.Valores.Count
                    objRetorno.Parámetros.Valores(Nombre) = par
                    If mstrParams = Constantes.Unknown Then
                        mstrParams = "comdoc.cdoc_sta IN (" & Nombre
                    Else
                        mstrParams = mstrParams & "," & Nombre
                    End If
                Next
                If mstrParams <> Constantes.Unknown Then
                    mstrParams = mstrParams & ")"
                    If mstrWhere = Constantes.Unknown Then
                        mstrWhere = mstrParams
                    Else
                        mstrWhere = mstrWhere & " AND " & mstrParams
                    End If
                End If
                ' The base condition always restricts to the working branch and the selected
                ' document type, and the user filters are appended after it with AND.
                objRetorno.Parámetros.Where = Constantes.TablaAliasComDOC & Constantes.Punto & Database.Módulos.Compras.Documentos.Registro.Columnas.Sucursal & Constantes.Igual & "@Sucursal AND " & Constantes.TablaAliasComDOC & Constantes.Punto & Database.Módulos.Compras.Documentos.Registro.Columnas.Tipo & Constantes.Igual & "@Tipo"
                objRetorno.Parámetros.Valores("@Sucursal") = Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código
                objRetorno.Parámetros.Valores("@Tipo") = CInt(ctrTipo.SelectedItem.Código)
                If mstrWhere <> Constantes.Unknown Then
                    objRetorno.Parámetros.Where = objRetorno.Parámetros.Where & " AND " & mstrWhere
                End If
                ' Results are grouped and ordered by the article column of the document rows
                ' table, so the report aggregates per article.
                objRetorno.Parámetros.GroupBy = Constantes.TablaAliasComDOR & Constantes.Punto & Database.Módulos.Compras.Documentos.Renglones.Registro.Columnas.Artículo
                objRetorno.Parámetros.OrderBy = Constantes.TablaAliasComDOR & Constantes.Punto & Database.Módulos.Compras.Documentos.Renglones.Registro.Columnas.Artículo
                objRetorno.ConsultaSql = Database.Módulos.Compras.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Nothing)
                objRetorno.IncluirNúmerosDeSerie = ctrIncluirSeries.Value
                Modificado = False
                DesbloquearControles(True)
                ChangeProgresoControl(False, True)
                ChangeNotificación(Constantes.StatusBarTextListo)
                Cursor = Cursors.Default
                ' Setting DialogResult closes a modally shown form and hands Yes to the code that
                ' opened it.
                DialogResult = Windows.Forms.DialogResult.Yes
            Case sender Is ctrCancelar
                DialogResult = Windows.Forms.DialogResult.Cancel
            Case sender Is ctrDía
                ctrDelFecha.Value = Now
                ctrAlFecha.Value = Now
            Case sender Is ctrSemana
                Dim mDateTime As DateTime = Now
                ' Steps back one day at a time to the most recent Monday. For example, a Thursday
                ' steps back three days, and a Monday does not move.
                Do While mDateTime.DayOfWeek <> DayOfWeek.Monday
                    mDateTime = mDateTime.AddDays(-1)
                Loop
                ctrDelFecha.Value = mDateTime
                ctrAlFecha.Value = Now
            Case sender Is ctrMes
                ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                ctrAlFecha.Value = Now
            Case sender Is ctrAño
                ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                ctrAlFecha.Value = Now
        End Select
    End Sub

    Private Shared Function EscaparSql(pValor As String) As String
        If pValor Is Nothing Then Return pValor
        Return pValor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs off the UI thread and touches no controls. Success or failure is reported only through
    ''' the Argumentos object placed in e.Result.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim mobjArgumentos As Clases.BackgroundWorker.Argumentos = e.Argument
        Try
            Select Case mobjArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Loads every document type, with an empty Where, ordered by ccm_abr for
                    ' display in ctrTipo.
                    mclsCFDIs.FillRecords(New Core.Database.Parámetros() With {.Where = "", .OrderBy = "ccm_abr"})
            End Select
            mobjArgumentos.OperaciónCorrecta = True
            e.Result = mobjArgumentos
        Catch ex As Exception
            mobjArgumentos.Excepción = ex
            mobjArgumentos.HasExcepción = True
            mobjArgumentos.OperaciónCorrecta = False
            e.Result = mobjArgumentos
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. On success it binds the types and exits early, and every
    ''' other outcome falls through to the close at the end.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim mobjArgumentos As Clases.BackgroundWorker.Argumentos = e.Result
        If mobjArgumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case mobjArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ctrTipo.DisplayMember = "Abreviatura"
                    ctrTipo.ValueMember = "Código"
                    ' The display and value members are set before DataSource, so the bound items
                    ' show Abreviatura immediately.
                    ctrTipo.DataSource = mclsCFDIs
                    ' Selects the first document type, when any was loaded.
                    If ctrTipo.Items.Count > 0 Then ctrTipo.SelectedIndex = 0
                    ' Focus starts at the supplier code, where Enter or F6 can open the supplier
                    ' search.
                    ctrDelRegistro.Focus()
                    ChangeNotificación(Constantes.StatusBarTextListo)
                    Cursor = Cursors.Default
                    Exit Sub
            End Select
        ElseIf mobjArgumentos.HasExcepción Then
            ' MySQL errors show the error dialog and other exceptions show their own message.
            ' Both then close the form.
            If TypeOf mobjArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación(Constantes.StatusBarTextListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(CType(mobjArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
            Else
                ChangeNotificación(Constantes.StatusBarTextListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                MessageBox.Show(Me, mobjArgumentos.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If
        ' Reached only when the load did not succeed, because the success path exits above. The
        ' form is closed without any pending database action.
        Select Case mobjArgumentos.Operación
            Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                DatabaseAcción = DatabaseAcciónEnum.None
                Close()
        End Select
    End Sub

End Class
End Namespace
