' Collects the ranges and options for an inventory article report and turns them into query
' fragments for the caller. The user picks a sort option, a classification range, an article
' range, and whether to keep only items in stock or include serial numbers. Each range field can
' be filled by typing or by a search (button or F6). A search stores the chosen record in the
' field's Tag; typing clears that Tag, so Aceptar falls back to the raw text. On accept, the
' WHERE, GROUP BY and ORDER BY parts, the report query and the serial-number flag are written into
' objRetorno, and the form returns DialogResult.Yes.
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Filtros.Inventarios
Public Class Artículos
#Region "Variables globales"
    ''' <summary>
    ''' Result holder, public so it can be read after the form closes; only the accept path of
    ''' Aceptar fills it, and cancelling leaves it as it was.
    ''' </summary>
    Public objRetorno As Módulos.Aplicaciones.FiltrosReturn = New Módulos.Aplicaciones.FiltrosReturn()
#End Region


#Region "Inicialización"
    ''' <summary>
    ''' InitializeComponent must run before the four range fields are touched, since it creates
    ''' them; each field's search button then gets the Buscar image scaled to 12 by 12.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializar componentes después de llamar a InitializeComponent().
        MyBase.InicializaControles()

        Me.ctrDelClasificación.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        Me.ctrAlClasificación.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        Me.ctrDelArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        Me.ctrAlArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
    End Sub

    ''' <summary>
    ''' Applies the working user's permissions for this screen; the add, edit and delete flags are
    ''' switched off when the user's action parameter list contains the matching parameter, so a
    ''' listed parameter means denial.
    ''' </summary>
    Private Sub Catálogo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' Desactivar atributos del catálogo
        MyBase.AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(MyBase.ClaveAutorizada)
        MyBase.CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        MyBase.CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        MyBase.CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' Agregar controles que serán bloqueados al costear cuando exista algún proceso
        MyBase.ControlesABloquear.Add(ctrPanelWorkArea)
        MyBase.ControlesABloquear.Add(ctrButtonsBar)

        ' Item order matters: Aceptar reads SelectedIndex, where 0 compares codes and sorts by
        ' InvArtCTGCLV, and 1 compares descriptions and sorts by InvArtCTGDSC.
        With Me.ctrOrdenación
            .Items.Add("De menor a mayor")
            .Items.Add("De mayor a menor")
        End With

        ' Mostrar la ventana
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Runs after Load, so both sort items already exist when index 1 is selected; the
    ''' SelectedIndexChanged this raises is ignored by ControlesTextChanged because the combo is not
    ''' yet focused, so Modificado stays unset.
    ''' </summary>
    Private Sub CatálogoShown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Seleccionar la opción por omisión
        ctrOrdenación.SelectedIndex = 1

        ' Notificar que se puede comenzar a trabajar
        MyBase.ChangeNotificación(Constantes.MensajeListoParaTrabajar)
        Me.Cursor = Cursors.Default
        ctrOrdenación.Focus()
    End Sub

    ''' <summary>
    ''' Enter acts like Tab through the fields, and from ctrSoloExistencia it wraps back to
    ''' ctrOrdenación; e.Handled keeps the key from reaching the control. Enter in any other control
    ''' is marked handled but moves nothing.
    ''' </summary>
    Private Sub CatálogoKeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrOrdenación : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDelClasificación : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrAlClasificación : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDelArtículo : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrAlArtículo : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrSoloExistencia : ctrOrdenación.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 opens the search of whichever range field has focus, the same as clicking its button; the
    ''' key is suppressed so the field never receives it.
    ''' </summary>
    Private Sub CatálogoKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                Select Case True
                    Case Me.ActiveControl Is ctrDelClasificación : Me.ctrDelClasificación.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrAlClasificación : Me.ctrAlClasificación.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrDelArtículo : Me.ctrDelArtículo.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrAlArtículo : Me.ctrAlArtículo.PerformButtonCustomClick()
                End Select
        End Select
    End Sub

    Private Sub CatálogoFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub
#End Region


#Region "JALRINIX Toolbar"
    Private Sub Elemento_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub

    Private Sub Elemento_ToolBarItemActionChange(sender As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Hidden toolbar items stay disabled whatever argument is passed, and the Aceptar and Cancelar
    ''' buttons copy the state of the Save and Close items.
    ''' </summary>
    Private Sub BloquearDesbloquearBarraDeHerramientas(
        Optional habilitarGrabar As Boolean = True,
        Optional habilitarCerrar As Boolean = True,
        Optional habilitarNuevo As Boolean = True,
        Optional habilitarEditar As Boolean = True,
        Optional habilitarEliminar As Boolean = True,
        Optional habilitarBuscar As Boolean = True,
        Optional habilitarImprimir As Boolean = True)

        Me.ctrToolItemSave.Enabled = habilitarGrabar
        Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = habilitarCerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, habilitarNuevo)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, habilitarEditar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, habilitarEliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, habilitarBuscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, habilitarImprimir)
    End Sub

