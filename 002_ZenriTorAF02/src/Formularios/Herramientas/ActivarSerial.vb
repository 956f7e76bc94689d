' Dialog that activates a license from a serial and an RFC value. Load registers the work area and
' button bar in ControlesABloquear, and Shown focuses the serial box. Each edit rechecks the
' lengths that gate the Accept button. Accept locks the UI and starts the background worker, and
' DoWork calls Módulos.Licencia.ActivarLicencia, packing the result or any exception into one
' Argumentos object. RunWorkerCompleted reads that object on the UI thread and either restarts the
' application on success or reports the failure.
Namespace Formularios.Herramientas
Public Class ActivarSerial
    Inherits Core.Forms.Templates.CatalogForm


    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before InicializaControles
    ''' uses them. CheckForIllegalCrossThreadCalls is shared, so turning it off lifts the check for
    ''' every control in the process; DoWork reads ctrSerie and ctrRFC from the worker thread and
    ''' depends on this.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        'Inicializa los objetos de despliegue de notificaciones
        InicializaControles()

        'Manejar el problema de Threads
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    Private _SymbolColor = Nothing

    ''' <summary>
    ''' The wait cursor set here stays on until Shown puts back the default.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Cambiar el cursor
        Cursor = Cursors.WaitCursor

        ' Each call to Load adds these two containers to ControlesABloquear again.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' Show and Refresh paint the form before the Shown handler runs.
        Show()
        Refresh()

    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ChangeNotificación("Listo...")

        Cursor = Cursors.Default
        ctrSerie.Focus()

    End Sub

    ''' <summary>
    ''' Enter is marked handled in every case. On the serial box it moves to the next control in tab
    ''' order, and on the RFC box it wraps back to the serial box.
    ''' </summary>
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Select Case e.KeyChar
            Case Convert.ToChar(Keys.Enter)
                e.Handled = True
                Select Case True
                    Case ActiveControl Is ctrSerie : ProcessTabKey(True)
                    Case ActiveControl Is ctrRFC : ctrSerie.Focus()
                End Select
        End Select

    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

#Region "Controles"
    ''' <summary>
    ''' The sender is typed as Object, so Text and MaxLength are resolved late at run time. For 3
    ''' characters in a box with MaxLength 10, the status shows "3 de 10". RecalcLayout runs only
    ''' when the panel's visibility actually changes.
    ''' </summary>
    Private Sub Controles_GotFocus(sender As Object, e As EventArgs) Handles ctrSerie.GotFocus, ctrRFC.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse
           TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then

            '¿En que caracter va el textbox?
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " de " & FormatNumber(sender.MaxLength, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            If ctrStatusBarCaracteresDisponibles.Visible = False Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub Controles_LostFocus(sender As Object, e As EventArgs) Handles ctrSerie.LostFocus, ctrRFC.LostFocus

        If ctrStatusBarCaracteresDisponibles.Visible = True Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If

    End Sub

    ''' <summary>
    ''' Accept is enabled only when the trimmed serial is exactly 10 characters and the trimmed RFC
    ''' has 12 or more. For example, a 10-character serial with a 13-character RFC enables it, while
    ''' an 11-character serial disables it whatever the RFC holds.
    ''' </summary>
    Private Sub Controles_TextChanged(sender As Object, e As EventArgs) Handles ctrSerie.TextChanged, ctrRFC.TextChanged
        If Not sender.Enabled Then Exit Sub

        Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse
           TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            '¿En que caracter va el textbox?
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " de " & FormatNumber(sender.MaxLength, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End If

        ChangeNotificación("Listo...")
        'Habilitar botones
        ctrAceptar.Enabled =
            (
                 (ctrSerie.Text.Trim.Length = 10) AndAlso Not (ctrRFC.Text.Trim.Length < 12)
            )
    End Sub

    ''' <summary>
    ''' If the worker is already busy, the UI is still locked but no second run starts. Setting
    ''' DialogResult to Cancel closes the form when it is shown modally.
    ''' </summary>
    Private Sub ctrBotones_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        If Not sender.enabled Then Exit Sub

        Select Case True
            Case sender Is ctrAceptar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación("Validando información...")

                Refresh()

                Dim argumentos As New Clases.BackgroundWorker.Argumentos With {
                    .Operación = Clases.BackgroundWorker.OperacionesEnum.ActivarSerial
                }
                If ctrBackgroundWorker.IsBusy = False Then ctrBackgroundWorker.RunWorkerAsync(argumentos)
            Case sender Is ctrCancelar
                DialogResult = DialogResult.Cancel
        End Select
    End Sub
#End Region

#Region "BackgroundWorker"
    ''' <summary>
    ''' This handler runs on a worker thread. e.Result is assigned on both paths, so
    ''' RunWorkerCompleted always gets an Argumentos object to cast. OperaciónCorrecta only means
    ''' that no exception was thrown; whether activation succeeded is judged later from the returned
    ''' license.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim argumentos_bg As Clases.BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case argumentos_bg.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.ActivarSerial
                    argumentos_bg.Resultado = Módulos.Licencia.ActivarLicencia(ctrSerie.Text.Trim, ctrRFC.Text.Trim)
            End Select

            argumentos_bg.OperaciónCorrecta = True
            e.Result = argumentos_bg
        Catch ex As Exception
            argumentos_bg.Excepción = ex
            argumentos_bg.HasExcepción = True
            argumentos_bg.OperaciónCorrecta = False
            e.Result = argumentos_bg
        End Try

    End Sub

    ''' <summary>
    ''' Activation counts as successful only when the returned object, its Licencia property and the
    ''' trimmed text of Licencia are all non-empty. On success the user sees the message first, and
    ''' then Application.Restart is called before DialogResult is set. A failure without an
    ''' exception restores the UI and shows the error message. The else branch unlocks the UI only
    ''' when an exception was recorded.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim argumentos_bg As Clases.BackgroundWorker.Argumentos = e.Result
        If argumentos_bg.OperaciónCorrecta = True Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case argumentos_bg.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.ActivarSerial
                    Dim licencia As AF02.LicenciasManager.LicenciaReturn = argumentos_bg.Resultado
                    If Not licencia Is Nothing AndAlso Not licencia.Licencia Is Nothing AndAlso licencia.Licencia.Trim <> "" Then
                        '   Activada exitosamente la licencia
                        Módulos.Mensajes.Show("<b>¡Felicidades!</b><p></p>Tu licencia ha sido activada exitósamente.<p></p> Se debe reiniciar el sistema para que los cambios surgan efecto, intentaremos hacerlo por ti.",
                             Me, "¡Activación exitosa!", True,
                             MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "NO VOLVER A PREGUNTAR", True, Nothing, 0)
                        Modificado = False
                        Application.Restart()
                        DialogResult = DialogResult.Yes
                    Else
                        Módulos.Mensajes.Show("No hemos podido activar el serial proporcionado.",
                             Me, "¡Error en activación!", True,
                             MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "NO VOLVER A PREGUNTAR", True, Nothing, 0)
                    End If
            End Select
        Else
            If argumentos_bg.HasExcepción = True Then
                ChangeNotificación("Listo...")
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(argumentos_bg.Excepción, Me, "Se ha detectado un error inesperado...", True,
                     MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "NO VOLVER A PREGUNTAR", True, Nothing, 0)
            End If
        End If

        ' For the Eliminar operation, the database action is reset to Ninguna and the form closes.
        If argumentos_bg.Operación = Clases.BackgroundWorker.OperacionesEnum.Eliminar Then
            DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna
            'Cerrar formulario
            Close()
        End If
    End Sub
#End Region

End Class
End Namespace
