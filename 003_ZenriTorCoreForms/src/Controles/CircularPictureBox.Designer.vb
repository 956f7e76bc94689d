Imports System.ComponentModel

Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\CircularPictureBox.bmp")>
Partial Class CircularPictureBox
    Inherits PictureBox

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <DebuggerNonUserCode()>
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
    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        DirectCast(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' CircularPictureBox
        ' 
        BackColor = Color.White
        Size = New Size(64, 64)
        SizeMode = PictureBoxSizeMode.Zoom
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

End Class
End Namespace
