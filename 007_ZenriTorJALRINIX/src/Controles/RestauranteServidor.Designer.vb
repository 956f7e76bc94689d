Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RestauranteServidor
    Inherits System.Windows.Forms.UserControl

    'Control de reemplazos de Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RestauranteServidor))
        Me.ctrComentarios = New DevComponents.DotNetBar.LabelX()
        Me.ctrTítulo = New DevComponents.DotNetBar.LabelX()
        Me.ctrCambiarEstatus = New DevComponents.DotNetBar.ButtonX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.ctrNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ctrPanelBotón = New DevComponents.DotNetBar.PanelEx()
        Me.ctrPanelBotón.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrComentarios
        '
        Me.ctrComentarios.AutoSize = True
        Me.ctrComentarios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrComentarios.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctrComentarios.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrComentarios.Font = New System.Drawing.Font(My.Resources.FontName, 9.0!)
        Me.ctrComentarios.ForeColor = System.Drawing.Color.DimGray
        Me.ctrComentarios.Location = New System.Drawing.Point(0, 22)
        Me.ctrComentarios.Name = "ctrComentarios"
        Me.ctrComentarios.Size = New System.Drawing.Size(131, 18)
        Me.ctrComentarios.TabIndex = 12
        Me.ctrComentarios.Text = "Ninguna estación conectada"
        Me.ctrComentarios.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrComentarios.WordWrap = True
        '
        'ctrTítulo
        '
        Me.ctrTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTítulo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctrTítulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrTítulo.Font = New System.Drawing.Font(My.Resources.FontName, 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTítulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ctrTítulo.Location = New System.Drawing.Point(0, 0)
        Me.ctrTítulo.Name = "ctrTítulo"
        Me.ctrTítulo.Size = New System.Drawing.Size(189, 22)
        Me.ctrTítulo.TabIndex = 11
        Me.ctrTítulo.Text = "Servidor"
        Me.ctrTítulo.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrTítulo.WordWrap = True
        '
        'ctrCambiarEstatus
        '
        Me.ctrCambiarEstatus.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCambiarEstatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCambiarEstatus.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCambiarEstatus.Enabled = False
        Me.ctrCambiarEstatus.Location = New System.Drawing.Point(38, 6)
        Me.ctrCambiarEstatus.Name = "ctrCambiarEstatus"
        Me.ctrCambiarEstatus.Size = New System.Drawing.Size(114, 26)
        Me.ctrCambiarEstatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCambiarEstatus.Symbol = ""
        Me.ctrCambiarEstatus.SymbolColor = System.Drawing.Color.DimGray
        Me.ctrCambiarEstatus.SymbolSize = 13.0!
        Me.ctrCambiarEstatus.TabIndex = 13
        Me.ctrCambiarEstatus.Text = "&Encender"
        '
        'ctrBackgroundWorker
        '
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'ctrNotifyIcon
        '
        Me.ctrNotifyIcon.Icon = CType(resources.GetObject("ctrNotifyIcon.Icon"), System.Drawing.Icon)
        Me.ctrNotifyIcon.Text = "Servidor"
        '
        'ctrPanelBotón
        '
        Me.ctrPanelBotón.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelBotón.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelBotón.Controls.Add(Me.ctrCambiarEstatus)
        Me.ctrPanelBotón.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelBotón.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrPanelBotón.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelBotón.Name = "ctrPanelBotón"
        Me.ctrPanelBotón.Size = New System.Drawing.Size(189, 40)
        Me.ctrPanelBotón.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelBotón.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelBotón.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelBotón.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelBotón.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelBotón.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelBotón.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelBotón.Style.GradientAngle = 90
        Me.ctrPanelBotón.TabIndex = 14
        '
        'RestauranteServidor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ctrPanelBotón)
        Me.Controls.Add(Me.ctrComentarios)
        Me.Controls.Add(Me.ctrTítulo)
        Me.Name = "RestauranteServidor"
        Me.Size = New System.Drawing.Size(189, 262)
        Me.ctrPanelBotón.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ctrComentarios As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTítulo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCambiarEstatus As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrNotifyIcon As NotifyIcon
    Friend WithEvents ctrPanelBotón As DevComponents.DotNetBar.PanelEx

End Class
End Namespace
