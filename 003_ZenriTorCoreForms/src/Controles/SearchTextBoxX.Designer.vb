Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SearchTextBoxX
    Inherits DevComponents.DotNetBar.Controls.TextBoxX

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de componentes
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de componentes necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de componentes.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SearchTextBoxX
        '
        Me.AutoSelectAll = True
        Me.BackColor = System.Drawing.Color.White
        Me.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PreventEnterBeep = True
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
