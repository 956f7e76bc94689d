' Activates a license from a serial and an RFC value typed into two text boxes. Editing either box
' updates a character counter and enables Accept only when both lengths fit. Accept locks the form
' and hands the work to a background worker, which calls Licencia.ActivarLicencia and wraps the
' outcome or any exception in a BackgroundWorker.Argumentos object. The completion handler then
' reports success and restarts the application, reports an invalid license, or shows the error.
' The inherited Modificado flag, set by typing, makes closing ask for confirmation until a run
' finishes.
Imports System.Windows.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases
Namespace Formularios.Herramientas
Public Class ActivarSerial
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "CONSTRUCTORES Y DESTRUCTORES"

    Sub New()
        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.InicializaControles()
    End Sub

#End Region

#Region "VARIABLES GLOBALES"
    Private _Respuesta As Object = Nothing
#End Region

#Region "PROPIEDADES PÚBLICAS EXTRAS"
#End Region

#Region "FUNCIONES Y PROCEDIMIENTOS PRIVADOS"
#End Region

#Region "FUNCIONES Y PROCEDIMIENTOS PROTEGIDOS"
#End Region

#Region "PROPIEDADES PÚBLICAS"
#End Region

#Region "FUNCIONES Y PROCEDIMIENTOS PÚBLICOS"
#End Region

#Region "MANEJADORES DE EVENTOS"
#End Region

#Region "SPECIAL BACKGROUND WORKER"

#End Region

