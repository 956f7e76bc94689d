Namespace Formularios.Compras
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Aplicaciones
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Aplicaciones))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTotal = New DevComponents.Editors.DoubleInput()
        Me.ctrPanelAplicación = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(814, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.estilo"))
        Me.ctrToolItemDescription.Text = "Distribución de pago a la Referencia Selecionada"
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.estilo"))
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.estilo"))
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.estilo"))
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.estilo"))
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.estilo"))
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.estilo"))
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.estilo"))
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrToolItemEspeciales
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, resources.GetString("ctrToolItemEspeciales.estilo"))
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(814, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.estilo"))
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.estilo"))
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.estilo"))
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.estilo"))
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.estilo"))
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.estilo"))
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.estilo"))
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.estilo"))
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.estilo"))
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.estilo"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(814, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(814, 297)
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
        Me.ctrAviso.Size = New System.Drawing.Size(374, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.estilo"))
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = "Aplicaciones de Pago"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.correcto_25
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrAyuda)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(814, 43)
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
        'ctrAyuda
        '
        Me.ctrAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, resources.GetString("ctrAyuda.estilo"))
        Me.ctrAyuda.Font = New System.Drawing.Font("Clear Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAyuda.Location = New System.Drawing.Point(10, 10)
        Me.ctrAyuda.Name = "ctrAyuda"
        Me.ctrAyuda.Size = New System.Drawing.Size(378, 23)
        Me.ctrAyuda.Symbol = ""
        Me.ctrAyuda.SymbolSize = 13.0!
        Me.ctrAyuda.TabIndex = 6
        Me.ctrAyuda.Text = "&Ayuda"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(717, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Ca&ncelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(616, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Guardar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX14)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTotal)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelAplicación)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.ForeColor
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(804, 287)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, resources.GetString("LabelX6.estilo"))
        Me.LabelX6.Font = New System.Drawing.Font("Clear Sans", 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Location = New System.Drawing.Point(480, 21)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(38, 20)
        Me.LabelX6.TabIndex = 70
        Me.LabelX6.Text = "Folio:"
        '
        'LabelX14
        '
        Me.LabelX14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX14.AutoSize = True
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX14, resources.GetString("LabelX14.estilo"))
        Me.LabelX14.Font = New System.Drawing.Font("Clear Sans", 9.75!)
        Me.LabelX14.Location = New System.Drawing.Point(633, 239)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(34, 20)
        Me.LabelX14.TabIndex = 65
        Me.LabelX14.Text = "Total"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrTotal
        '
        Me.ctrTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrTotal.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotal.ButtonCustom.Enabled = False
        Me.ctrTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.ctrTotal.DisplayFormat = "$#,##0.00;($#,##0.00)"
        Me.ctrTotal.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTotal, resources.GetString("ctrTotal.estilo"))
        Me.ctrTotal.FocusHighlightEnabled = True
        Me.ctrTotal.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTotal.Increment = 1.0R
        Me.ctrTotal.Location = New System.Drawing.Point(673, 239)
        Me.ctrTotal.MaxValue = 99999999.9999R
        Me.ctrTotal.MinValue = 0.0R
        Me.ctrTotal.Name = "ctrTotal"
        Me.ctrTotal.Size = New System.Drawing.Size(106, 25)
        Me.ctrTotal.TabIndex = 66
        Me.ctrTotal.WatermarkFont = New System.Drawing.Font("Clear Sans", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrPanelAplicación
        '
        Me.ctrPanelAplicación.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPanelAplicación.AutoScroll = True
        Me.ctrPanelAplicación.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelAplicación.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelAplicación.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelAplicación, Nothing)
        Me.ctrPanelAplicación.Location = New System.Drawing.Point(25, 47)
        Me.ctrPanelAplicación.Name = "ctrPanelAplicación"
        Me.ctrPanelAplicación.Size = New System.Drawing.Size(754, 180)
        Me.ctrPanelAplicación.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelAplicación.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelAplicación.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelAplicación.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelAplicación.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelAplicación.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelAplicación.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelAplicación.Style.GradientAngle = 90
        Me.ctrPanelAplicación.TabIndex = 61
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, resources.GetString("LabelX5.estilo"))
        Me.LabelX5.Font = New System.Drawing.Font("Clear Sans", 9.75!)
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Location = New System.Drawing.Point(678, 21)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(48, 20)
        Me.LabelX5.TabIndex = 57
        Me.LabelX5.Text = "Aplicar:"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.estilo"))
        Me.LabelX2.Font = New System.Drawing.Font("Clear Sans", 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Location = New System.Drawing.Point(569, 21)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(34, 20)
        Me.LabelX2.TabIndex = 56
        Me.LabelX2.Text = "Saldo:"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.estilo"))
        Me.LabelX1.Font = New System.Drawing.Font("Clear Sans", 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(395, 21)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(36, 20)
        Me.LabelX1.TabIndex = 55
        Me.LabelX1.Text = "Fecha"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.estilo"))
        Me.LabelX3.Font = New System.Drawing.Font("Clear Sans", 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(135, 21)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(115, 20)
        Me.LabelX3.TabIndex = 52
        Me.LabelX3.Text = "Tipo de Documento"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.estilo"))
        Me.LabelX4.Font = New System.Drawing.Font("Clear Sans", 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(288, 21)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(30, 20)
        Me.LabelX4.TabIndex = 54
        Me.LabelX4.Text = "Suc."
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.estilo"))
        Me.LabelX7.Font = New System.Drawing.Font("Clear Sans", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(25, 21)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(50, 20)
        Me.LabelX7.TabIndex = 74
        Me.LabelX7.Text = "Sucursal"
        '
        'Aplicaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(814, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = "12"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Aplicaciones"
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
        CType(Me.ctrTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPanelAplicación As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotal As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX

End Class
End Namespace