#End Region


#Region "Eventos de los controles"
    ''' <summary>
    ''' sender is late-bound here, so Text, Tag and ButtonCustom are resolved at run time on
    ''' whichever range field raised the event.
    ''' </summary>
    Private Sub TxSearch_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrDelClasificación.ButtonCustomClick, ctrAlClasificación.ButtonCustomClick,
                                                                                     ctrDelArtículo.ButtonCustomClick, ctrAlArtículo.ButtonCustomClick
        If Not sender.ButtonCustom.Visible Then Exit Sub
        Select Case True
            Case sender Is ctrDelClasificación, sender Is ctrAlClasificación
                Dim reg As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro
                ' The search result is cast to a classification record; Nothing or an empty Código
                ' means no choice was made, and the field is left untouched.
                reg = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVCLF, ModificadoresSqlEnum.Nada, Constantes.ContainerCodigo, 0, Constantes.ValorCadenaVacía, False), ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro)
                If reg IsNot Nothing AndAlso reg.Código <> Constantes.ValorCadenaVacía Then
                    ' Text is set before Tag on purpose: if the field has focus, its TextChanged
                    ' clears Tag, and assigning Tag afterwards keeps the record for Aceptar.
                    sender.Text = reg.Código : sender.Tag = reg
                    ' Picking a lower bound while the upper one is empty copies the same record
                    ' into the upper field, giving a one-value range; that field is not focused,
                    ' so its Tag survives the text change.
                    If sender Is ctrDelClasificación AndAlso ctrAlClasificación.Text = Constantes.ValorCadenaVacía Then ctrAlClasificación.Text = reg.Código : ctrAlClasificación.Tag = reg : ctrAlClasificación.Text = reg.Código
                    ' A simulated Enter moves focus to the next field once a value has been
                    ' picked.
                    CatálogoKeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                End If
            Case sender Is ctrDelArtículo, sender Is ctrAlArtículo
                Dim reg As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
                ' Articles are searched with the bar-code container constant, but the field is
                ' still filled with the record's Código.
                reg = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVART, ModificadoresSqlEnum.Nada, Constantes.ContainerCodigoBarras, 0, Constantes.ValorCadenaVacía, False), ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro)
                If reg IsNot Nothing AndAlso reg.Código <> Constantes.ValorCadenaVacía Then
                    sender.Text = reg.Código : sender.Tag = reg
                    If sender Is ctrDelArtículo AndAlso ctrAlArtículo.Text = Constantes.ValorCadenaVacía Then ctrAlArtículo.Text = reg.Código : ctrAlArtículo.Tag = reg : ctrAlArtículo.Text = reg.Código
                    CatálogoKeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shows "length of max length" in the status bar for the two text box types only; other
    ''' senders, such as ctrOrdenación, show nothing.
    ''' </summary>
    Private Sub TxGotFocus(sender As Object, e As EventArgs) Handles ctrOrdenación.GotFocus, ctrAlArtículo.GotFocus, ctrDelArtículo.GotFocus,
                                                                     ctrDelClasificación.GotFocus, ctrAlClasificación.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.MensajeOfDisponibles & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter and recalculates the status bar layout so the freed space is
    ''' reused.
    ''' </summary>
    Private Sub TxLostFocus(sender As Object, e As EventArgs) Handles ctrOrdenación.LostFocus, ctrAlArtículo.LostFocus, ctrDelArtículo.LostFocus,
                                                                      ctrDelClasificación.LostFocus, ctrAlClasificación.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ControlesTextChanged(sender As Object, e As EventArgs) Handles ctrOrdenación.SelectedIndexChanged,
                                                                               ctrAlArtículo.TextChanged, ctrDelArtículo.TextChanged,
                                                                               ctrDelClasificación.TextChanged, ctrAlClasificación.TextChanged
        ' Only edits made while the control has focus count; text set by the search handler or the
        ' Shown default exits here without marking the form modified or clearing a Tag.
        If Not sender.Focused Then Exit Sub
        Me.Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then _
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.MensajeOfDisponibles & FormatNumber(sender.MaxLength, 0)
        Me.ChangeNotificación(Constantes.MensajeListoParaTrabajar)
        Select Case True
            Case sender Is ctrOrdenación
            ' Clearing Tag on a typed change makes Aceptar build that bound from the typed text
            ' instead of a stale record.
            Case sender Is ctrDelClasificación : ctrDelClasificación.Tag = Nothing
            Case sender Is ctrAlClasificación : ctrAlClasificación.Tag = Nothing
            Case sender Is ctrDelArtículo : ctrDelArtículo.Tag = Nothing
            Case sender Is ctrAlArtículo : ctrAlArtículo.Tag = Nothing
        End Select
    End Sub