#Region "MANEJADORES DE EVENTOS DEL FORMULARIO"
    ''' <summary>
    ''' The wait cursor set here stays until Shown resets it. The work area and buttons bar go into
    ''' ControlesABloquear before the form is displayed.
    ''' </summary>
    Private Sub ActivarSerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Focus starts on the serial box, the first field of the Enter-key cycle.
    ''' </summary>
    Private Sub ActivarSerial_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.ChangeNotificación(Mensajes.MensajeListo)
        Me.Cursor = Cursors.Default
        Me.ctrSerie.Focus()
    End Sub

    ''' <summary>
    ''' Enter is always marked handled. From the serial box it moves to the next control in tab
    ''' order. From the RFC box it returns to the serial box. On any other control it does nothing.
    ''' </summary>
    Private Sub ActivarSerial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
            Select Case Me.ActiveControl Is Me.ctrSerie
            Case True
                Me.ProcessTabKey(True)
            Case Else
                Select Case Me.ActiveControl Is Me.ctrRFC
                    Case True
                        Me.ctrSerie.Focus()
                End Select
        End Select
        End If
    End Sub

    ''' <summary>
    ''' Closing is refused while the worker runs. With unsaved edits, closing goes ahead only if the
    ''' user answers Yes to the not-saved prompt.
    ''' </summary>
    Private Sub ActivarSerial_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.ctrBackgroundWorker.IsBusy Then e.Cancel = True : Exit Sub
        If Me.Modificado AndAlso ZenriTor.JALRINIX.Módulos.Mensajes.ShowNotSaveMessage(Me).Resultado <> Windows.Forms.DialogResult.Yes Then e.Cancel = True : Exit Sub
    End Sub

    ''' <summary>
    ''' Shared by both boxes. The counter reads MaxLength, then Constantes.Characters, then
    ''' TextLength; with a limit of 10 and 4 typed it shows 10, the separator, and 4. The status bar
    ''' lays itself out again only when the counter's visibility changes.
    ''' </summary>
    Private Sub ctrCancelar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrSerie.GotFocus, ctrRFC.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.MaxLength, 0) & Constantes.Characters & FormatNumber(sender.TextLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then Me.ctrStatusBarCaracteresDisponibles.Visible = True : Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Hides the counter again, relaying out the bar only if it was visible.
    ''' </summary>
    Private Sub ctrCancelar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrSerie.LostFocus, ctrRFC.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then Me.ctrStatusBarCaracteresDisponibles.Visible = False : Me.ctrStatusBar.RecalcLayout()
    End Sub

    ''' <summary>
    ''' Read-only boxes are ignored, so text set while a box is read-only neither marks the form
    ''' modified nor changes Accept.
    ''' </summary>
    Private Sub Control_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrSerie.TextChanged, ctrRFC.TextChanged
        If sender.ReadOnly Then Exit Sub
        Me.Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.MaxLength, 0) & Constantes.Characters & FormatNumber(sender.TextLength, 0)
        End If
        Me.ChangeNotificación(Mensajes.MensajeListo)
        ' Lengths are measured after trimming. A 10-character serial with a 12- or 13-character
        ' RFC enables Accept. A 9- or 11-character serial, or an 11-character RFC, disables it.
        Me.ctrAceptar.Enabled = (Me.ctrSerie.Text.Trim.Length = 10 AndAlso Not Me.ctrRFC.Text.Trim.Length < 12)
    End Sub

    ''' <summary>
    ''' One handler serves both buttons, and a disabled sender is ignored. Accept locks controls,
    ''' shows progress, and starts the worker only if it is idle, since RunWorkerAsync throws on a
    ''' busy worker. Cancel sets DialogResult, which closes the form through FormClosing and its
    ''' unsaved-changes prompt.
    ''' </summary>
    Private Sub ctrCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click
        If Not sender.Enabled Then Exit Sub
        Select Case True
            Case sender Is Me.ctrAceptar
                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeValidandoInformación)
                Me.Refresh()
                Dim oArguments As BackgroundWorker.Argumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.ActivarSerial}
                If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(oArguments)
            Case sender Is Me.ctrCancelar : Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select

    End Sub

#End Region

#Region "SPECIAL BACKGROUNDWORKER"
    ''' <summary>
    ''' Runs off the UI thread and reads the two boxes' text directly. Exceptions are stored in the
    ''' argument instead of propagating, so the completion handler always receives the argument
    ''' through e.Result.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim oArgument As BackgroundWorker.Argumentos = e.Argument
        Try
            Select Case oArgument.Operación
                Case BackgroundWorker.OperacionesEnum.ActivarSerial
                    oArgument.Resultado = Licencia.ActivarLicencia(Me.ctrSerie.Text.Trim, Me.ctrRFC.Text.Trim)
            End Select
            oArgument.OperaciónCorrecta = True
            e.Result = oArgument
        Catch ex As Exception
            oArgument.Excepción = ex
            oArgument.HasExcepción = True
            oArgument.OperaciónCorrecta = False
            e.Result = oArgument
        End Try
    End Sub

    ''' <summary>
    ''' On success, Modificado is cleared first, so closing or restarting skips the not-saved
    ''' prompt. Activation counts as successful only when a LicenciaReturn comes back with a
    ''' non-blank Licencia. Otherwise the invalid-license message is shown and the form stays open,
    ''' unlocked, for another try.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim oArgument As BackgroundWorker.Argumentos = e.Result
        If oArgument.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            Select Case oArgument.Operación
                Case BackgroundWorker.OperacionesEnum.ActivarSerial
                    Dim lcLicencia As LicenciasManager.LicenciaReturn = oArgument.Resultado
                    If lcLicencia IsNot Nothing AndAlso lcLicencia.Licencia IsNot Nothing AndAlso lcLicencia.Licencia.Trim <> "" Then
                        Mensajes.Show(My.Resources.LicenciaActivada, Me, My.Resources.TítuloLicenciaActivada, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
                        Me.Modificado = False
                        Application.Restart()
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                    Else
                        Mensajes.Show(My.Resources.LicenciaInvalida & vbNewLine & vbNewLine & My.Resources.EspecifiqueNuevaLicencia, Me, My.Resources.TítuloLicenciaInvalida, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
                    End If
            End Select
        Else
            ' Both failure branches restore the notification, progress, locks and cursor. A
            ' MySqlException gets the unexpected-error text, while any other exception gets the
            ' operation-error text.
            If oArgument.HasExcepción Then
                If TypeOf oArgument.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(Mensajes.MensajeListo)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(CType(oArgument.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
                Else
                    Me.ChangeNotificación(Mensajes.MensajeListo)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(oArgument.Excepción, Me, My.Resources.MensajeErrorOperacion, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
                End If
            End If
        End If
        ' Runs after either outcome and compares the finished operation with
        ' CatalogForm.DatabaseAcciónEnum.Ver. On a match it sets DatabaseAcción to Ver and closes
        ' the form.
        If oArgument.Operación = CatalogForm.DatabaseAcciónEnum.Ver Then
            Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ver
            Me.Close()
        End If
    End Sub
#End Region

End Class
End Namespace
