' Drives a step-by-step wizard form: the integer ProgresoActual picks the active step, and
' ActualizarClase syncs the step toolbar, the tabs and the back/advance buttons to it. Button
' clicks and the "Siguiente" markup link change that step. On steps 2 and 3, advancing hands work
' to the background worker bgwProceso instead of moving on. The text box handlers show a
' used/maximum character counter in the status bar and flag the form as modified when editable
' text changes.
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Herramientas
Partial Public Class Interfaz
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Private ModoTrabajoNormalColor As Color
    Private ModoTrabajoNormalComentarioColor As Color
    Private ProgresoMaximo As Integer

    ''' <summary>
    ''' Each step item's Tag must hold its 1-based step number; the tab index is that number minus
    ''' one, so step 2 selects tab index 1. With 4 steps, step 1 hides back but shows advance, and
    ''' step 4 hides both.
    ''' </summary>
    Private Sub ActualizarClase()
        For Each Paso As DevComponents.DotNetBar.StepItem In ctrStepToolBar.Items
            If CInt(Paso.Tag) = ProgresoActual Then
                Paso.Value = 1
                Paso.TextColor = ModoTrabajoNormalColor
                ctrTabEstilo.SelectedTab = ctrTabEstilo.Tabs(ProgresoActual - 1)
            Else
                Paso.Value = 0
                Paso.TextColor = ModoTrabajoNormalComentarioColor
            End If
        Next
        btnRetroceder.Visible = ProgresoActual > 1 AndAlso ProgresoActual < ctrStepToolBar.Items.Count
        btnRetroceder.Enabled = ProgresoActual < ctrStepToolBar.Items.Count
        btnAvanzar.Visible = ProgresoActual < ctrStepToolBar.Items.Count
        btnAvanzar.Enabled = ProgresoActual < ctrStepToolBar.Items.Count
        ' ProgresoMaximo, not ProgresoActual, chooses between the save notice and the advance
        ' button caption, so the caption follows the furthest step rather than the shown one.
        If ProgresoMaximo = ctrStepToolBar.Items.Count Then ' SI ES EL ULTIMO
            ChangeNotificación(Constantes.MensajeGuardar)
        ElseIf ProgresoMaximo = ctrStepToolBar.Items.Count - 1 Then ' SI ES UN PASO ANTES DEL ULTIMO
            btnAvanzar.Text = Constantes.MensajeSiguiente
        Else
            btnAvanzar.Text = Constantes.MensajeAvanzar
        End If
    End Sub

    Private Sub ctrTabEstilo_TabStripTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs)
        Select Case True
            Case ctrTabEstilo.SelectedTab Is tabGeneral, ctrTabEstilo.SelectedTab Is tabDocumentos
            Case ctrTabEstilo.SelectedTab Is tabTrabajando
        End Select
    End Sub

    ''' <summary>
    ''' The counter text is the current length, the MaxLength separator message and MaxLength, both
    ''' formatted with no decimals; RecalcLayout runs only when the item's visibility actually
    ''' changes.
    ''' </summary>
    Private Sub Control_Enter(sender As Object, e As EventArgs)
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + Constantes.MensajeCaracteresFin + FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub Control_Leave(sender As Object, e As EventArgs)
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Read-only controls are ignored, so filling them in code does not mark the form modified.
    ''' Saving and advancing are allowed only as far as CanEdit permits.
    ''' </summary>
    Private Sub Control_TextChanged(sender As Object, e As EventArgs)
        If Not sender.ReadOnly Then
            Modificado = True
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + Constantes.MensajeCaracteresFin + FormatNumber(sender.MaxLength, 0)
            End If
            ChangeNotificación(Constantes.MensajeGuardar)
            CanSave = CanEdit
            btnAvanzar.Enabled = CanSave
        End If
    End Sub

    ''' <summary>
    ''' Only a link named "Siguiente" is handled; focus moves to advance if it can still be used,
    ''' otherwise to cancel.
    ''' </summary>
    Private Sub ctrLinkScript_MarkupLinkClick(sender As Object, e As DevComponents.DotNetBar.MarkupLinkClickEventArgs)
        Select Case e.Name
            Case "Siguiente"
                ProgresoActual += 1
                If btnAvanzar.Enabled AndAlso btnAvanzar.Visible Then
                    btnAvanzar.Focus()
                Else
                    btnCancelar.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Here ProgresoActual does not move on steps 2 and 3; the background worker gets a load or
    ''' save operation instead.
    ''' </summary>
    Private Sub Botones_Click(sender As Object, e As EventArgs)
        If Not sender.ReadOnly Then
            Select Case True
                Case sender Is btnRetroceder
                    ProgresoActual -= 1
                    If btnRetroceder.Enabled AndAlso btnRetroceder.Visible Then
                        btnRetroceder.Focus()
                    Else
                        btnAvanzar.Focus()
                    End If
                Case sender Is btnAvanzar
                    If ProgresoActual = 2 Then
                        ' Controls are locked, progress is shown and the form is repainted before
                        ' the worker starts, so the user sees the busy state at once.
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Constantes.MensajeBuscandoInformación)
                        Refresh()
                        Dim argumentos As New Clases.BackgroundWorker.Argumentos With {
                            .Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                        }
                        ' RunWorkerAsync throws if the worker is already running; a click during a
                        ' running job is simply dropped.
                        If Not bgwProceso.IsBusy Then
                            bgwProceso.RunWorkerAsync(argumentos)
                        End If
                    ElseIf ProgresoActual = 3 Then
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Constantes.MensajeActualizandoInformación)
                        Refresh()
                        Dim argumentos As New Clases.BackgroundWorker.Argumentos With {
                            .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        }
                        If Not bgwProceso.IsBusy Then
                            bgwProceso.RunWorkerAsync(argumentos)
                        End If
                    Else
                        ProgresoActual += 1
                        If btnAvanzar.Enabled AndAlso btnAvanzar.Visible Then
                            btnAvanzar.Focus()
                        Else
                            btnCancelar.Focus()
                        End If
                    End If
                Case sender Is btnCancelar
                    ' Setting DialogResult on a form shown modally closes it with Cancel.
                    DialogResult = DialogResult.Cancel
            End Select
        End If
    End Sub

End Class
End Namespace
