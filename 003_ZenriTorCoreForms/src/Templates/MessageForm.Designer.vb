Namespace Templates
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MessageForm
    Inherits ZenriTor.Core.Forms.Templates.BasicForm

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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageForm))
        Me.ctrCheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ctrBotón2 = New DevComponents.DotNetBar.ButtonX()
        Me.ctrBotón1 = New DevComponents.DotNetBar.ButtonX()
        Me.ctrMoreInformation = New DevComponents.DotNetBar.LabelX()
        Me.ctrMensaje = New DevComponents.DotNetBar.LabelX()
        Me.ctrPanelInformation = New DevComponents.DotNetBar.PanelEx()
        Me.ctrInformation = New DevComponents.DotNetBar.LabelX()
        Me.ctrBotón3 = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCopiarMensaje = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "BarraInformación")
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrCopiarMensaje)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrMensaje)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrMoreInformation)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrBotón3)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrBotón1)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPanelInformation)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrBotón2)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrCheckBox)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "AreaDeTrabajo")
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 0)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(514, 291)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, "BarraAviso")
        Me.ctrAviso.Location = New System.Drawing.Point(78, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(327, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "ToolTip")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "BarraInformaciónTítulo")
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "BarraInformaciónDescripción")
        Me.ctrInformationItemDescripción.Image = CType(resources.GetObject("ctrInformationItemDescripción.Image"), System.Drawing.Image)
        '
        'ctrCheckBox
        '
        Me.ctrCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCheckBox.AutoSize = True
        Me.ctrCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ctrCheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCheckBox, "CheckBox")
        Me.ctrCheckBox.FocusCuesEnabled = False
        Me.ctrCheckBox.Font = New System.Drawing.Font("Segoe UI", 6.75!)
        Me.ctrCheckBox.ForeColor = System.Drawing.Color.Black
        Me.ctrCheckBox.Location = New System.Drawing.Point(351, 31)
        Me.ctrCheckBox.Name = "ctrCheckBox"
        Me.ctrCheckBox.Size = New System.Drawing.Size(149, 15)
        Me.ctrCheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrCheckBox.TabIndex = 9
        Me.ctrCheckBox.TabStop = False
        Me.ctrCheckBox.Text = "F5 - NO VOLVER A &PREGUNTAR"
        Me.ctrCheckBox.TextColor = System.Drawing.Color.Black
        Me.ctrCheckBox.Visible = False
        '
        'ctrBotón2
        '
        Me.ctrBotón2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBotón2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBotón2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrBotón2.DialogResult = System.Windows.Forms.DialogResult.No
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBotón2, "Botón")
        Me.ctrBotón2.Location = New System.Drawing.Point(346, 256)
        Me.ctrBotón2.Name = "ctrBotón2"
        Me.ctrBotón2.Size = New System.Drawing.Size(75, 23)
        Me.ctrBotón2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrBotón2.SymbolSize = 10.0!
        Me.ctrBotón2.TabIndex = 8
        Me.ctrBotón2.Text = "&No"
        '
        'ctrBotón1
        '
        Me.ctrBotón1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBotón1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBotón1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrBotón1.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBotón1, "Botón")
        Me.ctrBotón1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrBotón1.Location = New System.Drawing.Point(265, 256)
        Me.ctrBotón1.Name = "ctrBotón1"
        Me.ctrBotón1.Size = New System.Drawing.Size(75, 23)
        Me.ctrBotón1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrBotón1.SymbolSize = 10.0!
        Me.ctrBotón1.TabIndex = 7
        Me.ctrBotón1.Text = "&Si"
        '
        'ctrMoreInformation
        '
        Me.ctrMoreInformation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrMoreInformation.BackColor = System.Drawing.Color.Transparent
        Me.ctrMoreInformation.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMoreInformation, "Link")
        Me.ctrMoreInformation.Font = New System.Drawing.Font("Segoe UI", 7.75!)
        Me.ctrMoreInformation.ForeColor = System.Drawing.Color.Black
        Me.ctrMoreInformation.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.HideMore_19
        Me.ctrMoreInformation.Location = New System.Drawing.Point(12, 265)
        Me.ctrMoreInformation.Name = "ctrMoreInformation"
        Me.ctrMoreInformation.Size = New System.Drawing.Size(196, 19)
        Me.ctrMoreInformation.Symbol = ChrW(&HF067)
        Me.ctrMoreInformation.SymbolSize = 13.0!
        Me.ctrMoreInformation.TabIndex = 10
        Me.ctrMoreInformation.Tag = "MOSTRAR"
        Me.ctrMoreInformation.Text = " F3 - OCULTAR DETALLES"
        '
        'ctrMensaje
        '
        Me.ctrMensaje.AutoSize = True
        Me.ctrMensaje.BackColor = System.Drawing.Color.Transparent
        Me.ctrMensaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMensaje, "LabelNormal")
        Me.ctrMensaje.Font = New System.Drawing.Font("Segoe UI", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrMensaje.ForeColor = System.Drawing.Color.Black
        Me.ctrMensaje.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.ZenriTor_32
        Me.ctrMensaje.Location = New System.Drawing.Point(10, 6)
        Me.ctrMensaje.Name = "ctrMensaje"
        Me.ctrMensaje.Size = New System.Drawing.Size(98, 36)
        Me.ctrMensaje.TabIndex = 6
        Me.ctrMensaje.Text = " Mensaje"
        '
        'ctrPanelInformation
        '
        Me.ctrPanelInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPanelInformation.AutoScroll = True
        Me.ctrPanelInformation.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelInformation.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrPanelInformation.Controls.Add(Me.ctrInformation)
        Me.ctrPanelInformation.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelInformation, "Panel")
        Me.ctrPanelInformation.Location = New System.Drawing.Point(12, 55)
        Me.ctrPanelInformation.Name = "ctrPanelInformation"
        Me.ctrPanelInformation.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrPanelInformation.Size = New System.Drawing.Size(490, 183)
        Me.ctrPanelInformation.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelInformation.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrPanelInformation.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrPanelInformation.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelInformation.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPanelInformation.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrPanelInformation.Style.GradientAngle = 90
        Me.ctrPanelInformation.TabIndex = 12
        '
        'ctrInformation
        '
        Me.ctrInformation.AutoSize = True
        Me.ctrInformation.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformation, Nothing)
        Me.ctrInformation.Location = New System.Drawing.Point(7, 4)
        Me.ctrInformation.MaximumSize = New System.Drawing.Size(450, 0)
        Me.ctrInformation.Name = "ctrInformation"
        Me.ctrInformation.Size = New System.Drawing.Size(0, 0)
        Me.ctrInformation.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrInformation.TabIndex = 0
        Me.ctrInformation.WordWrap = True
        '
        'ctrBotón3
        '
        Me.ctrBotón3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBotón3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBotón3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrBotón3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBotón3, "Botón")
        Me.ctrBotón3.Location = New System.Drawing.Point(427, 256)
        Me.ctrBotón3.Name = "ctrBotón3"
        Me.ctrBotón3.Size = New System.Drawing.Size(75, 23)
        Me.ctrBotón3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrBotón3.SymbolSize = 10.0!
        Me.ctrBotón3.TabIndex = 16
        Me.ctrBotón3.Text = "&Cancelar"
        '
        'ctrCopiarMensaje
        '
        Me.ctrCopiarMensaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrCopiarMensaje.BackColor = System.Drawing.Color.Transparent
        Me.ctrCopiarMensaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCopiarMensaje, "Link")
        Me.ctrCopiarMensaje.Font = New System.Drawing.Font("Segoe UI", 7.75!)
        Me.ctrCopiarMensaje.ForeColor = System.Drawing.Color.Black
        Me.ctrCopiarMensaje.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.HideMore_19
        Me.ctrCopiarMensaje.Location = New System.Drawing.Point(12, 243)
        Me.ctrCopiarMensaje.Name = "ctrCopiarMensaje"
        Me.ctrCopiarMensaje.Size = New System.Drawing.Size(196, 19)
        Me.ctrCopiarMensaje.Symbol = ChrW(&HF0C7)
        Me.ctrCopiarMensaje.SymbolSize = 13.0!
        Me.ctrCopiarMensaje.TabIndex = 24
        Me.ctrCopiarMensaje.Tag = ""
        Me.ctrCopiarMensaje.Text = " F2 - COPIAR AL PORTAPAPELES"
        '
        'MessageForm
        '
        Me.AcceptButton = Me.ctrBotón1
        Me.AutoCloseOnEscape = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.ctrBotón3
        Me.ClientSize = New System.Drawing.Size(514, 291)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.InformationBarVisible = False
        Me.Name = "MessageForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TitleText = "<font size=""11"">ZenriTor.Core v2020.0.0.0 - Nucleo de las aplicaciones de ZenriTor</font>"
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelWorkArea.PerformLayout()
        Me.ctrPanelInformation.ResumeLayout(False)
        Me.ctrPanelInformation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ctrBotón2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrBotón1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMoreInformation As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMensaje As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPanelInformation As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrInformation As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrBotón3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrCopiarMensaje As DevComponents.DotNetBar.LabelX
End Class
End Namespace
