Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhoneControl
  Inherits DevComponents.DotNetBar.Controls.MaskedTextBoxAdv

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
    'BackgroundStyle
    '
    Me.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    'PhoneControl
    '
    Me.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludeLiterals
    Me.FocusHighlightEnabled = True
    Me.InsertKeyMode = System.Windows.Forms.InsertKeyMode.[Default]
    Me.Mask = "000-000-0000"
    Me.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.Tag = ""
    Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
End Namespace
