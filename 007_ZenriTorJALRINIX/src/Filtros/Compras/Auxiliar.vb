' A filter dialog that collects a supplier code, a date range and a status selection, then builds
' a WHERE fragment, named parameters and a report query in objRetorno before closing with
' DialogResult.Yes. Load reads the user's permissions, sets the range to January 1 of the current
' year through now, and adds one checked status menu item whose handler writes the chosen codes
' into ctrEstatus.Tag. Code and date edits all pass through ctrDelRegistro_TextChanged, which
' keeps the supplier name, the end date's minimum and the Aceptar button in step. The Aceptar
' branch of Boton_Click then reads the state those handlers left behind.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Aplicaciones = ZenriTor.JALRINIX.Módulos.Aplicaciones

Namespace Filtros.Compras
Public Class Auxiliar

    ''' <summary>
    ''' Holds the result for the caller; only the Aceptar branch of Boton_Click fills it, so after
    ''' Cancel it keeps whatever it held before.
    ''' </summary>
    Public objRetorno As New ZenriTor.JALRINIX.Módulos.Aplicaciones.FiltrosReturn

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        InicializaControles()
        ' The search icon is shrunk to 12 by 12 pixels to fit the custom button inside the
        ' supplier field.
        ctrDelRegistro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.ImágenesAplicaciones.iconoBuscar, 12, 12)
    End Sub

    Private Sub Auxiliar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        '======================================================
        'Inicializar Acciones
        '======================================================
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' Each flag negates a Contains check, so an action is allowed only when its parameter is
        ' absent from the user's action list for ClaveAutorizada.
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        '======================================================
        'Listado de controles a bloquear cuando se encuentre trabajando con los registros
        '======================================================
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)
        '======================================================
        'Limpiar Controles
        '======================================================
        ctrNombreDelRegistro.Text = Constantes.ValorCadenaNula
        ' Setting the start date first raises ValueChanged, which sets ctrAlFecha.MinDate to
        ' midnight of January 1, so the end date of now set next is always within range.
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ctrAlFecha.Value = Now
        '======================================================
        'Inicializar controles tipo menu
        '======================================================
        Dim btnEstatus As New DevComponents.DotNetBar.ButtonItem
        btnEstatus.AutoCheckOnClick = True
        btnEstatus.AutoCollapseOnClick = False
        btnEstatus.Text = "Sólo " & Constantes.EstatusActivo & ""
        ' The Tag holds "code|name"; ctrEstatus_CheckedChanged splits it on the bar and takes part
        ' 0 for the filter and part 1 for the menu caption.
        btnEstatus.Tag = Constantes.EstatusActivo & "|" & Constantes.EstatusActivo
        btnEstatus.Checked = True
        ' Checked was set before the handler was attached, so no event fires for it; the handler
        ' is called by hand right after adding the item so that ctrEstatus.Tag and the caption are
        ' filled in.
        AddHandler btnEstatus.CheckedChanged, AddressOf ctrEstatus_CheckedChanged
        ctrEstatus.SubItems.Add(btnEstatus)
        ctrEstatus.Refresh()
        '
        ctrEstatus_CheckedChanged(btnEstatus, System.EventArgs.Empty)
        ' Disabling the menu keeps the filter fixed to the active status, because the user cannot
        ' uncheck its only item.
        ctrEstatus.Enabled = False

        Show()
        Refresh()
    End Sub

    Private Sub AccionesInicializar(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Cambiar mensaje de la barra de estado
        ChangeNotificación(Constantes.MensajeListo)
        '
        Cursor = Cursors.Default
        '
        ctrAceptar.Enabled = False
        ' Aceptar starts disabled whatever the handlers run during Load decided, so the user must
        ' supply a supplier code before accepting.
        ctrDelRegistro.Focus()
    End Sub

    Private Sub Auxiliar_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves through a cycle: on an empty supplier code it opens the lookup, otherwise it
        ' tabs forward; from the start date it tabs on; from the end date it jumps back to the
        ' supplier field.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            '
            Select Case True
                Case ActiveControl Is ctrDelRegistro
                    If ctrDelRegistro.Text = Constantes.ValorCadenaNula Then
                        ctrDelRegistro.PerformButtonCustomClick()
                    Else
                        ProcessTabKey(True)
                    End If
                Case ActiveControl Is ctrDelFecha
                    ProcessTabKey(True)
                Case ActiveControl Is ctrAlFecha
                    ctrDelRegistro.Focus()
            End Select
        End If
    End Sub

    Private Sub Auxiliar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                ' SuppressKeyPress keeps F6 from reaching the focused control; the lookup opens
                ' only when the supplier field has focus.
                e.SuppressKeyPress = True
                '
                If ActiveControl Is ctrDelRegistro Then
                    ctrDelRegistro.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    Private Sub Auxiliar_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Auxiliar_DatabaseActionChanged() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub Auxiliar_ToolBarItemActionChange(ByVal Mensaje As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Aceptar and Cancelar mirror the Save and Close tool items, and a hidden tool item is always
    ''' disabled; for example, Edit=True with ctrToolItemEdit hidden still leaves it disabled.
    ''' </summary>
    Private Sub ctrButtonsBar_ButtonClick(Optional ByVal save As Boolean = True, Optional ByVal closed As Boolean = True, Optional ByVal New_ As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True, Optional ByVal Search As Boolean = True, Optional ByVal Print As Boolean = True)
        ctrToolItemSave.Enabled = save
        ctrAceptar.Enabled = ctrToolItemSave.Enabled
        '
        ctrToolItemClose.Enabled = closed
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        '
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, New_)
        '
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Edit)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Delete)
        '
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Search)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Print)
    End Sub

    Private Sub ctrDelRegistro_ProcessButtonCustomClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrDelRegistro.ButtonCustomClick
        ' The lookup runs only while the field is editable; sender is late-bound, so ReadOnly,
        ' Text and RegistroSeleccionado are resolved at run time.
        If Not sender.ReadOnly Then
            Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro
            Registro = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.COMPRO, Core.Database.Enumeraciones.ModificadoresSqlEnum.Where, ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.CampoCódigo, 0, Constantes.ValorCadenaNula, False)
            ' A record is accepted only if one came back with a non-empty code. Text is set before
            ' the name because setting Text raises TextChanged, which clears ctrNombreDelRegistro.
            ' The simulated Enter then finds a non-empty code and tabs forward.
            If Registro IsNot Nothing AndAlso Registro.Código <> Constantes.ValorCadenaNula Then
                sender.Text = Registro.Código
                sender.RegistroSeleccionado = Registro
                ctrNombreDelRegistro.Text = Registro.NombreFiscal
                '
                Auxiliar_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Return)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds ctrEstatus.Tag from every checked item. With one item checked, the Tag is its code
    ''' and the caption shows its name. Once a second item is found, both the Tag and the caption
    ''' become the codes joined by SQLCamposSeparador, so the caption then lists codes rather than
    ''' names.
    ''' </summary>
    Private Sub ctrEstatus_CheckedChanged(ByVal sender As Object, e As EventArgs)
        Dim Parametro As String = Constantes.ValorCadenaNula
        Dim ParametroNombre As String = Constantes.ValorCadenaNula
        '
        For Each Control As DevComponents.DotNetBar.ButtonItem In ctrEstatus.SubItems
            If Control.Checked Then
                If ParametroNombre = Constantes.ValorCadenaNula Then
                    Parametro = Control.Tag.ToString.Split("|")(0)
                    ParametroNombre = Control.Tag.ToString.Split("|")(1)
                Else
                    ParametroNombre = Parametro
                    Parametro = Parametro & Constantes.SQLCamposSeparador & Control.Tag.ToString.Split("|")(0)
                    ParametroNombre = ParametroNombre & Constantes.SQLCamposSeparador & Control.Tag.ToString.Split("|")(0)
                End If
            End If
        Next
        '
        ctrEstatus.Tag = Parametro
        If ParametroNombre = Constantes.ValorCadenaNula Then ParametroNombre = "Todos"
        ctrEstatus.Text = "Estatus: " & ParametroNombre & " ∨"
        '
        ctrDelRegistro_TextChanged(ctrEstatus, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Mostrar mensaje en la Barra de Status
    ''' </summary>
    Private Sub TextObjets_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelRegistro.GotFocus, ctrDelFecha.GotFocus, ctrAlFecha.GotFocus, ctrEstatus.GotFocus
        ' The "used of max" character counter is shown only for text boxes; focusing the date
        ' pickers or the status menu leaves it hidden.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.SQLCamposSeparador & " de " & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then ctrStatusBarCaracteresDisponibles.Visible = True : ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Ocultar mensaje en la Barra de Status
    ''' </summary>
    Private Sub TextObjets_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelRegistro.LostFocus, ctrDelFecha.LostFocus, ctrAlFecha.LostFocus, ctrEstatus.LostFocus
        ' Hiding the counter needs RecalcLayout so the status bar reflows without it.
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False : ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrDelRegistro_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrDelRegistro.TextChanged, ctrDelFecha.ValueChanged, ctrAlFecha.ValueChanged
        ' Each edit marks the form modified. Aceptar is then enabled only while the supplier code
        ' is non-empty and ctrEstatus.Tag is neither Nothing nor empty.
        If Not sender.ReadOnly Then
            Modificado = True
            '
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.SQLCamposSeparador & " de " & FormatNumber(sender.MaxLength, 0)
            End If
            ChangeNotificación(Constantes.MensajeListo)
            '
            Select Case True
                Case sender Is ctrDelRegistro
                    ctrDelRegistro.Tag = Constantes.ValorCadenaNula
                    ' Any change to the typed code drops the tag and the looked-up name, so a
                    ' hand-edited code is never paired with another supplier's name.
                    ctrNombreDelRegistro.Text = Constantes.ValorCadenaNula
                Case sender Is ctrDelFecha
                    ' The end date can never precede the start: moving the start forward past the
                    ' current end makes the picker refuse earlier end values from then on.
                    ctrAlFecha.MinDate = ctrDelFecha.Value
            End Select
            '
            'desbloqueando los botones
            ctrAceptar.Enabled = (Not ctrDelRegistro.Text = Constantes.ValorCadenaNula AndAlso Not ctrEstatus.Tag Is Nothing AndAlso ctrEstatus.Tag <> Constantes.ValorCadenaNula)
        End If
    End Sub

    Private Sub Boton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click, ctrAño.Click, ctrMes.Click, ctrSemana.Click, ctrDía.Click
        If Not sender.ButtonIsPushing Then
            Select Case True
                Case sender Is ctrAceptar
                    'Bloqueando controles
                    BloquearControles(True)
                    '
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    '
                    Refresh()
                    Cursor = Cursors.WaitCursor
                    '
                    Dim Parámetros As String = Constantes.ValorCadenaNula
                    ' Backslashes are doubled and single quotes are doubled, so a code such as
                    ' O'B\1 becomes O''B\\1; this escaped copy is used only in ConsultaInicial,
                    ' while @Proveedor receives the raw text.
                    Dim CódigoSql As String = ctrDelRegistro.Text.Replace("\", "\\").Replace("'", "''")
                    '
                    If ctrNombreDelRegistro.Text = Constantes.ValorCadenaNula Then
                        objRetorno.RegistroInicial = ctrDelRegistro.Text
                        objRetorno.RegistroFinal = ctrDelRegistro.Text
                    Else
                        ' When a name was looked up, the start and end record labels are both code
                        ' plus SQLCamposUnion plus name; otherwise both are the bare code.
                        objRetorno.RegistroInicial = ctrDelRegistro.Text & Constantes.SQLCamposUnion & ctrNombreDelRegistro.Text
                        objRetorno.RegistroFinal = ctrDelRegistro.Text & Constantes.SQLCamposUnion & ctrNombreDelRegistro.Text
                    End If
                    '
                    Parámetros = "(cdoc_pro = @Proveedor"
                    ' The clause opens with a parenthesis and is never empty after this point, so
                    ' the date test below is always joined to it with AND.
                    objRetorno.Parámetros.Valores("@Proveedor") = ctrDelRegistro.Text
                    '
                    objRetorno.FechaInicial = ctrDelFecha.Value.ToString(Constantes.FormatoServidor8)
                    ' FechaInicial and FechaFinal use FormatoServidor8, while the query parameters
                    ' below use plain yyyy-MM-dd dates.
                    objRetorno.FechaFinal = ctrAlFecha.Value.ToString(Constantes.FormatoServidor8)
                    '
                    objRetorno.Parámetros.Valores("@DelFecha") = Format(ctrDelFecha.Value, "yyyy-MM-dd")
                    objRetorno.Parámetros.Valores("@AlFecha") = Format(ctrAlFecha.Value, "yyyy-MM-dd")
                    If Parámetros = Constantes.ValorCadenaNula Then
                        ' DATE() drops the time of cdoc_fch, so a document captured late in the
                        ' day on the end date still falls inside the BETWEEN range.
                        Parámetros = "(DATE(cdoc_fch) BETWEEN @DelFecha AND @AlFecha"
                    Else
                        Parámetros = Parámetros & " AND DATE(cdoc_fch) BETWEEN @DelFecha AND @AlFecha"
                    End If
                    '
                    Dim ParámetrosTemp As String = Constantes.ValorCadenaNula
                    ' ctrEstatus.Tag is split on commas and each trimmed code becomes
                    ' FuncionDeCampo + code + FuncionCerrarParéntesis, joined with OR. With the
                    ' single Activo option this yields one clause followed by Abrir2.
                    Dim Arreglo() As String = ctrEstatus.Tag.ToString.Split(",")
                    For Each Cadena As String In Arreglo
                        Cadena = Cadena.Trim
                        If ParámetrosTemp = Constantes.ValorCadenaNula Then
                            ParámetrosTemp = "(" & FiltroSql.FuncionDeCampo & Cadena & FiltroSql.FuncionCerrarParéntesis
                        Else
                            ParámetrosTemp = ParámetrosTemp & " OR " & FiltroSql.FuncionDeCampo & Cadena & FiltroSql.FuncionCerrarParéntesis
                        End If
                    Next
                    If Not ParámetrosTemp = Constantes.ValorCadenaNula Then
                        ' The status group is closed with FiltroSql.Abrir2 and joined to the
                        ' supplier and date clause with FiltroSql.Unir.
                        ParámetrosTemp = ParámetrosTemp & FiltroSql.Abrir2
                        If Parámetros = Constantes.ValorCadenaNula Then
                            Parámetros = ParámetrosTemp
                        Else
                            Parámetros = Parámetros & FiltroSql.Unir & ParámetrosTemp
                        End If
                    End If
                    '
                    objRetorno.Parámetros.Where = FiltroSql.Where & EstructuraGlobal.SucursalDeTrabajo.Código & FiltroSql.CerrarComillas
                    ' The branch condition always comes first; the user's filter is appended only
                    ' when it is non-empty, which it is after the supplier clause.
                    If Not Parámetros = Constantes.ValorCadenaNula Then objRetorno.Parámetros.Where = objRetorno.Parámetros.Where & FiltroSql.Unir & Parámetros & FiltroSql.Abrir2
                    '
                    objRetorno.ConsultaSql = ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(Nothing)
                    '
                    objRetorno.ConsultaInicial = FiltroSql.Where & CódigoSql & FiltroSql.CamposSeparador & Constantes.EstatusActivo & FiltroSql.CerrarComillas & FiltroSql.Unir & FiltroSql.SoloSucursal & EstructuraGlobal.SucursalDeTrabajo.Código & FiltroSql.Abrir & FiltroSql.FuncionDeCampo & ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Campos.Fechas.FechaCaptura & FiltroSql.Unir & FiltroSql.Mayor & Comillas & Format(ctrDelFecha.Value, Constantes.FormatoServidor6) & FiltroSql.Abrir2
                    '
                    Modificado = False
                    '
                    DesbloquearControles(True)
                    ' Controls are unlocked and the progress indicator is cleared before
                    ' DialogResult is set, because on a form shown with ShowDialog, setting
                    ' DialogResult closes it.
                    ChangeProgresoControl(False, True)
                    ChangeNotificación(Constantes.MensajeListo)
                    '
                    Cursor = Cursors.Default
                    '
                    DialogResult = Windows.Forms.DialogResult.Yes
                Case sender Is ctrCancelar
                    ' Cancel returns without touching objRetorno.
                    DialogResult = Windows.Forms.DialogResult.Cancel
                Case sender Is ctrDía
                    ' The start is set before the end, so the MinDate it raises is always at or
                    ' before the end value assigned next.
                    ctrDelFecha.Value = Now
                    ctrAlFecha.Value = Now
                Case sender Is ctrSemana
                    Dim Fecha As Date = Now

                    ' Walks back one day at a time to the most recent Monday, keeping the current
                    ' time of day; on a Thursday this takes three steps, and on a Monday none.
                    While Not Fecha.DayOfWeek = DayOfWeek.Monday
                        Fecha = Fecha.AddDays(-1)
                    End While
                    ctrDelFecha.Value = Fecha
                    ctrAlFecha.Value = Now
                Case sender Is ctrMes
                    ' Month to date: from day 1 of the current month until now.
                    ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                    ctrAlFecha.Value = Now
                Case sender Is ctrAño
                    ' Year to date, the same range Load sets by default.
                    ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                    ctrAlFecha.Value = Now
            End Select
        End If
    End Sub
End Class
End Namespace
