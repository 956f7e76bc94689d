Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmap(GetType(DevComponents.DotNetBar.Balloon))> _
Partial Class NotificationBalloon
    Inherits DevComponents.DotNetBar.Balloon

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.ctrImagen = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.ctrInformación = New System.Windows.Forms.LinkLabel()
        Me.ctrMensaje = New DevComponents.DotNetBar.LabelX()
        Me.ctrTítulo = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'ctrImagen
        '
        Me.ctrImagen.BackColor = System.Drawing.Color.Transparent
        Me.ctrImagen.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrImagen.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ctrImagen.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.EMailGo_32
        Me.ctrImagen.Location = New System.Drawing.Point(3, 2)
        Me.ctrImagen.Name = "ctrImagen"
        Me.ctrImagen.Size = New System.Drawing.Size(41, 56)
        Me.ctrImagen.TabIndex = 1
        '
        'ctrInformación
        '
        Me.ctrInformación.AutoSize = True
        Me.ctrInformación.BackColor = System.Drawing.Color.Transparent
        Me.ctrInformación.Location = New System.Drawing.Point(159, 57)
        Me.ctrInformación.Name = "ctrInformación"
        Me.ctrInformación.Size = New System.Drawing.Size(69, 13)
        Me.ctrInformación.TabIndex = 19
        Me.ctrInformación.TabStop = True
        Me.ctrInformación.Text = "Información"
        '
        'ctrMensaje
        '
        Me.ctrMensaje.BackColor = System.Drawing.Color.Transparent
        Me.ctrMensaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMensaje.Location = New System.Drawing.Point(50, 34)
        Me.ctrMensaje.Name = "ctrMensaje"
        Me.ctrMensaje.Size = New System.Drawing.Size(178, 31)
        Me.ctrMensaje.TabIndex = 18
        Me.ctrMensaje.Text = "Se ha enviado el correo electrónico correctamente."
        Me.ctrMensaje.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrMensaje.WordWrap = True
        '
        'ctrTítulo
        '
        Me.ctrTítulo.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTítulo.Location = New System.Drawing.Point(50, 12)
        Me.ctrTítulo.Name = "ctrTítulo"
        Me.ctrTítulo.Size = New System.Drawing.Size(154, 16)
        Me.ctrTítulo.TabIndex = 17
        Me.ctrTítulo.Text = "<b>Aviso enviado correctamente</b>"
        '
        'NotificationBalloon
        '
        Me.AutoCloseTimeOut = 10
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.BorderColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientSize = New System.Drawing.Size(237, 79)
        Me.Controls.Add(Me.ctrInformación)
        Me.Controls.Add(Me.ctrMensaje)
        Me.Controls.Add(Me.ctrTítulo)
        Me.Controls.Add(Me.ctrImagen)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "NotificationBalloon"
        Me.Style = DevComponents.DotNetBar.eBallonStyle.Office2007Alert
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ctrImagen As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents ctrInformación As System.Windows.Forms.LinkLabel
    Friend WithEvents ctrMensaje As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTítulo As DevComponents.DotNetBar.LabelX

End Class
End Namespace
