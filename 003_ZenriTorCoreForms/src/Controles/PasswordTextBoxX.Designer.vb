Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordTextBoxX
  Inherits DevComponents.DotNetBar.Controls.TextBoxX

  'UserControl1 reemplaza a Dispose para limpiar la lista de componentes.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Requerido por el Diseñador de Windows Forms
  Private components As System.ComponentModel.IContainer

  'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
  'Se puede modificar usando el Diseñador de Windows Forms.  
  'No lo modifique con el editor de código.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.SuspendLayout()
    '
    'Border
    '
    Me.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    'ButtonCustom
    '
    Me.ButtonCustom.Shortcut = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), DevComponents.DotNetBar.eShortcut)
    Me.ButtonCustom.Visible = True
    '
    'PasswordTextBoxX
    '
    Me.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace
