Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InformaciónTimbradoFactura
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
    Private Sub InicializaComponentes()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InformaciónTimbradoFactura))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrUUIDASustituir = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrUsoDelCFDINombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrUsoDelCFDI = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrFormaDePagoNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrFormaDePago = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrMétodoDePagoNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrMétodoDePago = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        Me.ctrMes = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPeriodicidad = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrMes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(736, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = resources.GetString("ctrToolItemDescription.Text")
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.Estilo"))
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.Estilo"))
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.Estilo"))
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.Estilo"))
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.Estilo"))
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.Estilo"))
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.Estilo"))
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 375)
        Me.ctrStatusBar.Size = New System.Drawing.Size(736, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.Estilo"))
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.Estilo"))
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.Estilo"))
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.Estilo"))
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.Estilo"))
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.Estilo"))
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.Estilo"))
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.Estilo"))
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.Estilo"))
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.Estilo"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(736, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(736, 236)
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
        Me.ctrAviso.Size = New System.Drawing.Size(296, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.infoCircleFilled
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Lenguaje.Title_Catálogo_Configuración_Predeterminada
        Me.ctrInformationItemTítulo.Width = 500
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Módulos.Sistema.Registro_32
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 332)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(736, 43)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(639, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botones.botonCancelar
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Lenguaje.Boton_Cancelar
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(538, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botones.botonGuardarRegistro
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Lenguaje.Boton_Guardar
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrMes)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPeriodicidad)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX10)
        Me.ctrShadowPanel.Controls.Add(Me.ctrUUIDASustituir)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.ctrUsoDelCFDINombre)
        Me.ctrShadowPanel.Controls.Add(Me.ctrUsoDelCFDI)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFormaDePagoNombre)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFormaDePago)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMétodoDePagoNombre)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMétodoDePago)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.ShadowOnt
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(726, 226)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrUUIDASustituir
        '
        Me.ctrUUIDASustituir.AutoSelectAll = True
        Me.ctrUUIDASustituir.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrUUIDASustituir.Border.Class = "TextBoxBorder"
        Me.ctrUUIDASustituir.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrUUIDASustituir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrUUIDASustituir.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrUUIDASustituir, resources.GetString("ctrUUIDASustituir.Estilo"))
        Me.ctrUUIDASustituir.FocusHighlightEnabled = True
        Me.ctrUUIDASustituir.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrUUIDASustituir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrUUIDASustituir.Location = New System.Drawing.Point(154, 141)
        Me.ctrUUIDASustituir.MaxLength = 36
        Me.ctrUUIDASustituir.Name = "ctrUUIDASustituir"
        Me.ctrUUIDASustituir.PreventEnterBeep = True
        Me.ctrUUIDASustituir.Size = New System.Drawing.Size(275, 25)
        Me.ctrUUIDASustituir.TabIndex = 11
        Me.ctrUUIDASustituir.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrUUIDASustituir.WatermarkText = "IFE / RFC / CURP"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(44, 141)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(104, 18)
        Me.LabelX3.TabIndex = 10
        Me.LabelX3.Text = "Mes:"
        '
        'ctrUsoDelCFDINombre
        '
        Me.ctrUsoDelCFDINombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrUsoDelCFDINombre.AutoSelectAll = True
        Me.ctrUsoDelCFDINombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrUsoDelCFDINombre.Border.Class = "TextBoxBorder"
        Me.ctrUsoDelCFDINombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrUsoDelCFDINombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrUsoDelCFDINombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrUsoDelCFDINombre, resources.GetString("ctrUsoDelCFDINombre.Estilo"))
        Me.ctrUsoDelCFDINombre.FocusHighlightEnabled = True
        Me.ctrUsoDelCFDINombre.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrUsoDelCFDINombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrUsoDelCFDINombre.Location = New System.Drawing.Point(290, 110)
        Me.ctrUsoDelCFDINombre.MaxLength = 100
        Me.ctrUsoDelCFDINombre.Name = "ctrUsoDelCFDINombre"
        Me.ctrUsoDelCFDINombre.PreventEnterBeep = True
        Me.ctrUsoDelCFDINombre.ReadOnly = True
        Me.ctrUsoDelCFDINombre.Size = New System.Drawing.Size(380, 25)
        Me.ctrUsoDelCFDINombre.TabIndex = 9
        Me.ctrUsoDelCFDINombre.TabStop = False
        Me.ctrUsoDelCFDINombre.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrUsoDelCFDINombre.WatermarkText = "Descripción Uso del CFDI SAT"
        '
        'ctrUsoDelCFDI
        '
        Me.ctrUsoDelCFDI.Activo = True
        Me.ctrUsoDelCFDI.AutoSelectAll = True
        Me.ctrUsoDelCFDI.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrUsoDelCFDI.Border.Class = "TextBoxBorder"
        Me.ctrUsoDelCFDI.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrUsoDelCFDI.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrUsoDelCFDI.ButtonCustom.Visible = True
        Me.ctrUsoDelCFDI.CanBeEmpty = False
        Me.ctrUsoDelCFDI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrUsoDelCFDI.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrUsoDelCFDI, resources.GetString("ctrUsoDelCFDI.Estilo"))
        Me.ctrUsoDelCFDI.FocusHighlightEnabled = True
        Me.ctrUsoDelCFDI.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrUsoDelCFDI.ForeColor = System.Drawing.Color.Black
        Me.ctrUsoDelCFDI.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrUsoDelCFDI.Location = New System.Drawing.Point(154, 110)
        Me.ctrUsoDelCFDI.MaxLength = 10
        Me.ctrUsoDelCFDI.Name = "ctrUsoDelCFDI"
        Me.ctrUsoDelCFDI.PreventEnterBeep = True
        Me.ctrUsoDelCFDI.RegistroSeleccionado = Nothing
        Me.ctrUsoDelCFDI.Size = New System.Drawing.Size(130, 25)
        Me.ctrUsoDelCFDI.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrUsoDelCFDI.SuperToolTipControl = Nothing
        Me.ctrUsoDelCFDI.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrUsoDelCFDI.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrUsoDelCFDI.TabIndex = 8
        Me.ctrUsoDelCFDI.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrUsoDelCFDI.WatermarkText = "Clave Uso de CFDI SAT"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
        Me.LabelX2.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX2.Location = New System.Drawing.Point(44, 110)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(104, 18)
        Me.LabelX2.TabIndex = 7
        Me.LabelX2.Text = "Uso del CFDI:"
        '
        'ctrFormaDePagoNombre
        '
        Me.ctrFormaDePagoNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrFormaDePagoNombre.AutoSelectAll = True
        Me.ctrFormaDePagoNombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrFormaDePagoNombre.Border.Class = "TextBoxBorder"
        Me.ctrFormaDePagoNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFormaDePagoNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFormaDePagoNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFormaDePagoNombre, resources.GetString("ctrFormaDePagoNombre.Estilo"))
        Me.ctrFormaDePagoNombre.FocusHighlightEnabled = True
        Me.ctrFormaDePagoNombre.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrFormaDePagoNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrFormaDePagoNombre.Location = New System.Drawing.Point(290, 79)
        Me.ctrFormaDePagoNombre.MaxLength = 100
        Me.ctrFormaDePagoNombre.Name = "ctrFormaDePagoNombre"
        Me.ctrFormaDePagoNombre.PreventEnterBeep = True
        Me.ctrFormaDePagoNombre.ReadOnly = True
        Me.ctrFormaDePagoNombre.Size = New System.Drawing.Size(380, 25)
        Me.ctrFormaDePagoNombre.TabIndex = 6
        Me.ctrFormaDePagoNombre.TabStop = False
        Me.ctrFormaDePagoNombre.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFormaDePagoNombre.WatermarkText = "Nombre de la Forma de Pago SAT"
        '
        'ctrFormaDePago
        '
        Me.ctrFormaDePago.Activo = True
        Me.ctrFormaDePago.AutoSelectAll = True
        Me.ctrFormaDePago.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrFormaDePago.Border.Class = "TextBoxBorder"
        Me.ctrFormaDePago.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFormaDePago.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrFormaDePago.ButtonCustom.Visible = True
        Me.ctrFormaDePago.CanBeEmpty = False
        Me.ctrFormaDePago.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFormaDePago.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFormaDePago, resources.GetString("ctrFormaDePago.Estilo"))
        Me.ctrFormaDePago.FocusHighlightEnabled = True
        Me.ctrFormaDePago.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFormaDePago.ForeColor = System.Drawing.Color.Black
        Me.ctrFormaDePago.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrFormaDePago.Location = New System.Drawing.Point(154, 79)
        Me.ctrFormaDePago.MaxLength = 10
        Me.ctrFormaDePago.Name = "ctrFormaDePago"
        Me.ctrFormaDePago.PreventEnterBeep = True
        Me.ctrFormaDePago.RegistroSeleccionado = Nothing
        Me.ctrFormaDePago.Size = New System.Drawing.Size(130, 25)
        Me.ctrFormaDePago.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrFormaDePago.SuperToolTipControl = Nothing
        Me.ctrFormaDePago.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrFormaDePago.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrFormaDePago.TabIndex = 5
        Me.ctrFormaDePago.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFormaDePago.WatermarkText = "Clave de la Forma de Pago SAT"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX1.Location = New System.Drawing.Point(44, 79)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(104, 18)
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "Forma de Pago:"
        '
        'ctrMétodoDePagoNombre
        '
        Me.ctrMétodoDePagoNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMétodoDePagoNombre.AutoSelectAll = True
        Me.ctrMétodoDePagoNombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrMétodoDePagoNombre.Border.Class = "TextBoxBorder"
        Me.ctrMétodoDePagoNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMétodoDePagoNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrMétodoDePagoNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMétodoDePagoNombre, resources.GetString("ctrMétodoDePagoNombre.Estilo"))
        Me.ctrMétodoDePagoNombre.FocusHighlightEnabled = True
        Me.ctrMétodoDePagoNombre.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrMétodoDePagoNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrMétodoDePagoNombre.Location = New System.Drawing.Point(290, 48)
        Me.ctrMétodoDePagoNombre.MaxLength = 100
        Me.ctrMétodoDePagoNombre.Name = "ctrMétodoDePagoNombre"
        Me.ctrMétodoDePagoNombre.PreventEnterBeep = True
        Me.ctrMétodoDePagoNombre.ReadOnly = True
        Me.ctrMétodoDePagoNombre.Size = New System.Drawing.Size(380, 25)
        Me.ctrMétodoDePagoNombre.TabIndex = 3
        Me.ctrMétodoDePagoNombre.TabStop = False
        Me.ctrMétodoDePagoNombre.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrMétodoDePagoNombre.WatermarkText = "Nombre Método de Pago SAT"
        '
        'ctrMétodoDePago
        '
        Me.ctrMétodoDePago.Activo = True
        Me.ctrMétodoDePago.AutoSelectAll = True
        Me.ctrMétodoDePago.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrMétodoDePago.Border.Class = "TextBoxBorder"
        Me.ctrMétodoDePago.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMétodoDePago.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrMétodoDePago.ButtonCustom.Visible = True
        Me.ctrMétodoDePago.CanBeEmpty = False
        Me.ctrMétodoDePago.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrMétodoDePago.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMétodoDePago, resources.GetString("ctrMétodoDePago.Estilo"))
        Me.ctrMétodoDePago.FocusHighlightEnabled = True
        Me.ctrMétodoDePago.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrMétodoDePago.ForeColor = System.Drawing.Color.Black
        Me.ctrMétodoDePago.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrMétodoDePago.Location = New System.Drawing.Point(154, 48)
        Me.ctrMétodoDePago.MaxLength = 10
        Me.ctrMétodoDePago.Name = "ctrMétodoDePago"
        Me.ctrMétodoDePago.PreventEnterBeep = True
        Me.ctrMétodoDePago.RegistroSeleccionado = Nothing
        Me.ctrMétodoDePago.Size = New System.Drawing.Size(130, 25)
        Me.ctrMétodoDePago.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrMétodoDePago.SuperToolTipControl = Nothing
        Me.ctrMétodoDePago.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrMétodoDePago.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.ctrMétodoDePago.TabIndex = 2
        Me.ctrMétodoDePago.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrMétodoDePago.WatermarkText = "Clave Método de Pago SAT"
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.Estilo"))
        Me.LabelX7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(25, 24)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(238, 18)
        Me.LabelX7.Symbol = ""
        Me.LabelX7.SymbolSize = 15.0!
        Me.LabelX7.TabIndex = 0
        Me.LabelX7.Tag = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.LabelX7.Text = "Método de Pago:"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, resources.GetString("LabelX6.Estilo"))
        Me.LabelX6.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX6.Location = New System.Drawing.Point(44, 48)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(104, 18)
        Me.LabelX6.TabIndex = 1
        Me.LabelX6.Text = "Método de Pago:"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ctrMes
        '
        Me.ctrMes.AutoAdvance = True
        '
        '
        '
        Me.ctrMes.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrMes.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrMes.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMes.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrMes.CustomFormat = "MMMM yyyy"
        Me.ctrMes.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMes, resources.GetString("ctrMes.Estilo"))
        Me.ctrMes.FocusHighlightEnabled = True
        Me.ctrMes.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrMes.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.ctrMes.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.ctrMes.IsPopupCalendarOpen = False
        Me.ctrMes.Location = New System.Drawing.Point(325, 173)
        '
        '
        '
        Me.ctrMes.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMes.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrMes.MonthCalendar.ClearButtonVisible = True
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMes.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.ctrMes.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrMes.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrMes.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrMes.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMes.MonthCalendar.TodayButtonVisible = True
        Me.ctrMes.MonthCalendar.Visible = False
        Me.ctrMes.Name = "ctrMes"
        Me.ctrMes.Size = New System.Drawing.Size(71, 25)
        Me.ctrMes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMes.TabIndex = 15
        Me.ctrMes.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrMes.WatermarkText = "Fecha"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.Estilo"))
        Me.LabelX4.Location = New System.Drawing.Point(290, 172)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(29, 20)
        Me.LabelX4.TabIndex = 14
        Me.LabelX4.Text = "del"
        '
        'ctrPeriodicidad
        '
        Me.ctrPeriodicidad.AutoExpandOnFocus = True
        Me.ctrPeriodicidad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrPeriodicidad.DisplayMember = "Text"
        Me.ctrPeriodicidad.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrPeriodicidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPeriodicidad, resources.GetString("ctrPeriodicidad.Estilo"))
        Me.ctrPeriodicidad.FormattingEnabled = True
        Me.ctrPeriodicidad.ItemHeight = 20
        Me.ctrPeriodicidad.Location = New System.Drawing.Point(154, 172)
        Me.ctrPeriodicidad.Name = "ctrPeriodicidad"
        Me.ctrPeriodicidad.Size = New System.Drawing.Size(130, 26)
        Me.ctrPeriodicidad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPeriodicidad.TabIndex = 13
        Me.ctrPeriodicidad.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPeriodicidad.WatermarkText = "Periodicidad"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, resources.GetString("LabelX10.Estilo"))
        Me.LabelX10.Location = New System.Drawing.Point(44, 172)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(77, 20)
        Me.LabelX10.TabIndex = 12
        Me.LabelX10.Text = "Periodicidad:"
        '
        'InformaciónTimbradoFactura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(736, 400)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Código.IdVacío
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "InformaciónTimbradoFactura"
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
        CType(Me.ctrMes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMétodoDePago As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrMétodoDePagoNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrUsoDelCFDINombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrUsoDelCFDI As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFormaDePagoNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrFormaDePago As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUUIDASustituir As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMes As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPeriodicidad As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
