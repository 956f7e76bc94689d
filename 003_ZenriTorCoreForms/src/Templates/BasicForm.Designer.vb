Namespace Templates
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class BasicForm
        Inherits DevComponents.DotNetBar.Office2007Form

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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BasicForm))
            Me.ctrSuperTooltip = New DevComponents.DotNetBar.SuperTooltip()
            Me.ctrInformationBar = New DevComponents.DotNetBar.Bar()
            Me.ctrInformationItemTítulo = New DevComponents.DotNetBar.LabelItem()
            Me.ctrInformationItemDescripción = New DevComponents.DotNetBar.LabelItem()
            Me.ctrPanelWorkArea = New DevComponents.DotNetBar.PanelEx()
            Me.ctrAviso = New ZenriTor.Core.Forms.Controles.AvisoControl()
            Me.ctrEstiloProvider = New ZenriTor.Core.Forms.Controles.EstiloProvider()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'ctrSuperTooltip
            '
            Me.ctrSuperTooltip.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrSuperTooltip.DefaultTooltipSettings = New DevComponents.DotNetBar.SuperTooltipInfo("Título de la ayuda (ShortCut)", "", "Mensaje de ayuda." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<p></p>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
            "Aqui aparecerá el texto de ayuda del <b>control seleccionado.</b>", CType(My.Resources.Resources.Ayuda_48, System.Drawing.Image), Nothing, CType(18, DevComponents.DotNetBar.eTooltipColor), True, False, New System.Drawing.Size(250, 81))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "ToolTip")
            Me.ctrSuperTooltip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
            Me.ctrSuperTooltip.PositionBelowControl = False
            '
            'ctrInformationBar
            '
            Me.ctrInformationBar.AntiAlias = True
            Me.ctrInformationBar.BackColor = System.Drawing.Color.WhiteSmoke
            Me.ctrInformationBar.Dock = System.Windows.Forms.DockStyle.Top
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "BarraInformación")
            Me.ctrInformationBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.ctrInformationBar.IsMaximized = False
            Me.ctrInformationBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrInformationItemTítulo, Me.ctrInformationItemDescripción})
            Me.ctrInformationBar.Location = New System.Drawing.Point(0, 0)
            Me.ctrInformationBar.Name = "ctrInformationBar"
            Me.ctrInformationBar.PaddingLeft = 10
            Me.ctrInformationBar.PaddingRight = 10
            Me.ctrInformationBar.RoundCorners = False
            Me.ctrInformationBar.Size = New System.Drawing.Size(483, 40)
            Me.ctrInformationBar.Stretch = True
            Me.ctrInformationBar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
            Me.ctrInformationBar.TabIndex = 1
            Me.ctrInformationBar.TabStop = False
            '
            'ctrInformationItemTítulo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "BarraInformaciónTítulo")
            Me.ctrInformationItemTítulo.Font = New System.Drawing.Font("Segoe UI", 14.25!)
            Me.ctrInformationItemTítulo.ForeColor = System.Drawing.Color.Black
            Me.ctrInformationItemTítulo.Image = CType(resources.GetObject("ctrInformationItemTítulo.Image"), System.Drawing.Image)
            Me.ctrInformationItemTítulo.ImageTextSpacing = 5
            Me.ctrInformationItemTítulo.Name = "ctrInformationItemTítulo"
            Me.ctrInformationItemTítulo.Text = "<b>Título del formulario</b>"
            '
            'ctrInformationItemDescripción
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "BarraInformaciónDescripción")
            Me.ctrInformationItemDescripción.Font = New System.Drawing.Font("Segoe UI", 14.25!)
            Me.ctrInformationItemDescripción.ForeColor = System.Drawing.Color.White
            Me.ctrInformationItemDescripción.Image = CType(resources.GetObject("ctrInformationItemDescripción.Image"), System.Drawing.Image)
            Me.ctrInformationItemDescripción.ImageTextSpacing = 5
            Me.ctrInformationItemDescripción.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
            Me.ctrInformationItemDescripción.Name = "ctrInformationItemDescripción"
            '
            'ctrPanelWorkArea
            '
            Me.ctrPanelWorkArea.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrPanelWorkArea.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
            Me.ctrPanelWorkArea.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelWorkArea.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "AreaDeTrabajo")
            Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
            Me.ctrPanelWorkArea.Name = "ctrPanelWorkArea"
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(483, 262)
            Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
            Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
            Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
            Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
            Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
            Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
            Me.ctrPanelWorkArea.Style.GradientAngle = 90
            Me.ctrPanelWorkArea.TabIndex = 2
            '
            'ctrAviso
            '
            Me.ctrAviso.AutoSize = True
            Me.ctrAviso.BackColor1Error = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(106, Byte), Integer))
            Me.ctrAviso.BackColor1Normal = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(179, Byte), Integer))
            Me.ctrAviso.BackColor2Error = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.ctrAviso.BackColor2Normal = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(136, Byte), Integer))
            Me.ctrAviso.BorderColorError = System.Drawing.Color.DarkRed
            Me.ctrAviso.BorderColorNormal = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(17, Byte), Integer))
            Me.ctrAviso.EfectoImagenColorError = System.Drawing.Color.White
            Me.ctrAviso.EfectoImagenColorNormal = System.Drawing.Color.Black
            Me.ctrAviso.EfectoImagenError = ZenriTor.Core.Forms.Controles.AvisoControl.TipoEfectosEnum.ChangeColor
            Me.ctrAviso.EfectoImagenNormal = ZenriTor.Core.Forms.Controles.AvisoControl.TipoEfectosEnum.ChangeColor
            Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, "BarraAviso")
            Me.ctrAviso.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrAviso.ForeColorError = System.Drawing.Color.White
            Me.ctrAviso.ForeColorNormal = System.Drawing.Color.Black
            Me.ctrAviso.ImagenError = CType(resources.GetObject("ctrAviso.ImagenError"), System.Drawing.Image)
            Me.ctrAviso.ImagenNormal = CType(resources.GetObject("ctrAviso.ImagenNormal"), System.Drawing.Image)
            Me.ctrAviso.IsError = False
            Me.ctrAviso.Location = New System.Drawing.Point(14, 9)
            Me.ctrAviso.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
            Me.ctrAviso.Name = "ctrAviso"
            Me.ctrAviso.Size = New System.Drawing.Size(455, 55)
            Me.ctrAviso.TabIndex = 4
            Me.ctrAviso.TabStop = False
            Me.ctrAviso.Visible = False
            '
            'BasicForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BottomLeftCornerSize = 0
            Me.BottomRightCornerSize = 0
            Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.75!)
            Me.ClientSize = New System.Drawing.Size(483, 302)
            Me.Controls.Add(Me.ctrAviso)
            Me.Controls.Add(Me.ctrPanelWorkArea)
            Me.Controls.Add(Me.ctrInformationBar)
            Me.DoubleBuffered = True
            Me.EnableGlass = False
            Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.HelpButton = True
            Me.KeyPreview = True
            Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "BasicForm"
            Me.ShowInTaskbar = False
            Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
            Me.Text = "BasicForm"
            Me.TitleText = "<font size=""11"">BasicForm</font>"
            Me.TopLeftCornerSize = 0
            Me.TopRightCornerSize = 0
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Protected WithEvents ctrInformationBar As DevComponents.DotNetBar.Bar
        Protected WithEvents ctrPanelWorkArea As DevComponents.DotNetBar.PanelEx
        Protected WithEvents ctrAviso As ZenriTor.Core.Forms.Controles.AvisoControl
        Protected WithEvents ctrSuperTooltip As DevComponents.DotNetBar.SuperTooltip
        Protected WithEvents ctrInformationItemTítulo As DevComponents.DotNetBar.LabelItem
        Protected WithEvents ctrInformationItemDescripción As DevComponents.DotNetBar.LabelItem
        Protected WithEvents ctrEstiloProvider As ZenriTor.Core.Forms.Controles.EstiloProvider

    End Class
End Namespace
