''' <summary>
''' Shows a modal message dialog built on Templates.MessageForm and hands back the outcome. Show
''' fills the form's header, text, icon and optional checkbox. It maps a MessageBoxButtons value
''' onto three buttons with Spanish captions and dialog results, then applies any custom captions
''' and the default button. After the dialog closes, it copies the result, checkbox state and
''' expanded state into MensajeResultStruct and disposes the form.
''' </summary>
Public Class Mensaje
  ''' <summary>
  ''' Carries more than a DialogResult so callers can also see the checkbox state and whether the
  ''' user left the dialog expanded.
  ''' </summary>
  Public Structure MensajeResultStruct
    Public Resultado As System.Windows.Forms.DialogResult
    Public CheckBoxChecked As Boolean
    Public Expandido As Boolean
  End Structure

  Public Shared Function Show(Optional ParentForm As IWin32Window = Nothing, Optional Texto As String = "", Optional Encabezado As String = "", Optional Expandido As Boolean = True, Optional Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ShowCheckBox As Boolean = False, Optional CheckBoxText As String = "F5 - NO VOLVER A &PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional HelpId As Object = 0, Optional TextButton1 As String = "", Optional TextButton2 As String = "", Optional TextButton3 As String = "", Optional Trace As String = "", Optional AutoHlelpButton As Boolean = True) As MensajeResultStruct
    Dim r As New MensajeResultStruct
    Dim F As New Templates.MessageForm
    F.Expandido = Expandido
    F.HelpId = HelpId
    F.Trace = Trace
    F.AutoHelpButton = AutoHlelpButton
    ' With the default UseIconoCorporativo = True the shared 32-pixel image always replaces Icono,
    ' so Icono only matters when this is False.
    If UseIconoCorporativo Then
      F.ctrMensaje.Image = ImagenCorporativa.DesktopImage32
    Else
      If Icono IsNot Nothing Then
        F.ctrMensaje.Image = Icono
      Else
        F.ctrMensaje.Image = Nothing
      End If
    End If
    F.ctrMensaje.Text = " " & Encabezado
    F.ctrInformation.Text = Texto
    F.ctrCheckBox.Text = CheckBoxText
    F.ctrCheckBox.Visible = ShowCheckBox
    ' Buttons sit right-aligned: unused buttons are hidden and the used ones move into the
    ' rightmost slots. For OK, button 1 takes button 3's place.
    Select Case Botones
      Case MessageBoxButtons.AbortRetryIgnore
        F.ctrBotón1.Text = "Abortar"
        F.ctrBotón2.Text = "Reintentar"
        F.ctrBotón3.Text = "Ignorar"
        F.ctrBotón1.DialogResult = DialogResult.Abort
        F.ctrBotón2.DialogResult = DialogResult.Retry
        F.ctrBotón3.DialogResult = DialogResult.Ignore
      Case MessageBoxButtons.OK
        F.ctrBotón1.Text = "Aceptar"
        F.ctrBotón1.DialogResult = DialogResult.OK
        F.ctrBotón1.Location = F.ctrBotón3.Location
        F.ctrBotón2.Visible = False
        F.ctrBotón3.Visible = False
      Case MessageBoxButtons.OKCancel
        F.ctrBotón1.Text = "Aceptar"
        F.ctrBotón2.Text = "Cancelar"
        F.ctrBotón1.DialogResult = DialogResult.OK
        F.ctrBotón2.DialogResult = DialogResult.Cancel
        ' Button 1 must copy button 2's location before button 2 moves to button 3's slot, or both
        ' would end up in the same place.
        F.ctrBotón1.Location = F.ctrBotón2.Location
        F.ctrBotón2.Location = F.ctrBotón3.Location
        F.ctrBotón3.Visible = False
      Case MessageBoxButtons.RetryCancel
        F.ctrBotón1.Text = "Reintentar"
        F.ctrBotón2.Text = "Cancelar"
        F.ctrBotón1.DialogResult = DialogResult.Retry
        F.ctrBotón2.DialogResult = DialogResult.Cancel
        F.ctrBotón1.Location = F.ctrBotón2.Location
        F.ctrBotón2.Location = F.ctrBotón3.Location
        F.ctrBotón3.Visible = False
      Case MessageBoxButtons.YesNo
        F.ctrBotón1.Text = "Si"
        F.ctrBotón2.Text = "No"
        F.ctrBotón1.DialogResult = DialogResult.Yes
        F.ctrBotón2.DialogResult = DialogResult.No
        F.ctrBotón1.Location = F.ctrBotón2.Location
        F.ctrBotón2.Location = F.ctrBotón3.Location
        F.ctrBotón3.Visible = False
      Case MessageBoxButtons.YesNoCancel
        F.ctrBotón1.Text = "Si"
        F.ctrBotón2.Text = "No"
        F.ctrBotón3.Text = "Cancelar"
        F.ctrBotón1.DialogResult = DialogResult.Yes
        F.ctrBotón2.DialogResult = DialogResult.No
        F.ctrBotón3.DialogResult = DialogResult.Cancel
    End Select
    ' Custom captions are applied after the mapping so they override the Spanish defaults; an
    ' empty string keeps the default.
    If TextButton1 <> "" Then F.ctrBotón1.Text = TextButton1
    If TextButton2 <> "" Then F.ctrBotón2.Text = TextButton2
    If TextButton3 <> "" Then F.ctrBotón3.Text = TextButton3

    Select Case BotónDefault
      Case MessageBoxDefaultButton.Button1 : F.BotónDefault = F.ctrBotón1
      Case MessageBoxDefaultButton.Button2 : F.BotónDefault = F.ctrBotón2
      Case MessageBoxDefaultButton.Button3 : F.BotónDefault = F.ctrBotón3
    End Select
    ' A ParentForm of Nothing shows the dialog without an owner. The checkbox and expanded state
    ' are read after it closes but before Dispose, while the form is still alive.
    r.Resultado = F.ShowDialog(ParentForm)
    r.CheckBoxChecked = F.ctrCheckBox.Checked
    r.Expandido = F.Expandido
    F.Dispose()
    F = Nothing

    Return r
  End Function

End Class
