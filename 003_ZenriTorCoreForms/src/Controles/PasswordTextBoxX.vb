' Shows a text box whose content is masked by a password character and can briefly reveal it
' through its custom button. CanShowPassword both shows or hides that button and allows the
' reveal. TiempoEspera sets how long, in milliseconds, the plain text stays visible before the
' saved mask character is put back.
Imports System.ComponentModel
Imports DevComponents.DotNetBar.Controls

Namespace Controles
<ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\PasswordTextBox.bmp")>
Public Class PasswordTextBoxX

  ' Representacion del DevComponents.DotNetBar.TextBoxX

  <Category("ZenriTor")>
  <Description("Devuelve o establece si puede mostrarse la contraseña.")>
  Public Property CanShowPassword() As Boolean
    Get
      Return _CanShowPassword
    End Get
    Set(ByVal value As Boolean)
      _CanShowPassword = value
      ' Hiding the button when reveal is disallowed keeps the click handler from being reachable.
      Me.ButtonCustom.Visible = Me.CanShowPassword()
    End Set
  End Property

  <Category("ZenriTor")>
  <Description("Devuelve o establece el tiempo de espera al mostrar la contraseña, en milisegundos.")>
  Public Property TiempoEspera() As Integer
    Get
      Return _TiempoEspera
    End Get
    Set(ByVal value As Integer)
      _TiempoEspera = value
    End Set
  End Property

  Private _CanShowPassword As Boolean = True
  Private _TiempoEspera As Integer = 1000

  Public Sub New()
    ' Initialize everything...
    InitializeComponent()
    Me.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.SymbolView_16, 12, 12)
  End Sub

  Private Sub Me_ButtonCustomClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ButtonCustomClick
    ' Permit to see in simple way the Password of the PasswordTextBoxX
    If Me.CanShowPassword() = True Then
      Me.UseWaitCursor = True
      ' The current mask character is kept so that any character set by the caller is restored,
      ' not a fixed default.
      Dim ch As String = Me.PasswordChar
      Me.PasswordChar = ChrW(0)
      Me.Refresh()
      ' Sleep blocks the UI thread, so the Refresh before it is what paints the unmasked text;
      ' without it the text would never appear uncovered.
      Threading.Thread.Sleep(Me.TiempoEspera)
      Me.PasswordChar = ch
      Me.Refresh()
      Me.UseWaitCursor = False
    End If
  End Sub

End Class
End Namespace
