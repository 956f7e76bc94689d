' Dialog that gathers report filters for one inventory article: an article code chosen through the
' article search, a date range and a status list. Everything is written into objRetorno when the
' user accepts. Load sets permissions and default dates (January 1 of the current year to now),
' and adds a single pre-checked status item before disabling the status control. Every edit runs
' through ctrSubcontroles_ValueChanged, which keeps the end date on or after the start date and
' enables Accept only while an article code is present. Accept builds the range strings, dates,
' Where text and query and returns DialogResult.Yes, while Cancel returns DialogResult.Cancel.
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Database.Enumeraciones

Namespace Filtros.Gerenciales.Inventarios
Public Class Auxiliar
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm
    ''' <summary>
    ''' Result handed back to the caller; only the Accept branch of ctrAceptar_Click fills it, so
    ''' its fields are meaningful only after the dialog ends with DialogResult.Yes.
    ''' </summary>
    Public objRetorno As New ZenriTor.JALRINIX.Módulos.Aplicaciones.FiltrosReturn
    Public Sub New()
        InitializeComponent()
        InicializaControles()
        ctrDelRegistro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Recursos.Buscar, 12, 12)
    End Sub
    Private Sub Auxiliar_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor = System.Windows.Forms.Cursors.WaitCursor

        AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Each flag negates a membership test: an action is allowed unless the user's action
        ' parameters for ClaveAutorizada contain the matching add, edit or delete constant.
        CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroAgregar)
        CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroEditar)
        CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroEliminar)

        ' The work area and button bar are registered in ControlesABloquear; the Accept branch
        ' calls BloquearControles and DesbloquearControles around building the filter.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ctrNombreDelRegistro.Text = ""

        ' Setting the start date raises ValueChanged, which moves ctrAlFecha.MinDate to January 1,
        ' so the end date set next must fall on or after it.
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ctrAlFecha.Value = Now
        '
        Dim objAccion As New DevComponents.DotNetBar.ButtonItem

        objAccion.AutoCheckOnClick = True
        objAccion.AutoCollapseOnClick = False
        ' The Tag uses the 'filter|display' form that ctrEstatusItemChecked splits on '|', with
        ' the same active constant on both sides.
        objAccion.Text = "Estatus &" & JALRINIX.Módulos.Constantes.EstatusActivo & "(s)"
        objAccion.Tag = JALRINIX.Módulos.Constantes.EstatusActivo & "|" & JALRINIX.Módulos.Constantes.EstatusActivo
        objAccion.Checked = True
        AddHandler objAccion.CheckedChanged, AddressOf ctrEstatusItemChecked
        ctrEstatus.SubItems.Add(objAccion)
        ctrEstatus.Refresh()

        ' Called directly so ctrEstatus gets its Tag and caption before it is disabled; with the
        ' one checked item, the Tag becomes the active constant and the caption becomes '&', the
        ' constant, then '(s)'.
        ctrEstatusItemChecked(objAccion, EventArgs.Empty)
        ctrEstatus.Enabled = False
        Show()
        Refresh()
    End Sub
    Private Sub Auxiliar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeListoParaComenzar)

        Cursor = System.Windows.Forms.Cursors.Default
        ' Accept starts disabled whatever the Load-time change calls left, and waits for an
        ' article code.
        ctrAceptar.Enabled = False
        ctrDelRegistro.Focus()
    End Sub
    Private Sub Auxiliar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            ' Enter is consumed and acts per field: an empty article box opens the search, a
            ' filled one or the start date moves focus forward, and the end date wraps focus back
            ' to the article box.
            Select Case True
                Case ActiveControl Is ctrDelRegistro
                    If ctrDelRegistro.Text = "" Then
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
    Private Sub Auxiliar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F6 opens the search only while the article box has focus; SuppressKeyPress keeps the
            ' key from reaching the control.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                Select Case True
                    Case ActiveControl Is ctrDelRegistro
                        ctrDelRegistro.PerformButtonCustomClick()
                End Select
        End Select
    End Sub
    Private Sub AlCerrarLaAplicación(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub AlCambiarProcesoDeAcceso() Handles Me.DatabaseActionChanged

    End Sub
    Private Sub ctrToolItemChangeAction(psNewAction As String) Handles Me.ToolBarItemActionChange

    End Sub
    ''' <summary>
    ''' Accept mirrors Save and Cancel mirrors Close, while New, Edit, Delete, Search and Print are
    ''' forced off whenever the item is hidden, whatever flag is passed.
    ''' </summary>
    Private Sub ActivaBarraDeHerramientas(Optional ByVal pbGrabar As Boolean = True,
                                          Optional ByVal pbCerrar As Boolean = True,
                                          Optional ByVal pbAgregar As Boolean = True,
                                          Optional ByVal pbModificar As Boolean = True,
                                          Optional ByVal pbEliminar As Boolean = True,
                                          Optional ByVal pbConsultar As Boolean = True,
                                          Optional ByVal pbImprimir As Boolean = True)
        'Controles de Operación
        ctrToolItemSave.Enabled = pbGrabar
        ctrAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = pbCerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        'Controles de Acceso
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, pbAgregar)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, pbModificar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, pbEliminar)
        'Herramientas
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, pbConsultar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, pbImprimir)
    End Sub
    Private Sub ctrDelRegistro_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrDelRegistro.ButtonCustomClick
        ' sender is late-bound, so ButtonCustom, Text and RegistroSeleccionado are resolved at run
        ' time on the article box.
        If Not sender.ButtonCustom.Visible Then Exit Sub

        Dim ctrRegistro As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
        ' Searches the INVART application with no SQL modifier; a Nothing result or an empty code
        ' leaves the box unchanged.
        ctrRegistro = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.INVART, ModificadoresSqlEnum.NINGUNO, "", 0, "", False)
        If ctrRegistro IsNot Nothing AndAlso ctrRegistro.Código <> "" Then
            ' Setting Text raises TextChanged, whose handler clears the Tag and the name label, so
            ' the name is assigned afterwards to survive.
            sender.Text = ctrRegistro.Código
            sender.RegistroSeleccionado = ctrRegistro
            ctrNombreDelRegistro.Text = ctrRegistro.Nombre
            ' With the code now filled in, the simulated Enter tabs to the next field instead of
            ' reopening the search.
            Auxiliar_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
        End If
    End Sub
    Private Sub ctrEstatusItemChecked(sender As Object, e As EventArgs)
        Dim vsFiltro As String = ""
        Dim vsValue As String = ""
        ' The first checked item supplies filter and display text from its Tag, and each later
        ' checked item's filter part is appended to both. Example: Tags 'A|a' and 'B|b', both
        ' checked, give filter 'A,B' and caption '&A,B(s)'.
        For Each objMenú As DevComponents.DotNetBar.ButtonItem In ctrEstatus.SubItems
            If objMenú.Checked Then
                If vsValue = "" Then
                    vsFiltro = objMenú.Tag.ToString.Split("|")(0)
                    vsValue = objMenú.Tag.ToString.Split("|")(1)
                Else
                    vsValue = vsFiltro
                    vsFiltro = vsFiltro & "," & objMenú.Tag.ToString.Split("|")(0)
                    vsValue = vsValue & "," & objMenú.Tag.ToString.Split("|")(0)
                End If
            End If
        Next
        ctrEstatus.Tag = vsFiltro
        If vsValue = "" Then vsValue = "TODOS"
        ctrEstatus.Text = "&" & vsValue & "(s)"
        ' Routed through the common change handler so a status change also marks the form modified
        ' and re-evaluates Accept.
        ctrSubcontroles_ValueChanged(ctrEstatus, EventArgs.Empty)
    End Sub
    Private Sub ctrSubcontrolesEnFoco_GotFocus(sender As Object, e As EventArgs) Handles ctrDelRegistro.GotFocus, ctrAlFecha.GotFocus, ctrDelFecha.GotFocus, ctrEstatus.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ' Shows the current length, the rCaracteresDisponibles text, then MaxLength; only text
            ' boxes take part.
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & rCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ' Layout is recalculated only when the panel's visibility actually changes.
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub
    Private Sub ctrSubcontrolesEnFoco_LostFocus(sender As Object, e As EventArgs) Handles ctrDelRegistro.LostFocus, ctrAlFecha.LostFocus, ctrDelFecha.LostFocus, ctrEstatus.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub
    Private Sub ctrSubcontroles_ValueChanged(sender As Object, e As EventArgs) Handles ctrDelRegistro.TextChanged, ctrAlFecha.ValueChanged, ctrDelFecha.ValueChanged
        ' Disabled senders are ignored.
        If Not sender.Enabled Then Exit Sub

        Modificado = True

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & rCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
        End If

        ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeListoParaComenzar)

        Select Case True
            Case sender Is ctrDelRegistro
                ' Any edit to the code clears the Tag and the looked-up name, so a hand-typed code
                ' is returned without a name.
                ctrDelRegistro.Tag = ""
                ctrNombreDelRegistro.Text = ""
            Case sender Is ctrDelFecha
                ' Keeps the end date from being set before the start date.
                ctrAlFecha.MinDate = ctrDelFecha.Value
        End Select
        ' Accept depends only on a non-empty article code; dates and status are not checked.
        ctrAceptar.Enabled = ctrDelRegistro.Text <> ""
    End Sub
    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click, ctrDía.Click, ctrSemana.Click, ctrMes.Click, ctrAño.Click
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is ctrAceptar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeGrabandoInformación)
                Refresh()
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                'Inicio del Proceso de Grabar los Datos Editados
                Dim vsNombre As String = ""
                ' The initial and final ranges are identical because only one article is chosen:
                ' the code alone, or 'code - name' when the name came from the search.
                If ctrNombreDelRegistro.Text = "" Then
                    objRetorno.RegistroInicial = ctrDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text
                Else
                    objRetorno.RegistroInicial = ctrDelRegistro.Text & " - " & ctrNombreDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text & " - " & ctrNombreDelRegistro.Text
                End If

                ' From here on vsNombre holds the article text, so the date text is joined to it
                ' with rPY.
                vsNombre = "Del Registro: " & ctrDelRegistro.Text

                ' Dates are passed as dd/MM/yyyy text, while the descriptive text uses d-MMM-yy.
                objRetorno.FechaInicial = ctrDelFecha.Value.ToString("dd/MM/yyyy")
                objRetorno.FechaFinal = ctrAlFecha.Value.ToString("dd/MM/yyyy")

                If vsNombre = "" Then
                    vsNombre = "De Fecha: " & Format(ctrDelFecha.Value, "d-MMM-yy") & " Al Fecha: " & Format(ctrAlFecha.Value, "d-MMM-yy")
                Else
                    vsNombre = vsNombre & rPY & "De Fecha: " & Format(ctrDelFecha.Value, "d-MMM-yy") & " Al Fecha: " & Format(ctrAlFecha.Value, "d-MMM-yy")
                End If

                Dim vsFilterKilled As String = ""
                ' Turns the comma list in ctrEstatus.Tag into trimmed equality terms joined by OR.
                ' Example: Tag 'A, B' gives rCampoEstatus = 'A' OR rCampoEstatus = 'B', then ')'.
                ' An empty Tag still yields one term comparing to an empty string.
                For Each vsItem As String In ctrEstatus.Tag.ToString.Split(",")
                    vsItem = vsItem.Trim
                    If vsFilterKilled = "" Then
                        vsFilterKilled = GeneralForm.rCampoEstatus & " = '" & vsItem & "'"
                    Else
                        vsFilterKilled = vsFilterKilled & " OR " & GeneralForm.rCampoEstatus & " = '" & vsItem & "'"
                    End If
                Next
                If vsFilterKilled <> "" Then
                    vsFilterKilled = vsFilterKilled & ")"
                    If vsNombre = "" Then
                        vsNombre = vsFilterKilled
                    Else
                        vsNombre = vsNombre & rY & vsFilterKilled
                    End If
                End If

                objRetorno.Parámetros.Where = rN
                ' Where starts from rN; because vsNombre is non-empty here, it gets ' AND ', the
                ' combined text and a closing parenthesis.
                If vsNombre <> "" Then objRetorno.Parámetros.Where = objRetorno.Parámetros.Where & " AND " & vsNombre & ")"

                objRetorno.Parámetros.GroupBy = rN
                objRetorno.Parámetros.OrderBy = rN

                ' The query is the report select from the document line records, called with
                ' Nothing; GroupBy and OrderBy stay at rN.
                objRetorno.ConsultaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Nothing)

                objRetorno.IncluirNúmerosDeSerie = ctrIncluirSeries.Value

                Modificado = False
                DesbloquearControles(True)
                ChangeProgresoControl(False, True)
                ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeListoParaComenzar)
                Cursor = System.Windows.Forms.Cursors.Default

                ' Setting DialogResult on a modal form closes it, and Yes tells the caller that
                ' objRetorno is filled.
                DialogResult = System.Windows.Forms.DialogResult.Yes
                'Fin del Proceso de Grabar los Datos Editados
            Case sender Is ctrCancelar
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            Case sender Is ctrDía
                ctrDelFecha.Value = Now
                ctrAlFecha.Value = Now
            Case sender Is ctrSemana
                Dim vdFechaPuntero As Date = Now
                ' Steps back one day at a time to Monday and stays on today when today is Monday.
                ' Example: from a Thursday it steps back three days.
                Do Until vdFechaPuntero.DayOfWeek = System.DayOfWeek.Monday
                    vdFechaPuntero = vdFechaPuntero.AddDays(-1)
                Loop
                ctrDelFecha.Value = vdFechaPuntero
                ctrAlFecha.Value = Now
            Case sender Is ctrMes
                ' The start date is set first, so the MinDate update from ValueChanged already
                ' allows an end date of now.
                ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                ctrAlFecha.Value = Now
            Case sender Is ctrAño
                ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                ctrAlFecha.Value = Now
        End Select
    End Sub
End Class
End Namespace
