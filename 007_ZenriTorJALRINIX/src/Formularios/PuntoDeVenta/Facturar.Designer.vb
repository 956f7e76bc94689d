Imports Recursos = ZenriTor.JALRINIX.My.Resources

Namespace Formularios.PuntoDeVenta
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReimpresiónTickets
    Inherits Core.Forms.Templates.CatalogForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReimpresiónTickets))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrPanelReimpresión = New DevComponents.DotNetBar.PanelEx()
        Me.ctrIncluirEfectivo = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrIncluirCobranza = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrImprimirCorte = New DevComponents.DotNetBar.ButtonX()
        Me.ctrImprimirTickets = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrFolio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrDesmarcar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrMarcar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrListado = New DevComponents.AdvTree.AdvTree()
        Me.ctrColumnaFolio = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaFPago = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaCliente = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaTotal = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaSaldo = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrFechaFinal = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrFechaInicial = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrTítuloFechas = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.ctrPanelReimpresión.SuspendLayout()
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrFechaFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrFechaInicial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Recursos.ag.hrp)
        Me.ctrToolBar.Size = New System.Drawing.Size(750, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Recursos.ag.hrq)
        Me.ctrToolItemDescription.Text = Recursos.ag.mid
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Recursos.ag.hrs)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Recursos.ag.hrs)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Recursos.ag.hrs)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Recursos.ag.hrs)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Recursos.ag.hrs)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Recursos.ag.hrs)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Recursos.ag.hrs)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Recursos.ag.hrt)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 611)
        Me.ctrStatusBar.Size = New System.Drawing.Size(750, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Recursos.ag.hru)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Recursos.ag.hru)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Recursos.ag.hrv)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Recursos.ag.hru)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Recursos.ag.hru)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Recursos.ag.hru)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Recursos.ag.hru)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Recursos.ag.hru)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Recursos.ag.hru)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Recursos.ag.hrw)
        Me.ctrInformationBar.Size = New System.Drawing.Size(750, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Recursos.ag.hrx)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(750, 472)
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
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Recursos.ag.hry)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Recursos.ag.hrz)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.jbh
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = Recursos.ag.mie
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Recursos.ag.hrq)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Imágenes.DocumentoEditarOficio_32x32
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrAyuda)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Recursos.ag.hsc)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 568)
        Me.ctrButtonsBar.Name = Recursos.ag.hsd
        Me.ctrButtonsBar.Size = New System.Drawing.Size(750, 43)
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
        Me.ctrAyuda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, Recursos.ag.iop)
        Me.ctrAyuda.Font = New System.Drawing.Font(Recursos.ag.hdu, 9.75!)
        Me.ctrAyuda.Location = New System.Drawing.Point(12, 11)
        Me.ctrAyuda.Name = Recursos.ag.ioq
        Me.ctrAyuda.Size = New System.Drawing.Size(525, 23)
        Me.ctrAyuda.Symbol = Recursos.ag.ior
        Me.ctrAyuda.SymbolSize = 13.0!
        Me.ctrAyuda.TabIndex = 6
        Me.ctrAyuda.Text = Recursos.ag.mnb
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, Recursos.ag.hse)
        Me.ctrAceptar.Location = New System.Drawing.Point(543, 11)
        Me.ctrAceptar.Name = Recursos.ag.hsh
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(104, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.jbh
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 0
        Me.ctrAceptar.Text = Recursos.ag.mmp
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Recursos.ag.hse)
        Me.ctrCancelar.Location = New System.Drawing.Point(653, 11)
        Me.ctrCancelar.Name = Recursos.ag.hsf
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.hek
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = Recursos.ag.hsg
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelReimpresión)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDesmarcar)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMarcar)
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFechaFinal)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFechaInicial)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTítuloFechas)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Recursos.ag.hsm)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = Recursos.ag.him
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(740, 462)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrPanelReimpresión
        '
        Me.ctrPanelReimpresión.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrPanelReimpresión.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelReimpresión.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelReimpresión.Controls.Add(Me.ctrIncluirEfectivo)
        Me.ctrPanelReimpresión.Controls.Add(Me.ctrIncluirCobranza)
        Me.ctrPanelReimpresión.Controls.Add(Me.ctrImprimirCorte)
        Me.ctrPanelReimpresión.Controls.Add(Me.ctrImprimirTickets)
        Me.ctrPanelReimpresión.Controls.Add(Me.LabelX3)
        Me.ctrPanelReimpresión.Controls.Add(Me.ctrFolio)
        Me.ctrPanelReimpresión.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelReimpresión, Nothing)
        Me.ctrPanelReimpresión.Location = New System.Drawing.Point(26, 403)
        Me.ctrPanelReimpresión.Name = Recursos.ag.mnc
        Me.ctrPanelReimpresión.Size = New System.Drawing.Size(430, 46)
        Me.ctrPanelReimpresión.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelReimpresión.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelReimpresión.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelReimpresión.Style.BorderColor.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelReimpresión.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.None
        Me.ctrPanelReimpresión.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelReimpresión.Style.GradientAngle = 90
        Me.ctrPanelReimpresión.TabIndex = 6
        Me.ctrPanelReimpresión.Visible = False
        '
        'ctrIncluirEfectivo
        '
        '
        '
        '
        Me.ctrIncluirEfectivo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIncluirEfectivo, Recursos.ag.hwx)
        Me.ctrIncluirEfectivo.Location = New System.Drawing.Point(227, 24)
        Me.ctrIncluirEfectivo.Name = Recursos.ag.mnd
        Me.ctrIncluirEfectivo.OffText = Recursos.ag.mne
        Me.ctrIncluirEfectivo.OnText = Recursos.ag.mnf
        Me.ctrIncluirEfectivo.Size = New System.Drawing.Size(120, 18)
        Me.ctrIncluirEfectivo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrIncluirEfectivo.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrIncluirEfectivo.TabIndex = 4
        '
        'ctrIncluirCobranza
        '
        '
        '
        '
        Me.ctrIncluirCobranza.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIncluirCobranza, Recursos.ag.hwx)
        Me.ctrIncluirCobranza.Location = New System.Drawing.Point(227, 3)
        Me.ctrIncluirCobranza.Name = Recursos.ag.mng
        Me.ctrIncluirCobranza.OffText = Recursos.ag.mnh
        Me.ctrIncluirCobranza.OnText = Recursos.ag.mni
        Me.ctrIncluirCobranza.Size = New System.Drawing.Size(120, 18)
        Me.ctrIncluirCobranza.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrIncluirCobranza.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrIncluirCobranza.TabIndex = 3
        '
        'ctrImprimirCorte
        '
        Me.ctrImprimirCorte.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrImprimirCorte.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImprimirCorte, Recursos.ag.hse)
        Me.ctrImprimirCorte.Font = New System.Drawing.Font(Recursos.ag.hdu, 9.75!)
        Me.ctrImprimirCorte.Location = New System.Drawing.Point(353, 12)
        Me.ctrImprimirCorte.Name = Recursos.ag.mnj
        Me.ctrImprimirCorte.Size = New System.Drawing.Size(69, 23)
        Me.ctrImprimirCorte.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrImprimirCorte.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.jbh
        Me.ctrImprimirCorte.SymbolSize = 10.0!
        Me.ctrImprimirCorte.TabIndex = 5
        Me.ctrImprimirCorte.Text = Recursos.ag.mnk
        '
        'ctrImprimirTickets
        '
        Me.ctrImprimirTickets.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrImprimirTickets.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImprimirTickets, Recursos.ag.hse)
        Me.ctrImprimirTickets.Font = New System.Drawing.Font(Recursos.ag.hdu, 9.75!)
        Me.ctrImprimirTickets.Location = New System.Drawing.Point(152, 12)
        Me.ctrImprimirTickets.Name = Recursos.ag.mnl
        Me.ctrImprimirTickets.Size = New System.Drawing.Size(69, 23)
        Me.ctrImprimirTickets.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrImprimirTickets.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.jbh
        Me.ctrImprimirTickets.SymbolSize = 10.0!
        Me.ctrImprimirTickets.TabIndex = 2
        Me.ctrImprimirTickets.Text = Recursos.ag.mnm
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Recursos.ag.hsj)
        Me.LabelX3.Font = New System.Drawing.Font(Recursos.ag.hdu, 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(3, 13)
        Me.LabelX3.Name = Recursos.ag.hhv
        Me.LabelX3.Size = New System.Drawing.Size(62, 20)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = Recursos.ag.mnn
        '
        'ctrFolio
        '
        Me.ctrFolio.Border.Class = Recursos.ag.hdw
        Me.ctrFolio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFolio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFolio, Recursos.ag.hti)
        Me.ctrFolio.FocusHighlightEnabled = True
        Me.ctrFolio.Font = New System.Drawing.Font(Recursos.ag.hdu, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolio.Location = New System.Drawing.Point(71, 13)
        Me.ctrFolio.MaxLength = 10
        Me.ctrFolio.Name = Recursos.ag.hdy
        Me.ctrFolio.PreventEnterBeep = True
        Me.ctrFolio.Size = New System.Drawing.Size(75, 22)
        Me.ctrFolio.TabIndex = 1
        Me.ctrFolio.Text = Recursos.ag.hna
        Me.ctrFolio.WatermarkFont = New System.Drawing.Font(Recursos.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolio.WatermarkText = Recursos.ag.imp
        '
        'ctrDesmarcar
        '
        Me.ctrDesmarcar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrDesmarcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDesmarcar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDesmarcar, Recursos.ag.hsn)
        Me.ctrDesmarcar.Location = New System.Drawing.Point(573, 412)
        Me.ctrDesmarcar.Name = Recursos.ag.mmt
        Me.ctrDesmarcar.Size = New System.Drawing.Size(139, 23)
        Me.ctrDesmarcar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDesmarcar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.mmu
        Me.ctrDesmarcar.SymbolSize = 10.0!
        Me.ctrDesmarcar.TabIndex = 5
        Me.ctrDesmarcar.Text = Recursos.ag.mmv
        '
        'ctrMarcar
        '
        Me.ctrMarcar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMarcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMarcar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMarcar, Recursos.ag.hsn)
        Me.ctrMarcar.Location = New System.Drawing.Point(457, 412)
        Me.ctrMarcar.Name = Recursos.ag.mmw
        Me.ctrMarcar.Size = New System.Drawing.Size(110, 23)
        Me.ctrMarcar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMarcar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.imd
        Me.ctrMarcar.SymbolSize = 10.0!
        Me.ctrMarcar.TabIndex = 4
        Me.ctrMarcar.Text = Recursos.ag.mmx
        '
        'ctrListado
        '
        Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListado.AllowExternalDrop = False
        Me.ctrListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListado.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrListado.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
        Me.ctrListado.BackgroundStyle.Class = Recursos.ag.hgn
        Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListado.Columns.Add(Me.ctrColumnaFolio)
        Me.ctrListado.Columns.Add(Me.ctrColumnaFPago)
        Me.ctrListado.Columns.Add(Me.ctrColumnaCliente)
        Me.ctrListado.Columns.Add(Me.ctrColumnaTotal)
        Me.ctrListado.Columns.Add(Me.ctrColumnaSaldo)
        Me.ctrListado.DoubleClickTogglesNode = False
        Me.ctrListado.DragDropEnabled = False
        Me.ctrListado.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, Recursos.ag.imk)
        Me.ctrListado.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrListado.ExpandWidth = 2
        Me.ctrListado.ForeColor = System.Drawing.Color.Black
        Me.ctrListado.GridColumnLineResizeEnabled = True
        Me.ctrListado.GridColumnLines = False
        Me.ctrListado.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrListado.LicenseKey = Recursos.ag.hgp
        Me.ctrListado.Location = New System.Drawing.Point(26, 52)
        Me.ctrListado.Name = Recursos.ag.iml
        Me.ctrListado.NodesConnector = Me.NodeConnector2
        Me.ctrListado.NodeStyle = Me.ElementStyle2
        Me.ctrListado.PathSeparator = Recursos.ag.hgr
        Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrListado.Size = New System.Drawing.Size(686, 345)
        Me.ctrListado.Styles.Add(Me.ElementStyle2)
        Me.ctrListado.TabIndex = 3
        '
        'ctrColumnaFolio
        '
        Me.ctrColumnaFolio.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaFolio, Nothing)
        Me.ctrColumnaFolio.Name = Recursos.ag.lth
        Me.ctrColumnaFolio.Text = Recursos.ag.ieb
        Me.ctrColumnaFolio.Width.Absolute = 120
        '
        'ctrColumnaCliente
        '
        Me.ctrColumnaCliente.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaCliente, Nothing)
        Me.ctrColumnaCliente.Name = Recursos.ag.lti
        Me.ctrColumnaCliente.StretchToFill = True
        Me.ctrColumnaCliente.Text = Recursos.ag.ibx
        Me.ctrColumnaCliente.Width.Absolute = 120
        '
        'ctrColumnaTotal
        '
        Me.ctrColumnaTotal.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaTotal, Nothing)
        Me.ctrColumnaTotal.Name = Recursos.ag.jeh
        Me.ctrColumnaTotal.Text = Recursos.ag.isc
        Me.ctrColumnaTotal.Width.Absolute = 100
        '
        'ctrColumnaSaldo
        '
        Me.ctrColumnaSaldo.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaSaldo, Nothing)
        Me.ctrColumnaSaldo.Name = Recursos.ag.mnq
        Me.ctrColumnaSaldo.Text = Recursos.ag.ioy
        Me.ctrColumnaSaldo.Width.Absolute = 100
        '
        'ctrColumnaFPago
        '
        Me.ctrColumnaFPago.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaFPago, Nothing)
        Me.ctrColumnaFPago.Name = Recursos.ag.mno
        Me.ctrColumnaFPago.Text = Recursos.ag.mnp
        Me.ctrColumnaFPago.Width.Absolute = 50
        '
        'NodeConnector2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector2, Nothing)
        Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        Me.NodeConnector2.LineWidth = 0
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = Recursos.ag.hgs
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrFechaFinal
        '
        Me.ctrFechaFinal.AutoAdvance = True
        '
        '
        '
        Me.ctrFechaFinal.BackgroundStyle.Class = Recursos.ag.hdr
        Me.ctrFechaFinal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaFinal.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaFinal.ButtonDropDown.Visible = True
        Me.ctrFechaFinal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaFinal, Recursos.ag.htc)
        Me.ctrFechaFinal.FocusHighlightEnabled = True
        Me.ctrFechaFinal.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.ctrFechaFinal.IsPopupCalendarOpen = False
        Me.ctrFechaFinal.Location = New System.Drawing.Point(245, 21)
        '
        '
        '
        Me.ctrFechaFinal.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaFinal.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrFechaFinal.MonthCalendar.ClearButtonVisible = True
        Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaFinal.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.ctrFechaFinal.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrFechaFinal.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaFinal.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrFechaFinal.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaFinal.MonthCalendar.TodayButtonVisible = True
        Me.ctrFechaFinal.Name = Recursos.ag.jek
        Me.ctrFechaFinal.Size = New System.Drawing.Size(107, 25)
        Me.ctrFechaFinal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFechaFinal.TabIndex = 2
        Me.ctrFechaFinal.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFechaFinal.WatermarkText = Recursos.ag.hte
        '
        'ctrFechaInicial
        '
        Me.ctrFechaInicial.AutoAdvance = True
        '
        '
        '
        Me.ctrFechaInicial.BackgroundStyle.Class = Recursos.ag.hdr
        Me.ctrFechaInicial.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicial.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaInicial.ButtonDropDown.Visible = True
        Me.ctrFechaInicial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaInicial, Recursos.ag.htc)
        Me.ctrFechaInicial.FocusHighlightEnabled = True
        Me.ctrFechaInicial.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.ctrFechaInicial.IsPopupCalendarOpen = False
        Me.ctrFechaInicial.Location = New System.Drawing.Point(132, 21)
        '
        '
        '
        Me.ctrFechaInicial.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicial.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrFechaInicial.MonthCalendar.ClearButtonVisible = True
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicial.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicial.MonthCalendar.TodayButtonVisible = True
        Me.ctrFechaInicial.Name = Recursos.ag.jel
        Me.ctrFechaInicial.Size = New System.Drawing.Size(107, 25)
        Me.ctrFechaInicial.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFechaInicial.TabIndex = 1
        Me.ctrFechaInicial.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFechaInicial.WatermarkText = Recursos.ag.hte
        '
        'ctrTítuloFechas
        '
        Me.ctrTítuloFechas.AutoSize = True
        Me.ctrTítuloFechas.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrTítuloFechas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloFechas, Recursos.ag.hsj)
        Me.ctrTítuloFechas.Location = New System.Drawing.Point(26, 21)
        Me.ctrTítuloFechas.Name = Recursos.ag.jei
        Me.ctrTítuloFechas.Size = New System.Drawing.Size(100, 20)
        Me.ctrTítuloFechas.TabIndex = 0
        Me.ctrTítuloFechas.Text = Recursos.ag.jej
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'ReimpresiónTickets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(Recursos.ag.htm), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(750, 636)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = Recursos.ag.hen
        Me.Icon = CType(resources.GetObject(Recursos.ag.htn), System.Drawing.Icon)
        Me.Name = Recursos.ag.mnr
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ctrShadowPanel.PerformLayout()
        Me.ctrPanelReimpresión.ResumeLayout(False)
        Me.ctrPanelReimpresión.PerformLayout()
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrFechaFinal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrFechaInicial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Private WithEvents ctrListado As DevComponents.AdvTree.AdvTree
    Friend WithEvents ctrColumnaFolio As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaCliente As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaTotal As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrFechaFinal As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrFechaInicial As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrTítuloFechas As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDesmarcar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMarcar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrColumnaFPago As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrPanelReimpresión As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrFolio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImprimirCorte As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrImprimirTickets As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrColumnaSaldo As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrIncluirCobranza As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrIncluirEfectivo As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
