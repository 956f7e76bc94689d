' Lets the user pick one bank account, a date range and a status, and turns that choice into the
' report filters and queries stored in objRetorno. The account box either opens a lookup dialog
' or, when text was typed, runs a background lookup by code or name. That lookup selects the
' single exact match or lists the results for choosing. Field changes funnel into
' Cambiar_TextChanged, which keeps the end date from preceding the start and enables Aceptar only
' once an account is selected and a status is set. Aceptar builds the WHERE text, the ordering and
' an opening-sum query, then closes the form with DialogResult.Yes.
Imports System.ComponentModel
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos


Namespace Filtros.Bancos
Public Class Auxiliar : Inherits CatalogForm
    Sub New()
        InitializeComponent()
        InicializaControles()

        ' Shrinks the magnifier image to 12×12 so it fits the account box's custom button, which
        ' starts the search handled by BuscarClientes.
        ctrDelRegistro.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.lupax16, 12, 12)
    End Sub

    ''' <summary>
    ''' Filled by Aceptar just before DialogResult.Yes; holds the account labels, the date strings,
    ''' the Where/OrderBy parameters and the two SQL texts for whoever opened the dialog.
    ''' </summary>
    Public objRetorno As New FiltrosReturn

#Region "Métodos del formulario"
    Private Sub ChecarPermisos(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        ' Each Can* flag is True when the user's action parameters for ClaveAutorizada do not
        ' contain the matching constant; the parameter lookup is repeated once per flag.
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(Me.ctrButtonsBar)

        ctrNombreDelRegistro.Text = "(Ninguno)"

        ' Default range runs from January 1 of the current year to now, the same range the Año
        ' button sets.
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ctrAlFecha.Value = Now

        ' The only status option is built in code. Its Tag packs 'code|label', which
        ' ctrEstatus_CheckedChanged splits. It is checked before the handler is attached, so the
        ' explicit call below is what first fills ctrEstatus.Tag and its caption.
        Dim btnItemEstatusActivo As New DevComponents.DotNetBar.ButtonItem : btnItemEstatusActivo.AutoCheckOnClick = True
        btnItemEstatusActivo.AutoCollapseOnClick = False
        btnItemEstatusActivo.Text = "Estatus [" & Constantes.EstatusActivo & "]"
        btnItemEstatusActivo.Tag = Constantes.EstatusActivo & "|Activos"
        btnItemEstatusActivo.Checked = True
        AddHandler btnItemEstatusActivo.CheckedChanged, AddressOf ctrEstatus_CheckedChanged
        ctrEstatus.SubItems.Add(btnItemEstatusActivo)
        ctrEstatus.Refresh() : ctrEstatus_CheckedChanged(btnItemEstatusActivo, System.EventArgs.Empty)
        ' Disabled after being filled, so the single active status stays fixed for this report and
        ' the user cannot uncheck it.
        ctrEstatus.Enabled = False

        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Runs once the form is visible; Aceptar starts disabled until Cambiar_TextChanged finds both
    ''' an account and a status.
    ''' </summary>
    Private Sub ActivarControles(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ChangeNotificación("Bienvenido")
        Me.Cursor = Cursors.Default
        ctrAceptar.Enabled = False
        ctrDelRegistro.Focus()
    End Sub

    ''' <summary>
    ''' Enter-key routing. On an empty account ('(Ninguno)') it opens the search. With an account it
    ''' revalidates and tabs on. From the start date it tabs, and from the end date focus wraps back
    ''' to the account box.
    ''' </summary>
    Private Sub ctrInformationItemTítulo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrDelRegistro
                    If ctrDelRegistro.Text = "(Ninguno)" Then
                        ctrDelRegistro.PerformButtonCustomClick()
                    Else
                        ' Passes ctrDelFecha rather than the account box so only MinDate and
                        ' Aceptar's state are recomputed; using ctrDelRegistro as sender would
                        ' wipe the displayed name and tag.
                        Cambiar_TextChanged(ctrDelFecha, System.EventArgs.Empty)
                        ProcessTabKey(True)
                    End If

                Case ActiveControl Is ctrDelFecha : ProcessTabKey(True)

                Case ActiveControl Is ctrAlFecha : ctrDelRegistro.Focus()

            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 on the account box opens the same search as its custom button.
    ''' </summary>
    Private Sub OnKeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                Select Case True
                    Case ActiveControl Is ctrDelRegistro : ctrDelRegistro.PerformButtonCustomClick()

                End Select
        End Select
    End Sub
#End Region

#Region "Métodos del control de búsqueda"
    Private Sub CerrarVentana(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub ActualizarMenú() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub CambiarOpciónesVisibles(ByVal Título As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Enables toolbar buttons from the arguments. A hidden tool item is forced off whatever its
    ''' argument, and Aceptar/Cancelar mirror the Save/Close states.
    ''' </summary>
    Private Sub CambiarOpciónesHabilitadas(Optional ByVal Guardar As Boolean = True,
                                           Optional ByVal CancelarCerrar As Boolean = True,
                                           Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True,
                                           Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True,
                                           Optional ByVal Imprimir As Boolean = True)
        ' Botones ubicados en la barra de herramientas
        ctrToolItemSave.Enabled = Guardar
        ctrAceptar.Enabled = ctrToolItemSave.Enabled : ctrToolItemClose.Enabled = CancelarCerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub
#End Region

#Region "Métodos de busqueda"
    ''' <summary>
    ''' Works in two modes. With '(Ninguno)' in the box it opens the lookup dialog over BANCTA
    ''' accounts. With typed text it locks the form and asks the background worker to fetch matches,
    ''' which RunWorkerCompleted then handles.
    ''' </summary>
    Private Sub BuscarClientes(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrDelRegistro.ButtonCustomClick
        ' sender is used late-bound here (ButtonCustom, Text, Tag, RegistroSeleccionado), so it
        ' has to be the account search box.
        If Not sender.ButtonCustom.Enabled Then Exit Sub
        If ctrDelRegistro.Text = "(Ninguno)" Then
            Dim Elemento As New ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Registro
            Elemento = BuscarRegistro(Me, AplicacionesEnum.BANCTA, ModificadoresSqlEnum.Igual, "Clave", 0, "(Ninguno)", False)
            If Elemento IsNot Nothing Then
                ' A lookup that returns the '(Ninguno)' sentinel counts as no choice. A real pick
                ' fills the code, name and selection, then simulates Enter to move on to the
                ' dates.
                If Not Elemento.Código = "(Ninguno)" Then
                    sender.Text = Elemento.Código
                    sender.Tag = Elemento
                    ctrNombreDelRegistro.Text = Elemento.Nombre
                    sender.RegistroSeleccionado = Elemento
                    ctrInformationItemTítulo_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(13)))
                End If
            End If
        Else
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Me.Refresh()
            Dim arguments As Argumentos = Nothing
            arguments = New Argumentos With {.Operación = OperacionesEnum.GetRegistro}

            If arguments IsNot Nothing Then
                ' A second request while a lookup is still running is dropped; the controls stay
                ' locked until the running one completes.
                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(arguments)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reached from the control's event and from RunWorkerCompleted after an exact match. With a
    ''' real selection it writes the code into the box and shows the name. Otherwise it resets the
    ''' box to '(Ninguno)' and keeps focus there.
    ''' </summary>
    Private Sub ctrSearchTextBoxX_RegistroChanged(ByVal sender As Object, ByVal sNuevoRegistro As Object) Handles ctrDelRegistro.RegistroChanged
        If sender Is ctrDelRegistro Then
            If Not sender.Enabled Then Exit Sub
            If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Código <> "(Ninguno)" Then
                If ctrDelRegistro.Text <> ctrDelRegistro.RegistroSeleccionado.Código Then
                    ' Disabling first makes Cambiar_TextChanged exit at its Enabled check, so
                    ' writing Text here does not clear the name and tag it would otherwise reset.
                    ctrDelRegistro.Enabled = False
                    ctrDelRegistro.Text = ctrDelRegistro.RegistroSeleccionado.Código
                    ctrDelRegistro.RegistroSeleccionado = sNuevoRegistro
                    ctrDelRegistro.Enabled = True
                End If
                ctrNombreDelRegistro.Text = ctrDelRegistro.RegistroSeleccionado.Nombre
                ctrDelFecha.Focus()
            Else
                ' The box is enabled here, so when the text actually changes this assignment runs
                ' Cambiar_TextChanged, which also resets the shown name to '(Ninguno)'.
                ctrDelRegistro.Text = "(Ninguno)"
                ctrDelRegistro.Focus()
            End If

            Cambiar_TextChanged(ctrDelFecha, System.EventArgs.Empty)

            ChangeNotificación("Bienvenido")
        End If
        ' Runs for senders other than ctrDelRegistro, whose case recalculated Aceptar's state
        ' above, so Aceptar's state is always recalculated.
        sender.Activo = True
        If sender IsNot ctrDelRegistro Then Cambiar_TextChanged(sender, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The control's own request to start a search goes through the same button handler.
    ''' </summary>
    Private Sub ctrSearchTextBoxX_IniciarBúsqueda(ByVal sender As Object) Handles ctrDelRegistro.IniciarBúsqueda
        If sender Is ctrDelRegistro Then
            ctrDelRegistro.PerformButtonCustomClick()
        End If
    End Sub
#End Region

#Region "Métodos de los controles"
    ''' <summary>
    ''' Rebuilds ctrEstatus.Tag from the checked items. With one checked item whose Tag is
    ''' 'X|Activos', Tag becomes 'X' and the caption 'Estatus (Activos)'. With none checked, Tag
    ''' stays '(Ninguno)', the caption reads 'Estatus (Ninguno)' and Aceptar is disabled.
    ''' </summary>
    Private Sub ctrEstatus_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Estatus As String = "(Ninguno)"
        Dim Nombres As String = "(Ninguno)"
        For Each Elemento As DevComponents.DotNetBar.ButtonItem In ctrEstatus.SubItems
            If Elemento.Checked Then
                If Nombres = "(Ninguno)" Then
                    Estatus = Elemento.Tag.ToString.Split(CChar("|"))(0)
                    Nombres = Elemento.Tag.ToString.Split(CChar("|"))(1)
                Else
                    Nombres = Estatus
                    Estatus = Estatus & ", " & Elemento.Tag.ToString.Split(CChar("|"))(0)
                    Nombres = Nombres & ", " & Elemento.Tag.ToString.Split(CChar("|"))(0)
                End If
            End If
        Next
        ' This comma-joined list of codes is what Aceptar later splits into OR clauses.
        ctrEstatus.Tag = Estatus
        If Nombres = "(Ninguno)" Then
            Nombres = "Ninguno"
        End If
        ctrEstatus.Text = "Estatus (" & Nombres & ")"
        Cambiar_TextChanged(ctrEstatus, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Shared by all four fields, but only text boxes show the 'length / MaxLength' counter; 4
    ''' characters in a box with MaxLength 20 reads '4 / 20'. The layout is recalculated only when
    ''' the visibility actually flips.
    ''' </summary>
    Private Sub MostrarRepresentante_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelRegistro.GotFocus, ctrAlFecha.GotFocus, ctrDelFecha.GotFocus, ctrEstatus.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub MostrarRepresentante_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelRegistro.LostFocus, ctrAlFecha.LostFocus, ctrDelFecha.LostFocus, ctrEstatus.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Central change handler, also called directly with a chosen sender to recompute state. Calls
    ''' whose sender is disabled are ignored, which other methods rely on to set Text without side
    ''' effects.
    ''' </summary>
    Private Sub Cambiar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelRegistro.TextChanged, ctrAlFecha.ValueChanged, ctrDelFecha.ValueChanged
        If Not sender.Enabled Then Exit Sub
        Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " & FormatNumber(sender.MaxLength, 0)
        End If
        ChangeNotificación("Bienvenido")

        Select Case True
            Case sender Is ctrDelRegistro
                ' Any edit of the account text drops its tag and the displayed name;
                ' RegistroSeleccionado is left untouched.
                ctrDelRegistro.Tag = "(Ninguno)"
                ctrNombreDelRegistro.Text = "(Ninguno)"

            Case sender Is ctrDelFecha
                ' Keeps the end date from being set earlier than the start date.
                ctrAlFecha.MinDate = ctrDelFecha.Value

        End Select
        ' Aceptar needs a selected account record and a status tag other than the '(Ninguno)'
        ' sentinel.
        ctrAceptar.Enabled = ctrDelRegistro.RegistroSeleccionado IsNot Nothing AndAlso ctrEstatus.Tag IsNot Nothing AndAlso ctrEstatus.Tag <> "(Ninguno)"
    End Sub

    ''' <summary>
    ''' Handles the dialog buttons and the quick-range buttons; each quick range ends at the current
    ''' moment.
    ''' </summary>
    Private Sub Botones_Click(sender As Object, e As System.EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click, ctrDía.Click, ctrSemana.Click, ctrMes.Click, ctrAño.Click
        If Not sender.Enabled Then Exit Sub
        Select Case True
            Case sender Is ctrAceptar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()
                Me.Cursor = Cursors.WaitCursor
                Dim Filtros As String = "(Ninguno)"

                ' The account labels use the plain code when no name is shown, else 'code_a_name'.
                ' Start and end get the same value because only one account is chosen.
                If ctrNombreDelRegistro.Text = "(Ninguno)" Then
                    objRetorno.RegistroInicial = ctrDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text
                Else
                    objRetorno.RegistroInicial = ctrDelRegistro.Text & "_a_" & ctrNombreDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text & "_a_" & ctrNombreDelRegistro.Text
                End If

                ' The account code is escaped with MySqlHelper.EscapeString before being quoted
                ' into the SQL text.
                Filtros = "documentos.Cuenta = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrDelRegistro.Text) & "'"
                ' Dates go out in two forms: as yyyy-MM-dd strings in FechaInicial/FechaFinal and,
                ' below, as yyyy/MM/dd literals inside the filter.
                objRetorno.FechaInicial = ctrDelFecha.Value.ToString("yyyy-MM-dd")
                objRetorno.FechaFinal = ctrAlFecha.Value.ToString("yyyy-MM-dd")
                If Filtros = "(Ninguno)" Then
                    Filtros = "documentos.Fecha BETWEEN '" &
                        Format(ctrDelFecha.Value, "yyyy/MM/dd") & "' AND '" &
                        Format(ctrAlFecha.Value, "yyyy/MM/dd") & " 23:59:59'"
                Else
                    ' The end literal gets ' 23:59:59' so documents timed during the last day
                    ' still fall inside BETWEEN; the start literal stays at midnight.
                    Filtros = Filtros & " AND documentos.Fecha BETWEEN '" &
                        Format(ctrDelFecha.Value, "yyyy/MM/dd") & "' AND '" &
                        Format(ctrAlFecha.Value, "yyyy/MM/dd") & " 23:59:59'"
                End If

                ' Splits the comma list from ctrEstatus_CheckedChanged into a parenthesised OR
                ' group. Tag 'X, Y' gives (documentos.Estatus = 'X' OR documentos.Estatus = 'Y'),
                ' which is ANDed onto the account and date filter.
                Dim Situaciones As String = "(Ninguno)"
                For Each value As String In ctrEstatus.Tag.ToString.Split(CChar(",")) ' Estatus seleccionados para filtrar
                    Dim item As String = value
                    item = item.Trim ' Eliminar los espacios que se hayan podido quedar
                    If Situaciones = "(Ninguno)" Then ' Primer estatus
                        Situaciones = "(documentos.Estatus = '" & item & "'"
                    Else ' Segundo estatus y sucesivos
                        Situaciones = Situaciones & " OR documentos.Estatus = '" & item & "'"
                    End If
                Next

                If Situaciones <> "(Ninguno)" Then
                    Situaciones = Situaciones & ")"
                    If Filtros = "(Ninguno)" Then
                        Filtros = Situaciones
                    Else
                        Filtros = Filtros & " AND " & Situaciones
                    End If
                End If

                '---------------------------------------------------------------------------------------
                ' Generación de los parámetros para Stimulsoft Report
                '---------------------------------------------------------------------------------------
                objRetorno.Parámetros.Where = "documentos.Sucursal = '" & EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                ' The Where always starts with the working-branch condition; the user filters are
                ' wrapped in parentheses and ANDed on after it.
                If Filtros <> "(Ninguno)" Then
                    objRetorno.Parámetros.Where = objRetorno.Parámetros.Where & " AND (" & Filtros & ")"
                End If
                objRetorno.Parámetros.OrderBy = "documentos.Fecha"

                ' Consulta SQL
                objRetorno.ConsultaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Nothing)

                ' Sums Importe over active documents of the same account and branch dated strictly
                ' before the start date, giving the total that precedes the reported range.
                objRetorno.ConsultaInicial = "SELECT SUM(documentos.Importe) FROM documentos WHERE documentos.Cuenta = '" &
                    MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrDelRegistro.Text) & "' AND documentos.Estatus = '" & Constantes.EstatusActivo &
                    "' AND documentos.Sucursal = '" &
                    EstructuraGlobal.SucursalDeTrabajo.Código & "' AND documentos.Fecha < '" &
                    Format(ctrDelFecha.Value, "yyyy/MM/dd") & "'"


                ' Setting DialogResult on a modal form closes it; Yes tells the caller that
                ' objRetorno has been filled.
                Modificado = False

                DesbloquearControles(True)
                ChangeProgresoControl(False, True)
                ChangeNotificación("Bienvenido")
                Me.Cursor = Cursors.Default
                DialogResult = DialogResult.Yes

            Case sender Is ctrCancelar
                DialogResult = DialogResult.Cancel

            Case sender Is ctrDía
                ctrDelFecha.Value = Now
                ctrAlFecha.Value = Now

            Case sender Is ctrSemana
                ' Steps back one day at a time to Monday: from a Thursday that is 3 days, from a
                ' Sunday 6, and on a Monday none.
                Dim añoNew As Date = Now
                Do While añoNew.DayOfWeek <> DayOfWeek.Monday
                    añoNew = añoNew.AddDays(-1)
                Loop
                ctrDelFecha.Value = añoNew
                ctrAlFecha.Value = Now

            Case sender Is ctrMes
                ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                ctrAlFecha.Value = Now

            Case sender Is ctrAño
                ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                ctrAlFecha.Value = Now

        End Select
    End Sub
#End Region

#Region "Métodos de trabajo"
    ''' <summary>
    ''' Runs on the worker thread. The only handled operation looks up accounts whose code equals
    ''' the typed text or whose name contains it, ordered by code.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim arguments As Argumentos = CType(e.Argument, Argumentos)
        Try
            Select Case arguments.Operación
                Case OperacionesEnum.GetRegistro
                    Dim Cuenta As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrDelRegistro.Text)
                    arguments.Resultado = New Cuentas.Colección
                    arguments.Resultado.GetRegistro(New ZenriTor.Core.Database.Parámetros With {
                        .Where = "bcta_cod = '" & Cuenta & "' OR bcta_nom LIKE '%" & Cuenta & "%'",
                        .OrderBy = "bcta_cod"})

            End Select

            ' Failures are not rethrown. The exception is packed into the same Argumentos so
            ' RunWorkerCompleted can branch on OperaciónCorrecta and HasExcepción.
            arguments.OperaciónCorrecta = True
            e.Result = arguments
        Catch ex As Exception
            arguments.Excepción = ex
            arguments.HasExcepción = True
            arguments.OperaciónCorrecta = False
            e.Result = arguments
        End Try
    End Sub

    ''' <summary>
    ''' Back on the UI thread it unlocks the form. It then either selects a single exact code match
    ''' or lists the results in the account box's picker. Errors also unlock the form and show a
    ''' message, using the MySqlException overload for database errors.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim arguments As Argumentos = CType(e.Result, Argumentos)

        If arguments.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case arguments.Operación
                Case OperacionesEnum.GetRegistro

                    If ctrDelRegistro.Text.Length > 0 Then
                        ' Selection is automatic only when exactly one row came back and its code
                        ' equals the text exactly. If '01' matches only account '01' it is
                        ' selected; matching both '01' and '010' shows the list.
                        If arguments.Resultado IsNot Nothing AndAlso arguments.Resultado.Cantidad = 1 AndAlso arguments.Resultado(0).Código = ctrDelRegistro.Text Then
                            ctrDelRegistro.RegistroSeleccionado = arguments.Resultado(0)
                            ' Reuses the change handler to show the name and move focus to the
                            ' start date.
                            ctrSearchTextBoxX_RegistroChanged(ctrDelRegistro, ctrDelRegistro.RegistroSeleccionado)
                        Else
                            ctrDelRegistro.MostrarRegistros(arguments.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                        End If
                    ElseIf arguments.Resultado IsNot Nothing Then
                        ctrDelRegistro.MostrarRegistros(arguments.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                    End If
            End Select
        ElseIf arguments.HasExcepción Then
            If TypeOf arguments.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación("Bienvenido")
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                ShowErrorMessage(CType(arguments.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True,
                                 MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Error", True, Nothing, 0)
            Else
                ChangeNotificación("Bienvenido")
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Me.Cursor = System.Windows.Forms.Cursors.Default
                ShowErrorMessage(arguments.Excepción, Me, Constantes.MensajeErrorInesperado, True,
                                 MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Error", True, Nothing, 0)
            End If
        End If


        ' For a delete operation the form records DatabaseAcciónEnum.Elimino and closes, whichever
        ' result branch ran above.
        If arguments.Operación = OperacionesEnum.Eliminar Then
            ' Debo de cerrar el formulario si se elimino el registro
            DatabaseAcción = DatabaseAcciónEnum.Elimino
            Me.Close()
        End If
    End Sub
#End Region

End Class
End Namespace
