Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AplicaciónPagos
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ctrImporte = New DevComponents.Editors.DoubleInput()
        Me.ctrSaldo = New DevComponents.Editors.DoubleInput()
        Me.ctrFechaEmisión = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrFolio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTipo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrFechaVencimiento = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrSucursal = New DevComponents.DotNetBar.Controls.TextBoxX()
        CType(Me.ctrImporte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrSaldo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrImporte
        '
        '
        '
        '
        Me.ctrImporte.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.ctrImporte.BackgroundStyle.BackColor2 = System.Drawing.SystemColors.Window
        Me.ctrImporte.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrImporte.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrImporte.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrImporte.DisplayFormat = "- c"
        Me.ctrImporte.FocusHighlightEnabled = True
        Me.ctrImporte.Increment = 1.0R
        Me.ctrImporte.Location = New System.Drawing.Point(690, 2)
        Me.ctrImporte.MaxValue = 99999999.0R
        Me.ctrImporte.MinValue = 0R
        Me.ctrImporte.Name = "ctrImporte"
        Me.ctrImporte.Size = New System.Drawing.Size(103, 23)
        Me.ctrImporte.TabIndex = 6
        Me.ctrImporte.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrSaldo
        '
        '
        '
        '
        Me.ctrSaldo.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.ctrSaldo.BackgroundStyle.BackColor2 = System.Drawing.SystemColors.Window
        Me.ctrSaldo.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrSaldo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSaldo.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrSaldo.DisplayFormat = "- c"
        Me.ctrSaldo.FocusHighlightEnabled = True
        Me.ctrSaldo.Increment = 1.0R
        Me.ctrSaldo.IsInputReadOnly = True
        Me.ctrSaldo.Location = New System.Drawing.Point(581, 2)
        Me.ctrSaldo.MaxValue = 99999999.0R
        Me.ctrSaldo.MinValue = 0R
        Me.ctrSaldo.Name = "ctrSaldo"
        Me.ctrSaldo.Size = New System.Drawing.Size(103, 23)
        Me.ctrSaldo.TabIndex = 5
        Me.ctrSaldo.TabStop = False
        Me.ctrSaldo.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrFechaEmisión
        '
        Me.ctrFechaEmisión.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrFechaEmisión.Border.Class = "TextBoxBorder"
        Me.ctrFechaEmisión.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaEmisión.FocusHighlightEnabled = True
        Me.ctrFechaEmisión.Location = New System.Drawing.Point(409, 2)
        Me.ctrFechaEmisión.Name = "ctrFechaEmisión"
        Me.ctrFechaEmisión.PreventEnterBeep = True
        Me.ctrFechaEmisión.ReadOnly = True
        Me.ctrFechaEmisión.Size = New System.Drawing.Size(80, 23)
        Me.ctrFechaEmisión.TabIndex = 3
        Me.ctrFechaEmisión.TabStop = False
        Me.ctrFechaEmisión.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ctrFolio
        '
        Me.ctrFolio.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrFolio.Border.Class = "TextBoxBorder"
        Me.ctrFolio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFolio.FocusHighlightEnabled = True
        Me.ctrFolio.Location = New System.Drawing.Point(302, 2)
        Me.ctrFolio.Name = "ctrFolio"
        Me.ctrFolio.PreventEnterBeep = True
        Me.ctrFolio.ReadOnly = True
        Me.ctrFolio.Size = New System.Drawing.Size(101, 23)
        Me.ctrFolio.TabIndex = 2
        Me.ctrFolio.TabStop = False
        Me.ctrFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ctrTipo
        '
        Me.ctrTipo.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrTipo.Border.Class = "TextBoxBorder"
        Me.ctrTipo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTipo.FocusHighlightEnabled = True
        Me.ctrTipo.Location = New System.Drawing.Point(107, 2)
        Me.ctrTipo.Name = "ctrTipo"
        Me.ctrTipo.PreventEnterBeep = True
        Me.ctrTipo.ReadOnly = True
        Me.ctrTipo.Size = New System.Drawing.Size(189, 23)
        Me.ctrTipo.TabIndex = 1
        Me.ctrTipo.TabStop = False
        '
        'ctrFechaVencimiento
        '
        Me.ctrFechaVencimiento.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrFechaVencimiento.Border.Class = "TextBoxBorder"
        Me.ctrFechaVencimiento.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaVencimiento.FocusHighlightEnabled = True
        Me.ctrFechaVencimiento.Location = New System.Drawing.Point(495, 2)
        Me.ctrFechaVencimiento.Name = "ctrFechaVencimiento"
        Me.ctrFechaVencimiento.PreventEnterBeep = True
        Me.ctrFechaVencimiento.ReadOnly = True
        Me.ctrFechaVencimiento.Size = New System.Drawing.Size(80, 23)
        Me.ctrFechaVencimiento.TabIndex = 4
        Me.ctrFechaVencimiento.TabStop = False
        Me.ctrFechaVencimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ctrSucursal
        '
        Me.ctrSucursal.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrSucursal.Border.Class = "TextBoxBorder"
        Me.ctrSucursal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSucursal.FocusHighlightEnabled = True
        Me.ctrSucursal.Location = New System.Drawing.Point(0, 2)
        Me.ctrSucursal.Name = "ctrSucursal"
        Me.ctrSucursal.PreventEnterBeep = True
        Me.ctrSucursal.ReadOnly = True
        Me.ctrSucursal.Size = New System.Drawing.Size(101, 23)
        Me.ctrSucursal.TabIndex = 0
        '
        'AplicaciónPagos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ctrSucursal)
        Me.Controls.Add(Me.ctrFechaVencimiento)
        Me.Controls.Add(Me.ctrImporte)
        Me.Controls.Add(Me.ctrSaldo)
        Me.Controls.Add(Me.ctrFechaEmisión)
        Me.Controls.Add(Me.ctrFolio)
        Me.Controls.Add(Me.ctrTipo)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AplicaciónPagos"
        Me.Size = New System.Drawing.Size(799, 30)
        CType(Me.ctrImporte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrSaldo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrImporte As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrSaldo As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrFechaEmisión As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrFolio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrFechaVencimiento As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrSucursal As DevComponents.DotNetBar.Controls.TextBoxX
End Class
End Namespace
