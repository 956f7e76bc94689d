' Shows a message dialog with up to three buttons, an optional details panel that expands and
' collapses, a check box, and a way to copy the details to the clipboard. The caller sets
' BotónDefault, Expandido and Trace before showing it. Load sizes and orders the controls from
' those values. On a button click the form records BotónPulsado and the panel state in Expandido,
' then closes through that button's DialogResult. Load focuses BotónDefault, so it must refer to
' one of the three buttons. Function keys reach the same handlers as the clicks.
#Region "Imports"

#End Region '/Imports

Namespace Templates
Public Class MessageForm

    Public BotónDefault As DevComponents.DotNetBar.ButtonX = Nothing
    Public BotónPulsado As DevComponents.DotNetBar.ButtonX = Nothing
    ''' <summary>
    ''' Read at load to choose the panel's starting state and written back on each button click, so
    ''' a caller can reopen the next message the same way.
    ''' </summary>
    Public Expandido As Boolean = False
    Public Trace As String = ""

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ctrCheckBox.AutoSize = True
        ctrCheckBox.RecalcLayout()
        ' When the message and check box together exceed 420, the form is widened to their sum
        ' plus 80; for example, 400 plus 100 gives 500, so Width becomes 580.
        ctrCheckBox.Left = Width - ctrCheckBox.Width - 15
        If ctrCheckBox.Visible = True Then
            If (ctrMensaje.Width + ctrCheckBox.Width) > 420 Then
                Width = ctrMensaje.Width + ctrCheckBox.Width + 80
            End If
        Else
            If ctrMensaje.Width > 420 Then
                Me.Width = ctrMensaje.Width + 80
            End If
        End If


        Me.Height = 80

        If ctrInformation.Text.Length = 0 Then
            ctrPanelInformation.Visible = False
            ctrInformation.Visible = False
            ctrMoreInformation.Visible = False
        Else
            ' When details exist, the panel is toggled here and again below unless Expandido is
            ' set. Two toggles return it to the state its Tag started in, and one toggle flips it.
            ctrMoreInformation_Click(ctrMoreInformation, EventArgs.Empty)
        End If

        CenterToScreen()

        ' The default button gets TabIndex 0 and the others follow in cyclic order, so Tab moves
        ' from it to the next button and wraps around.
        If BotónDefault Is ctrBotón1 Then
            ctrBotón1.TabIndex = 0
            ctrBotón2.TabIndex = 1
            ctrBotón3.TabIndex = 2
            ctrEstiloProvider.SetEstilo(ctrBotón1, "BotónDefault")
        ElseIf BotónDefault Is ctrBotón2 Then
            ctrBotón1.TabIndex = 2
            ctrBotón2.TabIndex = 0
            ctrBotón3.TabIndex = 1
            ctrEstiloProvider.SetEstilo(ctrBotón2, "BotónDefault")
        ElseIf BotónDefault Is ctrBotón3 Then
            ctrBotón1.TabIndex = 1
            ctrBotón2.TabIndex = 2
            ctrBotón3.TabIndex = 0
            ctrEstiloProvider.SetEstilo(ctrBotón3, "BotónDefault")
        End If

        InicializaControles()
        If Expandido = False AndAlso ctrInformation.Text.Length > 0 Then ctrMoreInformation_Click(ctrMoreInformation, EventArgs.Empty)
        Show()
        Refresh()
        BotónDefault.Focus()

    End Sub

    Private Sub ctrMoreInformation_Click(sender As System.Object, e As System.EventArgs) Handles ctrMoreInformation.Click
        If ctrMoreInformation.Tag = "MOSTRAR" Then

            ctrPanelInformation.Visible = True
            ctrInformation.Visible = True
            ctrMoreInformation.Text = " F3 - OCULTAR DETALLES"
            ctrMoreInformation.Tag = "OCULTAR"
            ctrMoreInformation.Image = My.Resources.HideMore_19
            ctrMoreInformation.Symbol = ChrW(&HF068)
            Height = 330

        Else

            ctrPanelInformation.Visible = False
            ctrInformation.Visible = False
            ctrMoreInformation.Text = " F3 - MOSTRAR DETALLES"
            ctrMoreInformation.Tag = "MOSTRAR"
            ctrMoreInformation.Image = My.Resources.ShowMore_19
            ctrMoreInformation.Symbol = ChrW(&HF067)
            Height = 135

        End If

        CenterToScreen()
        BotónDefault.Focus()

    End Sub

    Private Sub ctrCopiarMensaje_Click(sender As System.Object, e As System.EventArgs) Handles ctrCopiarMensaje.Click

        ' Strips the bold tags and turns each line-break pair into CRLF so the clipboard gets
        ' plain text, with the trace appended when it is set.
        Dim Mensaje As String = ctrInformation.Text.Replace("<b>", "").Replace("</b>", "")
        Mensaje = Mensaje.Replace("<br></br>", vbCrLf)
        If Trace <> "" Then Mensaje += vbCrLf & vbCrLf & "Traza: " & Trace
        If Mensaje <> "" Then Clipboard.SetText(Mensaje)

    End Sub

    Private Sub Botón_Click(sender As System.Object, e As System.EventArgs) Handles ctrBotón1.Click, ctrBotón2.Click, ctrBotón3.Click

        Select Case True
            Case sender Is ctrBotón1
                BotónPulsado = ctrBotón1
            Case sender Is ctrBotón2
                BotónPulsado = ctrBotón2
            Case sender Is ctrBotón3
                BotónPulsado = ctrBotón3
        End Select
        Expandido = (ctrMoreInformation.Tag = "OCULTAR")
        DialogResult = BotónPulsado.DialogResult
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData
            ' Both arrow keys move focus forward through the tab order and are consumed. The
            ' function keys fall through with the function returning False.
            Case Keys.Left, Keys.Right
                ProcessTabKey(True)
                Return True
            Case Keys.F2
                ctrCopiarMensaje_Click(ctrCopiarMensaje, EventArgs.Empty)
            Case Keys.F3
                ctrMoreInformation_Click(ctrMoreInformation, EventArgs.Empty)
            Case Keys.F5
                ctrCheckBox.Checked = Not ctrCheckBox.Checked
            Case Keys.F4
        End Select

    End Function

End Class
End Namespace
