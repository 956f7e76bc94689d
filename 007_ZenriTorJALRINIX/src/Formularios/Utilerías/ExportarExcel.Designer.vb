Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Namespace Formularios.Utilerías
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportarExcel
    Inherits ZenriTor.Core.Forms.Templates.BasicForm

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportarExcel))
        Me.ctrShadowPanel = New ShadowPanel()
        Me.LabelX1 = New LabelX()
        Me.ctrExportandoProgress = New ProgressBarX()
        Me.ctrBackgroundWorker = New SpecialBackgroundWorker()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrInformationBar
        '
        Me.ctrInformationBar.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "")
        Me.ctrInformationBar.Size = New System.Drawing.Size(386, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrPanelWorkArea.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(386, 116)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.BorderSide = eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrAviso
        '
        Me.ctrAviso.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(78, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(327, 46)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "")
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = ""
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "")
        Me.ctrInformationItemDescripción.Image = My.Resources.ImagenExcel
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrExportandoProgress)
        Me.ctrShadowPanel.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = ""
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(376, 106)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = eCornerType.Square
        Me.LabelX1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "")
        Me.LabelX1.Location = New System.Drawing.Point(90, 23)
        Me.LabelX1.Name = ""
        Me.LabelX1.Size = New System.Drawing.Size(194, 20)
        Me.LabelX1.Symbol = ""
        Me.LabelX1.SymbolSize = 13.0!
        Me.LabelX1.TabIndex = 8
        Me.LabelX1.Text = ""
        '
        'ctrExportandoProgress
        '
        Me.ctrExportandoProgress.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ctrExportandoProgress.BackgroundStyle.CornerType = eCornerType.Square
        Me.ctrExportandoProgress.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExportandoProgress, "")
        Me.ctrExportandoProgress.FocusCuesEnabled = False
        Me.ctrExportandoProgress.ForeColor = System.Drawing.Color.Black
        Me.ctrExportandoProgress.Location = New System.Drawing.Point(23, 54)
        Me.ctrExportandoProgress.Name = ""
        Me.ctrExportandoProgress.Size = New System.Drawing.Size(328, 27)
        Me.ctrExportandoProgress.Style = eDotNetBarStyle.StyleManagerControlled
        Me.ctrExportandoProgress.TabIndex = 7
        Me.ctrExportandoProgress.Text = "0%"
        Me.ctrExportandoProgress.TextVisible = True
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ExportarExcel
        '
        Me.AutoCloseOnEscape = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(386, 156)
        Me.ControlBox = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject(""), System.Drawing.Icon)
        Me.InformationBarMovible = False
        Me.Name = ""
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TitleText = ""
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrShadowPanel As ShadowPanel
    Friend WithEvents ctrBackgroundWorker As SpecialBackgroundWorker
    Friend WithEvents ctrExportandoProgress As ProgressBarX
    Friend WithEvents LabelX1 As LabelX
End Class
End Namespace
