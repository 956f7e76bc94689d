Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SistemaEspecial
    Inherits ZenriTor.Core.Forms.Templates.BasicForm

#Region "Métodos"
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SistemaEspecial))
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, jalrinix.EstiloInformationBar)
        Me.ctrInformationBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrCancelar)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, jalrinix.EstiloPanel)
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 0)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(440, 450)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackgroundImage = Global.ZenriTor.JALRINIX.My.Resources.Recursos.SistemaDemo
        Me.ctrPanelWorkArea.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Center
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Aviso.EstiloDetalleAviso)
        Me.ctrAviso.Location = New System.Drawing.Point(91, 9)
        Me.ctrAviso.Margin = New System.Windows.Forms.Padding(5, 7, 5, 7)
        Me.ctrAviso.Size = New System.Drawing.Size(301, 73)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, jalrinix.EstiloSuperTooltip)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, jalrinix.EstiloInformationItemTitulo)
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, jalrinix.EstiloInformationItemDescripcion)
        Me.ctrInformationItemDescripción.Image = CType(resources.GetObject("ctrInformationItemDescripción.Image"), System.Drawing.Image)
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.BackColor = System.Drawing.Color.Transparent
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Nothing)
        Me.ctrCancelar.FocusCuesEnabled = False
        Me.ctrCancelar.Location = New System.Drawing.Point(412, 5)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(23, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 3
        Me.ctrCancelar.TextColor = System.Drawing.Color.DimGray
        '
        'SistemaEspecial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(440, 450)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.HelpButton = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.InformationBarMovible = False
        Me.InformationBarVisible = False
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "SistemaEspecial"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TitleText = "TÍTULO"
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
#Region "Controles"
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
#End Region
End Class
End Namespace
