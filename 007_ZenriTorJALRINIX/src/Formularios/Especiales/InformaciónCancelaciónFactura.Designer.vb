Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InformaciónCancelaciónFactura
    Inherits Core.Forms.Templates.CatalogForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InformaciónCancelaciónFactura))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrMotivo04 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ctrMotivo03 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ctrMotivo02 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ctrMotivo01 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ctrUUIDDeSustitución = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, CType(resources.GetObject("$this.estilo"), String))
        Me.ctrToolBar.Location = New System.Drawing.Point(0, 29)
        Me.ctrToolBar.Size = New System.Drawing.Size(562, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, CType(resources.GetObject("$this.ctrToolItemDescription.estilo"), String))
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Mensajes.msg_descrCancelációnFactura
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, CType(resources.GetObject("$this.ctrToolItemSave.estilo"), String))
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, CType(resources.GetObject("$this.ctrToolItemClose.estilo"), String))
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, CType(resources.GetObject("$this.ctrToolItemNew.estilo"), String))
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, CType(resources.GetObject("$this.ctrToolItemEdit.estilo"), String))
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, CType(resources.GetObject("$this.ctrToolItemDelete.estilo"), String))
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, CType(resources.GetObject("$this.ctrToolItemSearch.estilo"), String))
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, CType(resources.GetObject("$this.ctrToolItemPrint.estilo"), String))
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, CType(resources.GetObject("$this.ctrStatusBar.estilo"), String))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 386)
        Me.ctrStatusBar.Size = New System.Drawing.Size(562, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, CType(resources.GetObject("$this.ctrStatusBarMessage.estilo"), String))
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, CType(resources.GetObject("$this.ctrStatusBarCaracteresDisponibles.estilo"), String))
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, CType(resources.GetObject("$this.ctrStatusBarProgreso.estilo"), String))
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, CType(resources.GetObject("$this.ctrStatusBarRegistro.estilo"), String))
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, CType(resources.GetObject("$this.ctrStatusBarArea1.estilo"), String))
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, CType(resources.GetObject("$this.ctrStatusBarArea2.estilo"), String))
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, CType(resources.GetObject("$this.ctrStatusBarArea3.estilo"), String))
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, CType(resources.GetObject("$this.ctrStatusBarArea4.estilo"), String))
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, CType(resources.GetObject("$this.ctrStatusBarArea5.estilo"), String))
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, CType(resources.GetObject("$this.ctrInformationBar.estilo"), String))
        Me.ctrInformationBar.Size = New System.Drawing.Size(562, 29)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, CType(resources.GetObject("$this.ctrPanelWorkArea.estilo"), String))
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 85)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(562, 258)
        '
        '
        '
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(122, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, CType(resources.GetObject("$this.ctrSuperTooltip.estilo"), String))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, CType(resources.GetObject("$this.ctrInformationItemTítulo.estilo"), String))
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.CodigoTexto.sym_DialogTitle
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Etiquetas.lbl_Cancelación
        Me.ctrInformationItemTítulo.Width = 500
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, CType(resources.GetObject("$this.ctrInformationItemDescripción.estilo"), String))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Imagenes.img_Cancelation_Information_Information_24
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, CType(resources.GetObject("$this.ctrButtonsBar.estilo"), String))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 343)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(562, 43)
        '
        '
        '
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, CType(resources.GetObject("$this.ctrCancelar.estilo"), String))
        Me.ctrCancelar.Location = New System.Drawing.Point(465, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.CodigoTexto.sym_Cancel
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.Botones.btn_Close
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, CType(resources.GetObject("$this.ctrGuardar.estilo"), String))
        Me.ctrGuardar.Location = New System.Drawing.Point(364, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrGuardar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.CodigoTexto.sym_Accept
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 0
        Me.ctrGuardar.Text = Global.ZenriTor.JALRINIX.My.Resources.Botones.btn_Accept
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrMotivo04)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMotivo03)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMotivo02)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMotivo01)
        Me.ctrShadowPanel.Controls.Add(Me.ctrUUIDDeSustitución)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.BordesSombreados
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, CType(resources.GetObject("$this.ctrShadowPanel.estilo"), String))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(552, 248)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrMotivo04
        '
        Me.ctrMotivo04.AutoSize = True
        '
        '
        '
        Me.ctrMotivo04.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMotivo04.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.CheckBox
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMotivo04, CType(resources.GetObject("$this.ctrMotivo04.estilo"), String))
        Me.ctrMotivo04.Location = New System.Drawing.Point(74, 181)
        Me.ctrMotivo04.Name = "ctrMotivo04"
        Me.ctrMotivo04.Size = New System.Drawing.Size(371, 20)
        Me.ctrMotivo04.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrMotivo04.TabIndex = 7
        Me.ctrMotivo04.Text = Global.ZenriTor.JALRINIX.My.Resources.Etiquetas.lbl_ESTRUCTURADEDIFERENTEFORMAASELASACORDADAS
        '
        'ctrMotivo03
        '
        Me.ctrMotivo03.AutoSize = True
        '
        '
        '
        Me.ctrMotivo03.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMotivo03.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.CheckBox
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMotivo03, CType(resources.GetObject("$this.ctrMotivo03.estilo"), String))
        Me.ctrMotivo03.Location = New System.Drawing.Point(74, 155)
        Me.ctrMotivo03.Name = "ctrMotivo03"
        Me.ctrMotivo03.Size = New System.Drawing.Size(234, 20)
        Me.ctrMotivo03.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrMotivo03.TabIndex = 6
        Me.ctrMotivo03.Text = Global.ZenriTor.JALRINIX.My.Resources.Etiquetas.lbl_SECANCELÓDESPUÉSDENEGOCIADALAFACTURA
        '
        'ctrMotivo02
        '
        Me.ctrMotivo02.AutoSize = True
        '
        '
        '
        Me.ctrMotivo02.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMotivo02.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.CheckBox
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMotivo02, CType(resources.GetObject("$this.ctrMotivo02.estilo"), String))
        Me.ctrMotivo02.Location = New System.Drawing.Point(74, 129)
        Me.ctrMotivo02.Name = "ctrMotivo02"
        Me.ctrMotivo02.Size = New System.Drawing.Size(320, 20)
        Me.ctrMotivo02.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrMotivo02.TabIndex = 5
        Me.ctrMotivo02.Text = Global.ZenriTor.JALRINIX.My.Resources.Etiquetas.lbl_SECANCELÓPORSERFACTURAOPERACIÓNNEGOCIADAS
        '
        'ctrMotivo01
        '
        Me.ctrMotivo01.AutoSize = True
        '
        '
        '
        Me.ctrMotivo01.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMotivo01.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.CheckBox
        Me.ctrMotivo01.Checked = True
        Me.ctrMotivo01.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ctrMotivo01.CheckValue = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMotivo01, CType(resources.GetObject("$this.ctrMotivo01.estilo"), String))
        Me.ctrMotivo01.Location = New System.Drawing.Point(74, 72)
        Me.ctrMotivo01.Name = "ctrMotivo01"
        Me.ctrMotivo01.Size = New System.Drawing.Size(325, 20)
        Me.ctrMotivo01.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrMotivo01.TabIndex = 2
        Me.ctrMotivo01.Text = Global.ZenriTor.JALRINIX.My.Resources.Etiquetas.lbl_SECANCELÓCONUNAFACTURASUSTITUTA
        '
        'ctrUUIDDeSustitución
        '
        Me.ctrUUIDDeSustitución.AutoSelectAll = True
        Me.ctrUUIDDeSustitución.BackColor = System.Drawing.Color.White
        Me.ctrUUIDDeSustitución.Border.Class = "TextBoxBorder"
        Me.ctrUUIDDeSustitución.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrUUIDDeSustitución.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrUUIDDeSustitución.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrUUIDDeSustitución, CType(resources.GetObject("$this.ctrUUIDDeSustitución.estilo"), String))
        Me.ctrUUIDDeSustitución.FocusHighlightEnabled = True
        Me.ctrUUIDDeSustitución.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrUUIDDeSustitución.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrUUIDDeSustitución.Location = New System.Drawing.Point(225, 98)
        Me.ctrUUIDDeSustitución.MaxLength = 36
        Me.ctrUUIDDeSustitución.Name = "ctrUUIDDeSustitución"
        Me.ctrUUIDDeSustitución.PreventEnterBeep = True
        Me.ctrUUIDDeSustitución.Size = New System.Drawing.Size(275, 25)
        Me.ctrUUIDDeSustitución.TabIndex = 4
        Me.ctrUUIDDeSustitución.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrUUIDDeSustitución.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Valores.val_UUID
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, CType(resources.GetObject("$this.LabelX3.estilo"), String))
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(93, 100)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(126, 18)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = Global.ZenriTor.JALRINIX.My.Resources.Etiquetas.lbl_CFDIRELACIONADOS
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, CType(resources.GetObject("$this.LabelX7.estilo"), String))
        Me.LabelX7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(25, 24)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(238, 18)
        Me.LabelX7.Symbol = Global.ZenriTor.JALRINIX.My.Resources.CodigoTexto.sym_bullet
        Me.LabelX7.SymbolSize = 15.0!
        Me.LabelX7.TabIndex = 0
        Me.LabelX7.Tag = Global.ZenriTor.JALRINIX.My.Resources.Valores.val_00_form
        Me.LabelX7.Text = Global.ZenriTor.JALRINIX.My.Resources.Etiquetas.lbl_MotivoDeLaCancelación
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, CType(resources.GetObject("$this.LabelX6.estilo"), String))
        Me.LabelX6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX6.Location = New System.Drawing.Point(44, 48)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(165, 18)
        Me.LabelX6.TabIndex = 1
        Me.LabelX6.Text = Global.ZenriTor.JALRINIX.My.Resources.Etiquetas.lbl_PorElMotivoA
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'InformaciónCancelaciónFactura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(562, 411)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Valores.val_00_form
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "InformaciónCancelaciónFactura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ctrShadowPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUUIDDeSustitución As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMotivo04 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ctrMotivo03 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ctrMotivo02 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ctrMotivo01 As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
End Namespace
