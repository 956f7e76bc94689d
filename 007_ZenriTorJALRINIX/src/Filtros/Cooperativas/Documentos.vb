' Implements a modal filter dialog in which the user picks a fisher record and a date range, then
' hands both back to the caller in objRetorno. Load sets permissions and default dates, and Shown
' runs a background load cycle that either unlocks the form or closes it on failure. The search
' button, the Enter and F6 keys and the text and date change handlers keep the code box, the name
' label and the date limits consistent. Accepting builds display strings and a SQL condition
' fragment, then closes the dialog with DialogResult.Yes.
Imports System.Globalization
Imports DevComponents.DotNetBar
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.Editors
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Cooperativas
Imports ZenriTor.Core.Database
Imports Aplicaciones = ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Filtros.Cooperativas
Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm
    ''' <summary>
    ''' Filled only when the dialog is accepted; the caller reads it after the form returns
    ''' DialogResult.Yes.
    ''' </summary>
    Public objRetorno As New JALRINIX.Módulos.Aplicaciones.FiltrosReturn

#Region "Constructor"

    Sub New()
        Call InitializeComponent()
        Call InicializaControles()

        ' The search button icon is scaled to 12x12 so it fits inside the custom button of the
        ' code box.
        Dim srcImage As Image = My.Resources.Cerrar
        Me.ctrDelRegistro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(srcImage, 12, 12)
    End Sub

#End Region

#Region "Variables globales"

#End Region

#Region "Controles"
#Region "Formulario"
    Private Sub Formulario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        ' Each Can* flag is True only when the user's action parameters for ClaveAutorizada do not
        ' contain the matching add, edit or delete parameter.
        AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ' These containers are the ones disabled by BloquearControles and re-enabled by
        ' DesbloquearControles during the background cycle and while accepting.
        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(Me.ctrButtonsBar)

        Me.ctrNombreDelRegistro.Text = "(Ninguno)"
        ' The default range runs from January 1 of the current year to the current moment, the
        ' same range the year button sets.
        Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        Me.ctrAlFecha.Value = Now
        Call Me.Show()
        Call Me.Refresh()
    End Sub

    ''' <summary>
    ''' Locks the form and starts the load operation; RunWorkerCompleted decides whether the form
    ''' stays open.
    ''' </summary>
    Private Sub Formulario_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Call BloquearControles()
        Call Me.ChangeProgresoControl()
        Call Me.ChangeNotificación(MensajeCargandoInformación)
        Call Me.Refresh()

        Dim objOperaciones As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' RunWorkerAsync throws if the worker is already running, so a second start is skipped.
        If Me.ctrBackgroundWorker.IsBusy = False Then
            Call Me.ctrBackgroundWorker.RunWorkerAsync(objOperaciones)
        End If
    End Sub

    ''' <summary>
    ''' Enter advances focus from the code box and the start date, and moves from the end date back
    ''' to the start date, so the fields cycle instead of leaving the form.
    ''' </summary>
    Private Sub Formulario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ctrDelRegistro Is Me.ActiveControl
                    Call Me.ProcessTabKey(True)
                Case Me.ctrDelFecha Is Me.ActiveControl
                    Call Me.ProcessTabKey(True)
                Case Me.ctrAlFecha Is Me.ActiveControl
                    Me.ctrDelFecha.Focus()
            End Select
        End If
    End Sub

    Private Sub Formulario_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F6 opens the record search only when the code box has focus, by raising its custom
            ' button click.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                Select Case True
                    Case Me.ctrDelRegistro Is Me.ActiveControl
                        Me.ctrDelRegistro.PerformButtonCustomClick()
                End Select
        End Select
    End Sub
