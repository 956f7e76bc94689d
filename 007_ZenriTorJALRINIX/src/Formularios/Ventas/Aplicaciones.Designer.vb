Imports Etiquetas = ZenriTor.JALRINIX.My.Resources.Etiquetas

Namespace Formularios.Ventas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Aplicaciones
    Inherits Core.Forms.Templates.CatalogForm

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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Aplicaciones))
        ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        ctrAyuda = New DevComponents.DotNetBar.LabelX()
        ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        ctrShadowPanel = New Core.Forms.Controles.ShadowPanel()
        ctrEstatus = New Core.Forms.Controles.FlashLabelX()
        ctrFaltantePorAplicar = New DevComponents.DotNetBar.LabelX()
        LabelX7 = New DevComponents.DotNetBar.LabelX()
        ctrImporteRecibido = New DevComponents.Editors.DoubleInput()
        LabelX11 = New DevComponents.DotNetBar.LabelX()
        LabelX6 = New DevComponents.DotNetBar.LabelX()
        LabelX14 = New DevComponents.DotNetBar.LabelX()
        ctrTotal = New DevComponents.Editors.DoubleInput()
        ctrPanelAplicación = New DevComponents.DotNetBar.PanelEx()
        LabelX5 = New DevComponents.DotNetBar.LabelX()
        LabelX2 = New DevComponents.DotNetBar.LabelX()
        LabelX1 = New DevComponents.DotNetBar.LabelX()
        LabelX3 = New DevComponents.DotNetBar.LabelX()
        LabelX4 = New DevComponents.DotNetBar.LabelX()
        ctrBackgroundWorker = New Core.Forms.Controles.SpecialBackgroundWorker(components)
        LabelX8 = New DevComponents.DotNetBar.LabelX()
        CType(ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        ctrPanelWorkArea.SuspendLayout()
        ctrButtonsBar.SuspendLayout()
        ctrShadowPanel.SuspendLayout()
        CType(ctrImporteRecibido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ctrTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' ctrToolBar
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolBar, Etiquetas.hrp)
        ctrToolBar.Size = New Size(814, 56)
        ' 
        ' ctrToolItemSeradorTítuloIzquierdo
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemSeradorTítuloIzquierdo, Nothing)
        ' 
        ' ctrToolItemDescription
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemDescription, Etiquetas.hrq)
        ctrToolItemDescription.Text = Etiquetas.iom
        ' 
        ' ctrToolItemSave
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemSave, Etiquetas.hrs)
        ctrToolItemSave.Visible = False
        ' 
        ' ctrToolItemClose
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemClose, Etiquetas.hrs)
        ctrToolItemClose.Visible = False
        ' 
        ' ctrToolItemNew
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemNew, Etiquetas.hrs)
        ctrToolItemNew.Visible = False
        ' 
        ' ctrToolItemEdit
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemEdit, Etiquetas.hrs)
        ctrToolItemEdit.Visible = False
        ' 
        ' ctrToolItemDelete
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemDelete, Etiquetas.hrs)
        ctrToolItemDelete.Visible = False
        ' 
        ' ctrToolItemSearch
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemSearch, Etiquetas.hrs)
        ctrToolItemSearch.Visible = False
        ' 
        ' ctrToolItemPrint
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemPrint, Etiquetas.hrs)
        ctrToolItemPrint.Visible = False
        ' 
        ' ctrToolItemSeradorTítuloDerecho
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemSeradorTítuloDerecho, Nothing)
        ' 
        ' ctrToolItemEspeciales
        ' 
        ctrEstiloProvider.SetEstilo(ctrToolItemEspeciales, Etiquetas.hrs)
        ' 
        ' ctrStatusBar
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBar, Etiquetas.hrt)
        ctrStatusBar.Location = New Point(0, 458)
        ctrStatusBar.Size = New Size(814, 25)
        ' 
        ' ctrStatusBarMessage
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarMessage, Etiquetas.hru)
        ctrStatusBarMessage.Image = Nothing
        ' 
        ' ctrStatusBarCaracteresDisponibles
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarCaracteresDisponibles, Etiquetas.hru)
        ' 
        ' ctrStatusBarProgreso
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarProgreso, Etiquetas.hrv)
        ' 
        ' ctrStatusBarRegistro
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarRegistro, Etiquetas.hru)
        ' 
        ' ctrStatusBarArea1
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea1, Etiquetas.hru)
        ' 
        ' ctrStatusBarArea2
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea2, Etiquetas.hru)
        ' 
        ' ctrStatusBarArea3
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea3, Etiquetas.hru)
        ' 
        ' ctrStatusBarArea4
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea4, Etiquetas.hru)
        ' 
        ' ctrStatusBarArea5
        ' 
        ctrEstiloProvider.SetEstilo(ctrStatusBarArea5, Etiquetas.hru)
        ' 
        ' ctrInformationBar
        ' 
        ctrEstiloProvider.SetEstilo(ctrInformationBar, Etiquetas.hrw)
        ctrInformationBar.Size = New Size(814, 40)
        ' 
        ' ctrPanelWorkArea
        ' 
        ctrPanelWorkArea.Controls.Add(ctrShadowPanel)
        ctrEstiloProvider.SetEstilo(ctrPanelWorkArea, Etiquetas.hrx)
        ctrPanelWorkArea.Padding = New Padding(5)
        ctrPanelWorkArea.Size = New Size(814, 319)
        ctrPanelWorkArea.Style.Alignment = StringAlignment.Center
        ctrPanelWorkArea.Style.BackColor1.Alpha = CByte(0)
        ctrPanelWorkArea.Style.BackColor1.Color = Color.Transparent
        ctrPanelWorkArea.Style.BackColor2.Alpha = CByte(0)
        ctrPanelWorkArea.Style.BackColor2.Color = Color.Transparent
        ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        ctrPanelWorkArea.Style.GradientAngle = 90
        ctrPanelWorkArea.TabIndex = 0
        ' 
        ' ctrAviso
        ' 
        ctrEstiloProvider.SetEstilo(ctrAviso, Nothing)
        ctrAviso.Location = New Point(220, 9)
        ctrAviso.Size = New Size(374, 56)
        ' 
        ' ctrSuperTooltip
        ' 
        ctrEstiloProvider.SetEstilo(ctrSuperTooltip, Etiquetas.hry)
        ' 
        ' ctrInformationItemTítulo
        ' 
        ctrEstiloProvider.SetEstilo(ctrInformationItemTítulo, Etiquetas.hrz)
        ctrInformationItemTítulo.Symbol = Etiquetas.ion
        ctrInformationItemTítulo.SymbolSize = 21F
        ctrInformationItemTítulo.Text = Etiquetas.mus
        ' 
        ' ctrInformationItemDescripción
        ' 
        ctrEstiloProvider.SetEstilo(ctrInformationItemDescripción, Etiquetas.hrq)
        ctrInformationItemDescripción.Image = My.Resources.card_credit_24
        ' 
        ' ctrButtonsBar
        ' 
        ctrButtonsBar.CanvasColor = SystemColors.Control
        ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        ctrButtonsBar.Controls.Add(ctrAyuda)
        ctrButtonsBar.Controls.Add(ctrCancelar)
        ctrButtonsBar.Controls.Add(ctrGuardar)
        ctrButtonsBar.DisabledBackColor = Color.Empty
        ctrButtonsBar.Dock = DockStyle.Bottom
        ctrEstiloProvider.SetEstilo(ctrButtonsBar, Etiquetas.hsc)
        ctrButtonsBar.Location = New Point(0, 415)
        ctrButtonsBar.Name = Etiquetas.hsd
        ctrButtonsBar.Size = New Size(814, 43)
        ctrButtonsBar.Style.Alignment = StringAlignment.Center
        ctrButtonsBar.Style.BackColor1.Color = Color.Gainsboro
        ctrButtonsBar.Style.BackColor2.Color = Color.Gainsboro
        ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        ctrButtonsBar.Style.GradientAngle = 90
        ctrButtonsBar.TabIndex = 1
        ' 
        ' ctrAyuda
        ' 
        ctrAyuda.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrAyuda, Etiquetas.iop)
        ctrAyuda.Font = New Font(Etiquetas.hdu, 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ctrAyuda.Location = New Point(10, 10)
        ctrAyuda.Name = Etiquetas.ioq
        ctrAyuda.Size = New Size(378, 23)
        ctrAyuda.Symbol = Etiquetas.ior
        ctrAyuda.SymbolSize = 13F
        ctrAyuda.TabIndex = 6
        ctrAyuda.Text = Etiquetas.ios
        ' 
        ' ctrCancelar
        ' 
        ctrCancelar.AccessibleRole = AccessibleRole.PushButton
        ctrCancelar.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ctrCancelar.DialogResult = DialogResult.Cancel
        ctrEstiloProvider.SetEstilo(ctrCancelar, Etiquetas.hse)
        ctrCancelar.Location = New Point(717, 11)
        ctrCancelar.Name = Etiquetas.hsf
        ctrCancelar.Size = New Size(85, 23)
        ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        ctrCancelar.Symbol = Etiquetas.hek
        ctrCancelar.SymbolSize = 10F
        ctrCancelar.TabIndex = 2
        ctrCancelar.Text = Etiquetas.hsg
        ' 
        ' ctrGuardar
        ' 
        ctrGuardar.AccessibleRole = AccessibleRole.PushButton
        ctrGuardar.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ctrGuardar.Enabled = False
        ctrEstiloProvider.SetEstilo(ctrGuardar, Etiquetas.hse)
        ctrGuardar.Location = New Point(616, 11)
        ctrGuardar.Name = Etiquetas.iha
        ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        ctrGuardar.Size = New Size(95, 23)
        ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        ctrGuardar.Symbol = Etiquetas.hhc
        ctrGuardar.SymbolSize = 10F
        ctrGuardar.TabIndex = 1
        ctrGuardar.Text = Etiquetas.hsi
        ' 
        ' ctrShadowPanel
        ' 
        ctrShadowPanel.Controls.Add(LabelX8)
        ctrShadowPanel.Controls.Add(ctrEstatus)
        ctrShadowPanel.Controls.Add(ctrFaltantePorAplicar)
        ctrShadowPanel.Controls.Add(LabelX7)
        ctrShadowPanel.Controls.Add(ctrImporteRecibido)
        ctrShadowPanel.Controls.Add(LabelX11)
        ctrShadowPanel.Controls.Add(LabelX6)
        ctrShadowPanel.Controls.Add(LabelX14)
        ctrShadowPanel.Controls.Add(ctrTotal)
        ctrShadowPanel.Controls.Add(ctrPanelAplicación)
        ctrShadowPanel.Controls.Add(LabelX5)
        ctrShadowPanel.Controls.Add(LabelX2)
        ctrShadowPanel.Controls.Add(LabelX1)
        ctrShadowPanel.Controls.Add(LabelX3)
        ctrShadowPanel.Controls.Add(LabelX4)
        ctrShadowPanel.Dock = DockStyle.Fill
        ctrShadowPanel.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.IncresheNormal
        ctrShadowPanel.EfectoBorderColor = Color.Silver
        ctrShadowPanel.EfectoCentralColor = Color.White
        ctrShadowPanel.EfectoColor = Color.Gainsboro
        ctrEstiloProvider.SetEstilo(ctrShadowPanel, Etiquetas.hsm)
        ctrShadowPanel.Location = New Point(5, 5)
        ctrShadowPanel.Name = Etiquetas.him
        ctrShadowPanel.Padding = New Padding(10)
        ctrShadowPanel.Size = New Size(804, 309)
        ctrShadowPanel.TabIndex = 1
        ' 
        ' ctrEstatus
        ' 
        ctrEstatus.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        ctrEstatus.BackColor = Color.Transparent
        ctrEstatus.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrEstatus, Etiquetas.ikj)
        ctrEstatus.Font = New Font(Etiquetas.hgl, 12.75F)
        ctrEstatus.ForeColor = SystemColors.ControlText
        ctrEstatus.Intervalo = 500
        ctrEstatus.Location = New Point(465, 21)
        ctrEstatus.Name = Etiquetas.hsz
        ctrEstatus.Size = New Size(314, 25)
        ctrEstatus.SymbolSize = 15F
        ctrEstatus.TabIndex = 79
        ctrEstatus.Tag = Etiquetas.hen
        ctrEstatus.Text = Etiquetas.mut
        ctrEstatus.TextAlignment = StringAlignment.Far
        ctrEstatus.Visible = False
        ' 
        ' ctrFaltantePorAplicar
        ' 
        ctrFaltantePorAplicar.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ctrFaltantePorAplicar.BackColor = Color.Transparent
        ctrFaltantePorAplicar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(ctrFaltantePorAplicar, Etiquetas.hsj)
        ctrFaltantePorAplicar.Font = New Font(Etiquetas.hdu, 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ctrFaltantePorAplicar.Location = New Point(149, 261)
        ctrFaltantePorAplicar.Name = Etiquetas.muu
        ctrFaltantePorAplicar.Size = New Size(102, 20)
        ctrFaltantePorAplicar.TabIndex = 75
        ctrFaltantePorAplicar.Text = Etiquetas.ipb
        ctrFaltantePorAplicar.TextAlignment = StringAlignment.Far
        ' 
        ' LabelX7
        ' 
        LabelX7.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        LabelX7.AutoSize = True
        LabelX7.BackColor = Color.Transparent
        LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX7, Etiquetas.hsj)
        LabelX7.Location = New Point(25, 261)
        LabelX7.Name = Etiquetas.idu
        LabelX7.Size = New Size(122, 20)
        LabelX7.TabIndex = 74
        LabelX7.Text = Etiquetas.muv
        ' 
        ' ctrImporteRecibido
        ' 
        ' 
        ' 
        ' 
        ctrImporteRecibido.BackgroundStyle.Class = Etiquetas.hdr
        ctrImporteRecibido.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrImporteRecibido.ButtonCustom.Enabled = False
        ctrImporteRecibido.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        ctrImporteRecibido.DisabledBackColor = Color.FromArgb(CByte(249), CByte(249), CByte(249))
        ctrImporteRecibido.DisplayFormat = Etiquetas.hds
        ctrEstiloProvider.SetEstilo(ctrImporteRecibido, Etiquetas.idx)
        ctrImporteRecibido.FocusHighlightEnabled = True
        ctrImporteRecibido.Font = New Font(Etiquetas.hdu, 9.75F)
        ctrImporteRecibido.ForeColor = SystemColors.ControlText
        ctrImporteRecibido.Increment = 1R
        ctrImporteRecibido.Location = New Point(149, 21)
        ctrImporteRecibido.MaxValue = 99999999.99R
        ctrImporteRecibido.MinValue = 0R
        ctrImporteRecibido.Name = Etiquetas.muw
        ctrImporteRecibido.Size = New Size(102, 25)
        ctrImporteRecibido.TabIndex = 1
        ctrImporteRecibido.WatermarkFont = New Font(Etiquetas.hdu, 8.25F, FontStyle.Italic)
        ' 
        ' LabelX11
        ' 
        LabelX11.AutoSize = True
        LabelX11.BackColor = Color.Transparent
        LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX11, Etiquetas.hsj)
        LabelX11.Location = New Point(25, 21)
        LabelX11.Name = Etiquetas.hvi
        LabelX11.Size = New Size(101, 20)
        LabelX11.TabIndex = 0
        LabelX11.Text = Etiquetas.mux
        ' 
        ' LabelX6
        ' 
        LabelX6.AutoSize = True
        LabelX6.BackColor = Color.Transparent
        LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX6, Etiquetas.hsj)
        LabelX6.Font = New Font(Etiquetas.hdu, 9.75F)
        LabelX6.ForeColor = SystemColors.ControlText
        LabelX6.Location = New Point(481, 52)
        LabelX6.Name = Etiquetas.hxc
        LabelX6.Size = New Size(38, 20)
        LabelX6.TabIndex = 5
        LabelX6.Text = Etiquetas.iot
        ' 
        ' LabelX14
        ' 
        LabelX14.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        LabelX14.AutoSize = True
        LabelX14.BackColor = Color.Transparent
        LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX14, Etiquetas.hsj)
        LabelX14.Font = New Font(Etiquetas.hdu, 9.75F)
        LabelX14.Location = New Point(633, 261)
        LabelX14.Name = Etiquetas.iih
        LabelX14.Size = New Size(34, 20)
        LabelX14.TabIndex = 9
        LabelX14.Text = Etiquetas.iou
        LabelX14.TextAlignment = StringAlignment.Far
        ' 
        ' ctrTotal
        ' 
        ctrTotal.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ' 
        ' 
        ' 
        ctrTotal.BackgroundStyle.Class = Etiquetas.hdr
        ctrTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrTotal.ButtonCustom.Enabled = False
        ctrTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        ctrTotal.DisabledBackColor = Color.FromArgb(CByte(249), CByte(249), CByte(249))
        ctrTotal.DisabledForeColor = Color.Black
        ctrTotal.DisplayFormat = Etiquetas.hds
        ctrTotal.Enabled = False
        ctrEstiloProvider.SetEstilo(ctrTotal, Etiquetas.idx)
        ctrTotal.FocusHighlightEnabled = True
        ctrTotal.Font = New Font(Etiquetas.hgl, 9.75F)
        ctrTotal.ForeColor = SystemColors.ControlText
        ctrTotal.Increment = 1R
        ctrTotal.Location = New Point(673, 261)
        ctrTotal.MaxValue = 99999999.9999R
        ctrTotal.MinValue = 0R
        ctrTotal.Name = Etiquetas.iov
        ctrTotal.Size = New Size(106, 25)
        ctrTotal.TabIndex = 10
        ctrTotal.WatermarkFont = New Font(Etiquetas.hdu, 8.25F, FontStyle.Italic)
        ' 
        ' ctrPanelAplicación
        ' 
        ctrPanelAplicación.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ctrPanelAplicación.AutoScroll = True
        ctrPanelAplicación.CanvasColor = SystemColors.Control
        ctrPanelAplicación.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        ctrPanelAplicación.DisabledBackColor = Color.Empty
        ctrEstiloProvider.SetEstilo(ctrPanelAplicación, Nothing)
        ctrPanelAplicación.Location = New Point(25, 78)
        ctrPanelAplicación.Name = Etiquetas.iow
        ctrPanelAplicación.Size = New Size(754, 171)
        ctrPanelAplicación.Style.Alignment = StringAlignment.Center
        ctrPanelAplicación.Style.BackColor1.Alpha = CByte(0)
        ctrPanelAplicación.Style.BackColor1.Color = Color.Transparent
        ctrPanelAplicación.Style.BackColor2.Alpha = CByte(0)
        ctrPanelAplicación.Style.BackColor2.Color = Color.Transparent
        ctrPanelAplicación.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        ctrPanelAplicación.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        ctrPanelAplicación.Style.GradientAngle = 90
        ctrPanelAplicación.TabIndex = 8
        ' 
        ' LabelX5
        ' 
        LabelX5.AutoSize = True
        LabelX5.BackColor = Color.Transparent
        LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX5, Etiquetas.hsj)
        LabelX5.Font = New Font(Etiquetas.hdu, 9.75F)
        LabelX5.ForeColor = SystemColors.ControlText
        LabelX5.Location = New Point(680, 52)
        LabelX5.Name = Etiquetas.hvk
        LabelX5.Size = New Size(48, 20)
        LabelX5.TabIndex = 7
        LabelX5.Text = Etiquetas.iox
        ' 
        ' LabelX2
        ' 
        LabelX2.AutoSize = True
        LabelX2.BackColor = Color.Transparent
        LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX2, Etiquetas.hsj)
        LabelX2.Font = New Font(Etiquetas.hdu, 9.75F)
        LabelX2.ForeColor = SystemColors.ControlText
        LabelX2.Location = New Point(570, 52)
        LabelX2.Name = Etiquetas.hic
        LabelX2.Size = New Size(34, 20)
        LabelX2.TabIndex = 6
        LabelX2.Text = Etiquetas.ioy
        ' 
        ' LabelX1
        ' 
        LabelX1.AutoSize = True
        LabelX1.BackColor = Color.Transparent
        LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX1, Etiquetas.hsj)
        LabelX1.Font = New Font(Etiquetas.hdu, 9.75F)
        LabelX1.ForeColor = SystemColors.ControlText
        LabelX1.Location = New Point(396, 52)
        LabelX1.Name = Etiquetas.hij
        LabelX1.Size = New Size(36, 20)
        LabelX1.TabIndex = 4
        LabelX1.Text = Etiquetas.hte
        ' 
        ' LabelX3
        ' 
        LabelX3.AutoSize = True
        LabelX3.BackColor = Color.Transparent
        LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX3, Etiquetas.hsj)
        LabelX3.Font = New Font(Etiquetas.hdu, 9.75F)
        LabelX3.Location = New Point(132, 52)
        LabelX3.Name = Etiquetas.hhv
        LabelX3.Size = New Size(115, 20)
        LabelX3.TabIndex = 2
        LabelX3.Text = Etiquetas.hvr
        ' 
        ' LabelX4
        ' 
        LabelX4.AutoSize = True
        LabelX4.BackColor = Color.Transparent
        LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX4, Etiquetas.hsj)
        LabelX4.Font = New Font(Etiquetas.hdu, 9.75F)
        LabelX4.ForeColor = SystemColors.ControlText
        LabelX4.Location = New Point(289, 52)
        LabelX4.Name = Etiquetas.hho
        LabelX4.Size = New Size(30, 20)
        LabelX4.TabIndex = 3
        LabelX4.Text = Etiquetas.ieb
        ' 
        ' ctrBackgroundWorker
        ' 
        ctrEstiloProvider.SetEstilo(ctrBackgroundWorker, Nothing)
        ctrBackgroundWorker.UsarMismoProceso = True
        ' 
        ' LabelX8
        ' 
        LabelX8.AutoSize = True
        LabelX8.BackColor = Color.Transparent
        LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ctrEstiloProvider.SetEstilo(LabelX8, Etiquetas.hsj)
        LabelX8.Font = New Font(Etiquetas.hdu, 9.75F)
        LabelX8.ForeColor = SystemColors.ControlText
        LabelX8.Location = New Point(25, 52)
        LabelX8.Name = Etiquetas.ids
        LabelX8.Size = New Size(50, 20)
        LabelX8.TabIndex = 83
        LabelX8.Text = Etiquetas.ibw
        ' 
        ' Aplicaciones
        ' 
        AutoScaleDimensions = New SizeF(7F, 17F)
        AutoScaleMode = AutoScaleMode.Font
        BackgroundImage = CType(resources.GetObject(Etiquetas.htm), Image)
        ClientSize = New Size(814, 483)
        Controls.Add(ctrButtonsBar)
        ctrEstiloProvider.SetEstilo(Me, Nothing)
        F10Botón = ctrGuardar
        HelpButton = False
        HelpId = Etiquetas.ioz
        Icon = CType(resources.GetObject(Etiquetas.htn), Icon)
        Name = Etiquetas.ipa
        StartPosition = FormStartPosition.CenterParent
        Controls.SetChildIndex(ctrAviso, 0)
        Controls.SetChildIndex(ctrInformationBar, 0)
        Controls.SetChildIndex(ctrToolBar, 0)
        Controls.SetChildIndex(ctrStatusBar, 0)
        Controls.SetChildIndex(ctrButtonsBar, 0)
        Controls.SetChildIndex(ctrPanelWorkArea, 0)
        CType(ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        ctrPanelWorkArea.ResumeLayout(False)
        ctrButtonsBar.ResumeLayout(False)
        ctrShadowPanel.ResumeLayout(False)
        ctrShadowPanel.PerformLayout()
        CType(ctrImporteRecibido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ctrTotal, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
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
    Friend WithEvents ctrFaltantePorAplicar As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImporteRecibido As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEstatus As Core.Forms.Controles.FlashLabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
