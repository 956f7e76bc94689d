Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ShadowPanel
    Inherits System.Windows.Forms.Panel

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
        'ShadowPanel
        '
        Me.Padding = New System.Windows.Forms.Padding(15)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
