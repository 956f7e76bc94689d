Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureGrid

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CaptureGrid
        '
        Me.AllowExternalDrop = False
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DoubleClickTogglesNode = False
        Me.DragDropEnabled = False
        Me.DragDropNodeCopyEnabled = False
        Me.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ExpandWidth = 0
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.GridColumnLineResizeEnabled = True
        Me.GridColumnLines = False
        Me.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