#End Region


#Region "Eventos para procesar el catálogo"
    Private Sub Aceptar(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click
        ' Both buttons share this handler; a disabled button's click is ignored.
        If Not sender.Enabled Then Exit Sub
        Select Case True
            Case sender Is ctrAceptar
                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()
                Me.Cursor = Cursors.WaitCursor

                'Declarar variables
                Dim StrSQLClasificacionInicial, StrSQLClasificacionFinal, StrSQLArtículoInicial, StrSQLArtículoFinal, StrSQLTotal As String
                StrSQLClasificacionInicial = Constantes.ValorCadenaVacía
                StrSQLClasificacionFinal = Constantes.ValorCadenaVacía
                StrSQLArtículoInicial = Constantes.ValorCadenaVacía
                StrSQLArtículoFinal = Constantes.ValorCadenaVacía
                StrSQLTotal = Constantes.ValorCadenaVacía
                ' Each bound takes the Tag record first and falls back to trimmed-non-empty Text.
                ' With index 0 the record's Código is used; with index 1 its Descripción is used,
                ' preceded by the GreaterThan and ComparerQuoted constants. Single quotes are
                ' doubled so the value cannot end the SQL literal early.
                If ctrDelClasificación.Tag IsNot Nothing Then StrSQLClasificacionInicial = IIf(ctrOrdenación.SelectedIndex = 0, "(" & Constantes.Tab & ctrDelClasificación.Tag.Código.Replace("'", "''") & Constantes.CierraParéntesis, "(" & Constantes.Tab & Constantes.GreaterThan & Constantes.ComparerQuoted & ctrDelClasificación.Tag.Descripción.Replace("'", "''") & Constantes.CierraParéntesis)
                ' When there is no Tag, the typed text is used for both sort options, so with
                ' index 1 a typed code, not a description, is compared.
                If StrSQLClasificacionInicial = Constantes.ValorCadenaVacía AndAlso ctrDelClasificación.Text.Trim <> Constantes.ValorCadenaVacía Then StrSQLClasificacionInicial = IIf(ctrOrdenación.SelectedIndex = 0, "(" & Constantes.Tab & ctrDelClasificación.Text.Replace("'", "''") & Constantes.CierraParéntesis, "(" & Constantes.Tab & Constantes.GreaterThan & Constantes.ComparerQuoted & ctrDelClasificación.Text.Replace("'", "''") & Constantes.CierraParéntesis)
                ' Upper bounds pass the chosen code or description through
                ' Folios.GetSiguienteFolio, and that returned value, not the value itself, becomes
                ' the limit; with index 1 it is preceded by LessThan.
                If ctrAlClasificación.Tag IsNot Nothing Then StrSQLClasificacionFinal = IIf(ctrOrdenación.SelectedIndex = 0, "(" & Constantes.Tab & Folios.GetSiguienteFolio(ctrAlClasificación.Tag.Código, True).Replace("'", "''") & Constantes.CierraParéntesis, "(" & Constantes.Tab & Constantes.LessThan & Constantes.ComparerQuoted & Folios.GetSiguienteFolio(ctrAlClasificación.Tag.Descripción, True).Replace("'", "''") & Constantes.CierraParéntesis)
                If StrSQLClasificacionFinal = Constantes.ValorCadenaVacía AndAlso ctrAlClasificación.Text.Trim <> Constantes.ValorCadenaVacía Then StrSQLClasificacionFinal = IIf(ctrOrdenación.SelectedIndex = 0, "(" & Constantes.Tab & Folios.GetSiguienteFolio(ctrAlClasificación.Text, True).Replace("'", "''") & Constantes.CierraParéntesis, "(" & Constantes.Tab & Constantes.LessThan & Constantes.ComparerQuoted & Folios.GetSiguienteFolio(ctrAlClasificación.Text, True).Replace("'", "''") & Constantes.CierraParéntesis)
                If ctrDelArtículo.Tag IsNot Nothing Then StrSQLArtículoInicial = IIf(ctrOrdenación.SelectedIndex = 0, "(" & Constantes.Tab & ctrDelArtículo.Tag.Código.Replace("'", "''") & Constantes.CierraParéntesis, "(" & Constantes.Tab & Constantes.GreaterThan & Constantes.ComparerQuoted & ctrDelArtículo.Tag.Descripción.Replace("'", "''") & Constantes.CierraParéntesis)
                If StrSQLArtículoInicial = Constantes.ValorCadenaVacía AndAlso ctrDelArtículo.Text.Trim <> Constantes.ValorCadenaVacía Then StrSQLArtículoInicial = IIf(ctrOrdenación.SelectedIndex = 0, "(" & Constantes.Tab & ctrDelArtículo.Text.Replace("'", "''") & Constantes.CierraParéntesis, "(" & Constantes.Tab & Constantes.GreaterThan & Constantes.ComparerQuoted & ctrDelArtículo.Text.Replace("'", "''") & Constantes.CierraParéntesis)
                If ctrAlArtículo.Tag IsNot Nothing Then StrSQLArtículoFinal = IIf(ctrOrdenación.SelectedIndex = 0, "(" & Constantes.Tab & Folios.GetSiguienteFolio(ctrAlArtículo.Tag.Código, True).Replace("'", "''") & Constantes.CierraParéntesis, "(" & Constantes.Tab & Constantes.LessThan & Constantes.ComparerQuoted & Folios.GetSiguienteFolio(ctrAlArtículo.Tag.Descripción, True).Replace("'", "''") & Constantes.CierraParéntesis)
                If StrSQLArtículoFinal = Constantes.ValorCadenaVacía AndAlso ctrAlArtículo.Text.Trim <> Constantes.ValorCadenaVacía Then StrSQLArtículoFinal = IIf(ctrOrdenación.SelectedIndex = 0, "(" & Constantes.Tab & Folios.GetSiguienteFolio(ctrAlArtículo.Text, True).Replace("'", "''") & Constantes.CierraParéntesis, "(" & Constantes.Tab & Constantes.LessThan & Constantes.ComparerQuoted & Folios.GetSiguienteFolio(ctrAlArtículo.Text, True).Replace("'", "''") & Constantes.CierraParéntesis)

                'Unir todas las expresiones del rango
                StrSQLTotal = StrSQLClasificacionInicial
                If StrSQLClasificacionFinal <> Constantes.ValorCadenaVacía Then StrSQLTotal = IIf(StrSQLTotal = Constantes.ValorCadenaVacía, StrSQLClasificacionFinal, StrSQLTotal & Constantes.And & StrSQLClasificacionFinal)
                If StrSQLArtículoInicial <> Constantes.ValorCadenaVacía Then StrSQLTotal = IIf(StrSQLTotal = Constantes.ValorCadenaVacía, StrSQLArtículoInicial, StrSQLTotal & Constantes.And & StrSQLArtículoInicial)
                If StrSQLArtículoFinal <> Constantes.ValorCadenaVacía Then StrSQLTotal = IIf(StrSQLTotal = Constantes.ValorCadenaVacía, StrSQLArtículoFinal, StrSQLTotal & Constantes.And & StrSQLArtículoFinal)
                ' Two different stock-filter constants are used depending on whether any range
                ' condition comes before it.
                If ctrSoloExistencia.Value Then StrSQLTotal = IIf(StrSQLTotal = Constantes.ValorCadenaVacía, Constantes.FiltroSoloExistencia, StrSQLTotal & Constantes.FiltroSoloExistenciaAnd)
                ' The working branch restriction on InvArtSUCCLV is appended after the range
                ' conditions with the And constant, unconditionally.
                objRetorno.Parámetros.Where = StrSQLTotal & Constantes.And & Constantes.Parentesis & AplicacionesTableEnum.INVART.Value & Constantes.Punto & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.ColumnasEnum.InvArtSUCCLV.Value & Constantes.Igual & SucursalDeTrabajo.Código & Constantes.Apostrofe
                objRetorno.Parámetros.GroupBy = Constantes.GroupBy & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.ColumnasEnum.InvArtCTGCLV.Value
                ' Only indexes 0 and 1 set OrderBy; any other index leaves the previous value in
                ' objRetorno.
                Select Case True
                    Case ctrOrdenación.SelectedIndex = 0 : objRetorno.Parámetros.OrderBy = Constantes.OrderBy & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.ColumnasEnum.InvArtCTGCLV.Value
                    Case ctrOrdenación.SelectedIndex = 1 : objRetorno.Parámetros.OrderBy = Constantes.OrderBy & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.ColumnasEnum.InvArtCTGDSC.Value
                End Select
                objRetorno.ConsultaSql = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(Nothing, 1, True)
                objRetorno.IncluirNúmerosDeSerie = ctrIncluirSeries.Value

                'Desbloquear los controles del formulario
                Me.Modificado = False
                Me.DesbloquearControles(True)
                Me.ChangeProgresoControl(False, True)
                Me.ChangeNotificación(Constantes.MensajeListoParaTrabajar)
                Me.Cursor = Cursors.Default
                Me.DialogResult = DialogResult.Yes
            ' Cancel sets only the result and leaves objRetorno as it was.
            Case sender Is ctrCancelar
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub

#End Region

End Class
End Namespace
