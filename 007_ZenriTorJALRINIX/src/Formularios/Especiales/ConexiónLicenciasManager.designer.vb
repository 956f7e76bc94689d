Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ConexiónLicenciasManager
    Inherits Core.Forms.Templates.BasicForm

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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ConexiónLicenciasManager))
        Me.ctrBackgroundWorker = New Core.Forms.Controles.SpecialBackgroundWorker()
        Me.ctrTítuloFechas = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrProgresoCircular = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ctrPanelCentral = New DevComponents.DotNetBar.PanelEx()
        CType(Me.ctrInformationBar, ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelCentral.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Módulos.Constantes.PanelNovedadesEstilo)
        Me.ctrInformationBar.Size = New System.Drawing.Size(483, 29)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPanelCentral)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Nothing)
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 0)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(0)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(429, 101)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ctrPanelWorkArea.Style.BorderColor.Color = System.Drawing.Color.Gray
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(43, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Módulos.Constantes.EstiloSuperTooltip)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Módulos.Constantes.InformationBarTítuloEstilo)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.Aplicacion_FONT
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.AdministradorDeConexiones
        Me.ctrInformationItemTítulo.Width = 500
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Módulos.Constantes.InformationBarDescripciónEstilo)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.estrellas_24x24
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ctrTítuloFechas
        '
        Me.ctrTítuloFechas.AutoSize = True
        Me.ctrTítuloFechas.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloFechas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloFechas, Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoSeccionNegrita)
        Me.ctrTítuloFechas.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ctrTítuloFechas.ForeColor = System.Drawing.Color.Black
        Me.ctrTítuloFechas.Location = New System.Drawing.Point(92, 16)
        Me.ctrTítuloFechas.Name = "ctrTítuloFechas"
        Me.ctrTítuloFechas.Size = New System.Drawing.Size(319, 24)
        Me.ctrTítuloFechas.TabIndex = 3
        Me.ctrTítuloFechas.Text = "Conectando con Licencias Manager..."
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoSeccionNegrita)
        Me.LabelX1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(92, 40)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(265, 38)
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "Esta operación puede demorar 20 segundos o más." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Espere..."
        '
        'ctrProgresoCircular
        '
        Me.ctrProgresoCircular.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgresoCircular, Global.ZenriTor.JALRINIX.My.Resources.Resources.ProgresoCircularEspecial)
        Me.ctrProgresoCircular.FocusCuesEnabled = False
        Me.ctrProgresoCircular.Location = New System.Drawing.Point(14, 16)
        Me.ctrProgresoCircular.Name = "ctrProgresoCircular"
        Me.ctrProgresoCircular.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.ctrProgresoCircular.ProgressColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ctrProgresoCircular.Size = New System.Drawing.Size(66, 64)
        Me.ctrProgresoCircular.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.ctrProgresoCircular.TabIndex = 0
        Me.ctrProgresoCircular.TabStop = False
        '
        'ctrPanelCentral
        '
        Me.ctrPanelCentral.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelCentral.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ctrPanelCentral.Controls.Add(Me.ctrProgresoCircular)
        Me.ctrPanelCentral.Controls.Add(Me.LabelX1)
        Me.ctrPanelCentral.Controls.Add(Me.ctrTítuloFechas)
        Me.ctrPanelCentral.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelCentral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelCentral, Nothing)
        Me.ctrPanelCentral.Location = New System.Drawing.Point(0, 0)
        Me.ctrPanelCentral.Name = "ctrPanelCentral"
        Me.ctrPanelCentral.Size = New System.Drawing.Size(429, 101)
        Me.ctrPanelCentral.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelCentral.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrPanelCentral.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ctrPanelCentral.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelCentral.Style.BorderColor.Color = System.Drawing.Color.Gray
        Me.ctrPanelCentral.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelCentral.Style.GradientAngle = 90
        Me.ctrPanelCentral.TabIndex = 5
        '
        'ConexiónLicenciasManager
        '
        Me.AutoCloseOnEscape = False
        Me.AutoHelpButton = False
        Me.AutoIcon = False
        Me.AutoIconInformationBar = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoTítulo = False
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(429, 101)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.InformationBarMovible = False
        Me.InformationBarVisible = False
        Me.Name = "ConexiónLicenciasManager"
        Me.PanelWorkAreaMovible = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TitleText = "EtiquetasDatoExtrae"
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrInformationBar, ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelCentral.ResumeLayout(False)
        Me.ctrPanelCentral.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrPanelCentral As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrProgresoCircular As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTítuloFechas As DevComponents.DotNetBar.LabelX
End Class
End Namespace