#End Region

    Private Sub Formulario_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub CatalogForm_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub CatalogForm_ToolBarItemActionChange(action As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Save is mirrored on ctrAceptar and Close on ctrCancelar; the remaining items are enabled
    ''' only when they are visible and their argument is True, so a hidden item always stays
    ''' disabled.
    ''' </summary>
    Private Overloads Sub SM_Button_Toolbar_Disponibilitys(Optional ByVal Save As Boolean = True,
           Optional ByVal Close As Boolean = True, Optional ByVal [New] As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True,
           Optional ByVal [Search] As Boolean = True, Optional ByVal Print As Boolean = True)

        Me.ctrToolItemSave.Enabled = Save
        Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = Close
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, [New] = True)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, Edit = True)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, Delete = True)

        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, [Search] = True)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, [Print] = True)

    End Sub
#Region "Buscar"
    Private Sub ctrDelRegistro_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrDelRegistro.ButtonCustomClick
        ' Activo is read late-bound from the sender, and the search runs only for the code box
        ' itself.
        If sender.Activo AndAlso sender Is Me.ctrDelRegistro Then
            Dim drTmp As New Database.Módulos.Cooperativas.Pescadores.Registro
            drTmp = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.COOPES, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.QuotedLike,
                                             "Cooperativas-Pescadores", 0, "(Ninguno)", False)
            If drTmp IsNot Nothing Then
                ' A search that returns the "(Ninguno)" placeholder code is treated like no
                ' selection and leaves the fields unchanged.
                If drTmp.Código <> "(Ninguno)" Then
                    ' Text is assigned before the name label because the TextChanged handler can
                    ' reset the label to "(Ninguno)"; setting the name afterwards keeps it.
                    sender.Text = drTmp.Código
                    sender.RegistroSeleccionado = drTmp
                    Me.ctrNombreDelRegistro.Text = drTmp.Nombre
                    ' Simulates Enter so focus moves on to the start date once a record is chosen.
                    Call Me.Formulario_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                End If
            End If
        End If
    End Sub

    Private Sub ctrDelRegistro_GotFocus(sender As Object, e As EventArgs) Handles ctrDelRegistro.GotFocus, ctrDelFecha.GotFocus, ctrAlFecha.GotFocus
        ' The "used of maximum" character counter applies only to text boxes; the date pickers
        ' raise this event too but show nothing.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + " de " + FormatNumber(sender.MaxLength, 0)
            If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrDelRegistro_LostFocus(sender As Object, e As EventArgs) Handles ctrDelRegistro.LostFocus, ctrDelFecha.LostFocus, ctrAlFecha.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible = True Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrDelRegistro_TextChanged(sender As Object, e As EventArgs) Handles ctrDelRegistro.TextChanged, ctrDelFecha.ValueChanged, ctrAlFecha.ValueChanged
        ' Only changes the sender reports as user edits (Modificando) mark the form modified;
        ' other changes are ignored.
        If sender.Modificando Then
            Modificado = True
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + " de " + FormatNumber(sender.MaxLength, 0)
            End If
            Call ChangeNotificación()

            Select Case True
                Case sender Is Me.ctrDelRegistro
                    ' Editing the code by hand drops the displayed name, so accepting then falls
                    ' back to the prefix match on the typed code.
                    Me.ctrDelRegistro.Tag = "(Ninguno)"
                    Me.ctrNombreDelRegistro.Text = "(Ninguno)"
                Case sender Is Me.ctrDelFecha
                    ' Raising the end date's minimum to the new start date keeps the end of the
                    ' range from preceding its start.
                    Me.ctrAlFecha.MinDate = Me.ctrDelFecha.Value
            End Select

            Me.ctrAceptar.Enabled = True
        End If
    End Sub

#End Region
#Region "Opciones predeterminadas de fechas"
    Private Sub ctrToolbar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click, ctrDía.Click, ctrSemana.Click, ctrMes.Click, ctrAño.Click
        ' Bloqueando is read late-bound; while it is False every button here is ignored.
        If sender.Bloqueando Then
            Select Case True
                Case sender Is Me.ctrAceptar
                    Call Me.BloquearControles()
                    Call Me.ChangeProgresoControl()
                    Call Me.ChangeNotificación(MensajeGrabandoInformación)
                    Call Me.Refresh()

                    Me.Cursor = Cursors.WaitCursor
                    ' The invariant short date pattern keeps these strings independent of the
                    ' user's regional settings.
                    objRetorno.FechaInicial = Me.ctrDelFecha.Value.ToString(CultureInfo.InvariantCulture.DateTimeFormat.ShortDatePattern)
                    objRetorno.FechaFinal = Me.ctrAlFecha.Value.ToString(CultureInfo.InvariantCulture.DateTimeFormat.ShortDatePattern)
                    ' With no name resolved, the display strings hold only the typed code;
                    ' otherwise they hold the code and name joined by a spaced dash.
                    If Me.ctrNombreDelRegistro.Text = "(Ninguno)" Then
                        objRetorno.RegistroInicial = Me.ctrDelRegistro.Text
                        objRetorno.RegistroFinal = Me.ctrDelRegistro.Text
                    Else
                        objRetorno.RegistroInicial = Me.ctrDelRegistro.Text + "      -      " + Me.ctrNombreDelRegistro.Text
                        objRetorno.RegistroFinal = Me.ctrDelRegistro.Text + "      -      " + Me.ctrNombreDelRegistro.Text
                    End If

                    If ctrDelRegistro.RegistroSeleccionado Is Nothing Then
                        ' The fragment starts just after an opening quote and ends after a closing
                        ' one, so the caller must place it after something like "BETWEEN '". The
                        ' end date gets 23:59:59 so the whole last day is included. Without a
                        ' selected record, CodPescador is matched as a prefix, and an empty code
                        ' matches every fisher.
                        objRetorno.ConsultaSql = Format$(Me.ctrDelFecha.Value, "yyyy-MM-dd") & "' AND '" & Format$(Me.ctrAlFecha.Value, "yyyy-MM-dd") & " 23:59:59' AND A.CodPescador Like '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrDelRegistro.Text) & "%'"

                    Else
                        Dim drTmp As Pescadores.Registro = ctrDelRegistro.RegistroSeleccionado
                        ' With a selected record the match is exact on fisher, client and provider
                        ' codes together, each passed through EscapeString before being quoted.
                        objRetorno.ConsultaSql = Format$(Me.ctrDelFecha.Value, "yyyy-MM-dd") & "' AND '" & Format$(Me.ctrAlFecha.Value, "yyyy-MM-dd") & " 23:59:59' AND A.CodPescador = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(drTmp.Código) & "' AND A.CodCliente = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(drTmp.Cliente.Código) & "' AND A.CodProveedor = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(drTmp.Proveedor.Código) & "'"
                        drTmp = Nothing
                    End If

                    Modificado = False

                    Call Me.DesbloquearControles()
                    Call Me.ChangeProgresoControl(False)
                    Call Me.ChangeNotificación()

                    Me.Cursor = Cursors.Default
                    ' Setting DialogResult on a modal form closes it, and Yes tells the caller
                    ' that objRetorno is ready.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                Case sender Is Me.ctrCancelar
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Case sender Is Me.ctrDía
                    Me.ctrDelFecha.Value = Now
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrSemana
                    ' Walks back one day at a time until Monday; on a Thursday it goes back three
                    ' days, and on a Monday it stays put.
                    Dim intDía As Date = Now
                    While intDía.DayOfWeek <> DayOfWeek.Monday
                        intDía = intDía.AddDays(-1)
                    End While
                    Me.ctrDelFecha.Value = intDía
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrMes
                    ' DateSerial with day 1 gives the first day of the current month, and the end
                    ' is the current moment.
                    Me.ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrAño
                    Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                    Me.ctrAlFecha.Value = Now
            End Select
        End If
    End Sub
#End Region

#End Region

#Region "Programando BackgroundWorker"

    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' The load operation does no work of its own; it only marks itself successful, and any
        ' exception is stored in the arguments so RunWorkerCompleted can report it on the UI
        ' thread.
        Dim Operaciones As Clases.BackgroundWorker.Argumentos = e.Argument

        Try
            Dim Operacion As Clases.BackgroundWorker.OperacionesEnum = Operaciones.Operación
            Operaciones.OperaciónCorrecta = True

            e.Result = Operaciones
        Catch exError As Exception
            Operaciones.Excepción = exError
            Operaciones.HasExcepción = True
            Operaciones.OperaciónCorrecta = False

            e.Result = Operaciones
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Operaciones As Clases.BackgroundWorker.Argumentos = e.Result

        ' On success the controls are unlocked and focus goes to the code box.
        If Operaciones.OperaciónCorrecta = True Then
            Modificado = False
            Call ChangeProgresoControl(False)
            Call DesbloquearControles()

            Select Case Operaciones.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Call Me.ctrDelRegistro.Focus()
                    Call ChangeNotificación()
                    Me.Cursor = Cursors.Default
                    ' This exit is what keeps the dialog open after a successful load; without it
                    ' the close below would run.
                    Exit Sub
            End Select
        ElseIf Operaciones.HasExcepción = True Then
            ' Database errors and other exceptions restore the form and show a message.
            If TypeOf Operaciones.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                'Manejo de errores personalizado para la clase en cuestión, de lo contrario usamos el manejo de errores predeterminado
                Call ChangeNotificación()
                Call ChangeProgresoControl(False)
                Call DesbloquearControles()
                Me.Cursor = Cursors.Default

                Call Mensajes.ShowErrorMessage(CType(Operaciones.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado)
            Else
                Call ChangeNotificación()
                Call ChangeProgresoControl(False)
                Call DesbloquearControles()
                Me.Cursor = Cursors.Default
                Call Mensajes.ShowErrorMessage(Operaciones.Excepción, Me, MensajeErrorInesperado)
            End If
        End If

        ' Reached only when the load did not succeed, so the dialog closes with no database action
        ' pending.
        If Operaciones.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Call Me.Close()
        End If
    End Sub
#End Region

    
End Class

End Namespace
