Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FlashLabelX
    Inherits DevComponents.DotNetBar.LabelX

    'Formulario reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Me.ctrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ctrTimer
        '
        Me.ctrTimer.Interval = 500
        '
        'FlashLabelX
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrTimer As System.Windows.Forms.Timer
End Class
End Namespace
