Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcercaDe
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcercaDe))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCorreoSoporte = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCorreoVentas = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrVigencia = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNúmeroDeSerie = New DevComponents.DotNetBar.LabelX()
        Me.ctrEmpresa = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrIcono = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombre = New DevComponents.DotNetBar.LabelX()
        Me.ctrVersión = New DevComponents.DotNetBar.LabelX()
        Me.ctrAdvertencia = New DevComponents.DotNetBar.LabelX()
        Me.ctrMarca = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "BarraInformación")
        Me.ctrInformationBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrInformationBar.Size = New System.Drawing.Size(548, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX1)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrIcono)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrNombre)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrVersión)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrMarca)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrAdvertencia)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "AreaDeTrabajo")
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(548, 285)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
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
        Me.ctrInformationItemTítulo.Symbol = ChrW(61546)
        Me.ctrInformationItemTítulo.SymbolSize = 20.0!
        Me.ctrInformationItemTítulo.Text = "<b>Acerca de...</b>"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "BarraInformaciónDescripción")
        Me.ctrInformationItemDescripción.Image = My.Resources.Resources.ZenriTorAF02_32
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCorreoSoporte)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCorreoVentas)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "BarraBotones")
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 325)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(548, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.ctrButtonsBar.Style.BorderColor.Color = System.Drawing.Color.Black
        Me.ctrButtonsBar.Style.BorderSide = CType(4, DevComponents.DotNetBar.eBorderSide)
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 9
        Me.ctrButtonsBar.Tag = ""
        '
        'ctrCorreoSoporte
        '
        Me.ctrCorreoSoporte.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCorreoSoporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrCorreoSoporte.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCorreoSoporte, "Botón")
        Me.ctrCorreoSoporte.Location = New System.Drawing.Point(212, 11)
        Me.ctrCorreoSoporte.Name = "ctrCorreoSoporte"
        Me.ctrCorreoSoporte.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.ctrCorreoSoporte.Size = New System.Drawing.Size(206, 23)
        Me.ctrCorreoSoporte.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrCorreoSoporte.Symbol = ChrW(61443)
        Me.ctrCorreoSoporte.SymbolSize = 10.0!
        Me.ctrCorreoSoporte.TabIndex = 2
        Me.ctrCorreoSoporte.Text = "<b>F3</b> Departamento de soporte"
        '
        'ctrCorreoVentas
        '
        Me.ctrCorreoVentas.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCorreoVentas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrCorreoVentas.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCorreoVentas, "Botón")
        Me.ctrCorreoVentas.Location = New System.Drawing.Point(12, 11)
        Me.ctrCorreoVentas.Name = "ctrCorreoVentas"
        Me.ctrCorreoVentas.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrCorreoVentas.Size = New System.Drawing.Size(194, 23)
        Me.ctrCorreoVentas.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrCorreoVentas.Symbol = ChrW(61443)
        Me.ctrCorreoVentas.SymbolSize = 10.0!
        Me.ctrCorreoVentas.TabIndex = 1
        Me.ctrCorreoVentas.Text = "<b>F2</b> Departamento de ventas"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "Botón")
        Me.ctrCancelar.Location = New System.Drawing.Point(451, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ctrCancelar.Symbol = ChrW(61453)
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 0
        Me.ctrCancelar.Text = "<b>Esc</b> Cerrar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrShadowPanel.Controls.Add(Me.ctrVigencia)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNúmeroDeSerie)
        Me.ctrShadowPanel.Controls.Add(Me.ctrEmpresa)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "Panel")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 95)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(540, 106)
        Me.ctrShadowPanel.TabIndex = 35
        '
        'ctrVigencia
        '
        Me.ctrVigencia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrVigencia.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrVigencia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrVigencia, "LabelNormal")
        Me.ctrVigencia.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.ctrVigencia.ForeColor = System.Drawing.Color.Black
        Me.ctrVigencia.Location = New System.Drawing.Point(146, 69)
        Me.ctrVigencia.Name = "ctrVigencia"
        Me.ctrVigencia.Size = New System.Drawing.Size(375, 20)
        Me.ctrVigencia.TabIndex = 48
        Me.ctrVigencia.Text = "01 DE ENERO DE 2020"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, "LabelNormal")
        Me.LabelX6.Location = New System.Drawing.Point(17, 69)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(123, 20)
        Me.LabelX6.TabIndex = 47
        Me.LabelX6.Text = "Vigencia:"
        Me.LabelX6.WordWrap = True
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, "LabelNormal")
        Me.LabelX2.Location = New System.Drawing.Point(17, 17)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(123, 20)
        Me.LabelX2.TabIndex = 43
        Me.LabelX2.Text = "Empresa:"
        Me.LabelX2.WordWrap = True
        '
        'ctrNúmeroDeSerie
        '
        Me.ctrNúmeroDeSerie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNúmeroDeSerie.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrNúmeroDeSerie.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmeroDeSerie, "LabelNormal")
        Me.ctrNúmeroDeSerie.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.ctrNúmeroDeSerie.ForeColor = System.Drawing.Color.Black
        Me.ctrNúmeroDeSerie.Location = New System.Drawing.Point(146, 43)
        Me.ctrNúmeroDeSerie.Name = "ctrNúmeroDeSerie"
        Me.ctrNúmeroDeSerie.Size = New System.Drawing.Size(375, 20)
        Me.ctrNúmeroDeSerie.TabIndex = 46
        Me.ctrNúmeroDeSerie.Text = "ABABCABAAA"
        '
        'ctrEmpresa
        '
        Me.ctrEmpresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEmpresa.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrEmpresa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpresa, "LabelNormal")
        Me.ctrEmpresa.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.ctrEmpresa.ForeColor = System.Drawing.Color.Black
        Me.ctrEmpresa.Location = New System.Drawing.Point(146, 17)
        Me.ctrEmpresa.Name = "ctrEmpresa"
        Me.ctrEmpresa.Size = New System.Drawing.Size(375, 20)
        Me.ctrEmpresa.TabIndex = 45
        Me.ctrEmpresa.Text = "SISTEMA DEMOSTRATIVO"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, "LabelNormal")
        Me.LabelX3.Location = New System.Drawing.Point(17, 43)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(123, 20)
        Me.LabelX3.TabIndex = 44
        Me.LabelX3.Text = "Número de serie:"
        Me.LabelX3.WordWrap = True
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "LabelGroup")
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.LabelX1.Location = New System.Drawing.Point(12, 78)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(273, 20)
        Me.LabelX1.Symbol = ChrW(61758)
        Me.LabelX1.SymbolSize = 15.0!
        Me.LabelX1.TabIndex = 41
        Me.LabelX1.Text = " Información de la licencia:"
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX1.WordWrap = True
        '
        'ctrIcono
        '
        Me.ctrIcono.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrIcono.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrIcono.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIcono, Nothing)
        Me.ctrIcono.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrIcono.ForeColor = System.Drawing.Color.White
        Me.ctrIcono.Image = My.Resources.Resources.ZenriTorAF02_72
        Me.ctrIcono.Location = New System.Drawing.Point(8, 0)
        Me.ctrIcono.Name = "ctrIcono"
        Me.ctrIcono.Size = New System.Drawing.Size(72, 72)
        Me.ctrIcono.TabIndex = 40
        Me.ctrIcono.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrIcono.WordWrap = True
        '
        'ctrNombre
        '
        Me.ctrNombre.AutoSize = True
        Me.ctrNombre.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrNombre.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, "LabelNormal")
        Me.ctrNombre.Font = New System.Drawing.Font("Impact", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.Location = New System.Drawing.Point(89, 9)
        Me.ctrNombre.Name = "ctrNombre"
        Me.ctrNombre.Size = New System.Drawing.Size(130, 50)
        Me.ctrNombre.TabIndex = 36
        Me.ctrNombre.Text = "ZenriTor"
        Me.ctrNombre.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrNombre.WordWrap = True
        '
        'ctrVersión
        '
        Me.ctrVersión.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrVersión.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrVersión.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrVersión, "LabelNormal")
        Me.ctrVersión.Location = New System.Drawing.Point(444, 71)
        Me.ctrVersión.Name = "ctrVersión"
        Me.ctrVersión.Size = New System.Drawing.Size(88, 18)
        Me.ctrVersión.TabIndex = 37
        Me.ctrVersión.Text = "Versión: 0.0.0.0"
        Me.ctrVersión.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrVersión.WordWrap = True
        '
        'ctrAdvertencia
        '
        Me.ctrAdvertencia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAdvertencia.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrAdvertencia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAdvertencia, "LabelNormal")
        Me.ctrAdvertencia.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ctrAdvertencia.Location = New System.Drawing.Point(12, 208)
        Me.ctrAdvertencia.Name = "ctrAdvertencia"
        Me.ctrAdvertencia.Size = New System.Drawing.Size(526, 68)
        Me.ctrAdvertencia.TabIndex = 39
        Me.ctrAdvertencia.Text = resources.GetString("ctrAdvertencia.Text")
        Me.ctrAdvertencia.TextLineAlignment = System.Drawing.StringAlignment.Far
        Me.ctrAdvertencia.WordWrap = True
        '
        'ctrMarca
        '
        Me.ctrMarca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMarca.AutoSize = True
        Me.ctrMarca.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrMarca.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMarca, "LabelNormal")
        Me.ctrMarca.Font = New System.Drawing.Font("Impact", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrMarca.Location = New System.Drawing.Point(404, -5)
        Me.ctrMarca.Name = "ctrMarca"
        Me.ctrMarca.Size = New System.Drawing.Size(127, 83)
        Me.ctrMarca.TabIndex = 38
        Me.ctrMarca.Text = "AF02"
        Me.ctrMarca.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrMarca.TextLineAlignment = System.Drawing.StringAlignment.Far
        Me.ctrMarca.WordWrap = True
        '
        'AcercaDe
        '
        Me.AcceptButton = Me.ctrCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.ctrCancelar
        Me.ClientSize = New System.Drawing.Size(548, 368)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "AcercaDe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TitleText = "<font size=""11"">ZenriTor.Core v2020.0.0.0 - Nucleo de las aplicaciones de NegoPr" & _
    "o</font>"
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelWorkArea.PerformLayout()
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCorreoSoporte As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrCorreoVentas As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrIcono As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrVersión As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAdvertencia As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMarca As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrVigencia As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNúmeroDeSerie As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEmpresa As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
