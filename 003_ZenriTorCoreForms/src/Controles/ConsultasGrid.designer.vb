Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsultasGrid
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ctrDataGridTotales = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.ctrDataGridDetalle = New DevComponents.DotNetBar.Controls.DataGridViewX()
        CType(Me.ctrDataGridTotales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrDataGridDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrDataGridTotales
        '
        Me.ctrDataGridTotales.AllowUserToAddRows = False
        Me.ctrDataGridTotales.AllowUserToDeleteRows = False
        Me.ctrDataGridTotales.AllowUserToResizeColumns = False
        Me.ctrDataGridTotales.AllowUserToResizeRows = False
        Me.ctrDataGridTotales.BackgroundColor = System.Drawing.SystemColors.Control
        Me.ctrDataGridTotales.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ctrDataGridTotales.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ctrDataGridTotales.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ctrDataGridTotales.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ctrDataGridTotales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ctrDataGridTotales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ctrDataGridTotales.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ctrDataGridTotales.DefaultCellStyle = DataGridViewCellStyle2
        Me.ctrDataGridTotales.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrDataGridTotales.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ctrDataGridTotales.Enabled = False
        Me.ctrDataGridTotales.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ctrDataGridTotales.HighlightSelectedColumnHeaders = False
        Me.ctrDataGridTotales.Location = New System.Drawing.Point(0, 221)
        Me.ctrDataGridTotales.Name = "ctrDataGridTotales"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ctrDataGridTotales.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ctrDataGridTotales.RowHeadersVisible = False
        Me.ctrDataGridTotales.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.ctrDataGridTotales.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.ctrDataGridTotales.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ctrDataGridTotales.SelectAllSignVisible = False
        Me.ctrDataGridTotales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ctrDataGridTotales.Size = New System.Drawing.Size(382, 25)
        Me.ctrDataGridTotales.TabIndex = 11
        '
        'ctrDataGridDetalle
        '
        Me.ctrDataGridDetalle.AllowUserToAddRows = False
        Me.ctrDataGridDetalle.AllowUserToDeleteRows = False
        Me.ctrDataGridDetalle.AllowUserToResizeRows = False
        Me.ctrDataGridDetalle.BackgroundColor = System.Drawing.Color.White
        Me.ctrDataGridDetalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ctrDataGridDetalle.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ctrDataGridDetalle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.ctrDataGridDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ctrDataGridDetalle.DefaultCellStyle = DataGridViewCellStyle6
        Me.ctrDataGridDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrDataGridDetalle.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ctrDataGridDetalle.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ctrDataGridDetalle.HighlightSelectedColumnHeaders = False
        Me.ctrDataGridDetalle.Location = New System.Drawing.Point(0, 0)
        Me.ctrDataGridDetalle.Name = "ctrDataGridDetalle"
        Me.ctrDataGridDetalle.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ctrDataGridDetalle.SelectAllSignVisible = False
        Me.ctrDataGridDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ctrDataGridDetalle.Size = New System.Drawing.Size(382, 221)
        Me.ctrDataGridDetalle.TabIndex = 10
        '
        'ConsultasGrid
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ctrDataGridDetalle)
        Me.Controls.Add(Me.ctrDataGridTotales)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "ConsultasGrid"
        Me.Size = New System.Drawing.Size(382, 246)
        CType(Me.ctrDataGridTotales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrDataGridDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrDataGridTotales As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ctrDataGridDetalle As DevComponents.DotNetBar.Controls.DataGridViewX
End Class
End Namespace
