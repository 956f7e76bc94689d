Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports MySql.Data.MySqlClient

Namespace Formularios.Ventas

    Partial Public Class Clientes
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Windows Form Designer generated code "
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clientes))
            Me.pnlContent = New DevComponents.DotNetBar.PanelEx()
            Me.btnMaestroSave = New DevComponents.DotNetBar.ButtonX()
            Me.btnMaestroClose = New DevComponents.DotNetBar.ButtonX()
            Me.btnMaestroNew = New DevComponents.DotNetBar.ButtonX()
            Me.btnMaestroDelete = New DevComponents.DotNetBar.ButtonX()
            Me.btnMaestroEdit = New DevComponents.DotNetBar.ButtonX()
            Me.pnlMaestroContainer = New ZenriTor.Core.Forms.Controles.ShadowPanel()
            Me.lblÚltimaSemanaCobranza = New DevComponents.DotNetBar.LabelX()
            Me.lblDíasPermitidosCrédito = New DevComponents.DotNetBar.LabelX()
            Me.cbÚltimaSemanaCobranza = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
            Me.lblÚltimoPago = New DevComponents.DotNetBar.LabelX()
            Me.nudCrédito = New DevComponents.Editors.DoubleInput()
            Me.lblCrédito = New DevComponents.DotNetBar.LabelX()
            Me.nudDescuento = New DevComponents.Editors.DoubleInput()
            Me.lblDescuento = New DevComponents.DotNetBar.LabelX()
            Me.cbActivo = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.lblNegociaciónProgramadorPromedio = New DevComponents.DotNetBar.LabelX()
            Me.tbNegociaciónProgramadorPromedio = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrlLabelPrecio = New DevComponents.DotNetBar.LabelX()
            Me.ctrlTextBoxBusqueda = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
            Me.ctrlLabelÁrea = New DevComponents.DotNetBar.LabelX()
            Me.tbProveedorPrioritario = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
            Me.lblUsrFNU = New DevComponents.DotNetBar.LabelX()
            Me.ctrlLabelLínea = New DevComponents.DotNetBar.LabelX()
            Me.nudDíasPermitidosCrédito = New DevComponents.Editors.IntegerInput()
            Me.tbÚltimoPago = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.lblDíasPermitidosCréditoSolicitado = New DevComponents.DotNetBar.LabelX()
            Me.lblUsrFRM = New DevComponents.DotNetBar.LabelX()
            Me.tbPrecio = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
            Me.ctrlTextBoxDescripciónLocal = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.tbDescripciónOperativa = New DevComponents.DotNetBar.LabelX()
            Me.tbLínea = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.tbDE = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.cbSDV = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrlLabelInformación = New DevComponents.DotNetBar.LabelX()
            Me.ctrlLabelNivelDeDemanda = New DevComponents.DotNetBar.LabelX()
            Me.tbSSD = New ZenriTor.Core.Forms.Controles.PhoneControl()
            Me.tbSDV = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.tbCorreoElectrónicoAlternativo = New ZenriTor.Core.Forms.Controles.PhoneControl()
            Me.lblTelAlt = New DevComponents.DotNetBar.LabelX()
            Me.lblDE = New DevComponents.DotNetBar.LabelX()
            Me.lblSDV = New DevComponents.DotNetBar.LabelX()
            Me.lblEstado = New DevComponents.DotNetBar.LabelX()
            Me.tbDomicilio1 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.lblPaísCódigoPostal = New DevComponents.DotNetBar.LabelX()
            Me.lblMoneda = New DevComponents.DotNetBar.LabelX()
            Me.ctrlPanelFamilia = New ZenriTor.Core.Forms.Controles.CódigoPostalControl()
            Me.tbDomicilio2 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.tbDomicilio3 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.tbDomicilio4 = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrlLabelDescripciónLocal = New DevComponents.DotNetBar.LabelX()
            Me.bwWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrPanelWorkArea.SuspendLayout()
            Me.pnlContent.SuspendLayout()
            Me.pnlMaestroContainer.SuspendLayout()
            CType(Me.nudCrédito, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.nudDescuento, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.nudDíasPermitidosCrédito, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrlPanelFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'ctrToolBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.Estilos.Toolbar)
            Me.ctrToolBar.Size = New System.Drawing.Size(694, 56)
            '
            'ctrToolItemSeradorTítuloIzquierdo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
            '
            'ctrToolItemDescription
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Description)
            Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Clientes
            '
            'ctrToolItemSave
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Lock)
            Me.ctrToolItemSave.Visible = False
            '
            'ctrToolItemClose
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Lock)
            Me.ctrToolItemClose.Visible = False
            '
            'ctrToolItemNew
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Lock)
            '
            'ctrToolItemEdit
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Lock)
            '
            'ctrToolItemDelete
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Lock)
            '
            'ctrToolItemSearch
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Lock)
            Me.ctrToolItemSearch.Visible = False
            '
            'ctrToolItemPrint
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Lock)
            Me.ctrToolItemPrint.Visible = False
            '
            'ctrToolItemSeradorTítuloDerecho
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
            '
            'ctrToolItemEspeciales
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Lock)
            '
            'ctrStatusBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBar)
            Me.ctrStatusBar.Location = New System.Drawing.Point(0, 661)
            Me.ctrStatusBar.Size = New System.Drawing.Size(694, 25)
            '
            'ctrStatusBarMessage
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarLabel)
            Me.ctrStatusBarMessage.Image = Nothing
            '
            'ctrStatusBarCaracteresDisponibles
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarLabel)
            '
            'ctrStatusBarProgreso
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarProgress)
            '
            'ctrStatusBarRegistro
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarLabel)
            '
            'ctrStatusBarArea1
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarLabel)
            '
            'ctrStatusBarArea2
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarLabel)
            '
            'ctrStatusBarArea3
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarLabel)
            '
            'ctrStatusBarArea4
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarLabel)
            '
            'ctrStatusBarArea5
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.Estilos.StatusBarLabel)
            '
            'ctrInformationBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.Estilos.InformationBar)
            Me.ctrInformationBar.Size = New System.Drawing.Size(694, 40)
            '
            'ctrPanelWorkArea
            '
            Me.ctrPanelWorkArea.Controls.Add(Me.pnlMaestroContainer)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.Estilos.PanelTrabajo)
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(694, 522)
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
            Me.ctrAviso.Size = New System.Drawing.Size(254, 56)
            '
            'ctrSuperTooltip
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.Estilos.SuperTooltip)
            '
            'ctrInformationItemTítulo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.Estilos.InformationItem_Title)
            Me.ctrInformationItemTítulo.Symbol = ""
            Me.ctrInformationItemTítulo.SymbolSize = 21.0!
            Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.TítuloMaestro
            '
            'ctrInformationItemDescripción
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ToolItem_Description)
            Me.ctrInformationItemDescripción.Image = CType(Global.ZenriTor.JALRINIX.My.Resources.IconoClientes, System.Drawing.Image)
            '
            'pnlContent
            '
            Me.pnlContent.CanvasColor = System.Drawing.SystemColors.Control
            Me.pnlContent.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.pnlContent.Controls.Add(Me.btnMaestroSave)
            Me.pnlContent.Controls.Add(Me.btnMaestroClose)
            Me.pnlContent.Controls.Add(Me.btnMaestroNew)
            Me.pnlContent.Controls.Add(Me.btnMaestroDelete)
            Me.pnlContent.Controls.Add(Me.btnMaestroEdit)
            Me.pnlContent.DisabledBackColor = System.Drawing.Color.Empty
            Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.pnlContent, Global.ZenriTor.JALRINIX.My.Resources.Estilos.PanelButons)
            Me.pnlContent.Location = New System.Drawing.Point(0, 618)
            Me.pnlContent.Name = "pnlContent"
            Me.pnlContent.Size = New System.Drawing.Size(694, 43)
            Me.pnlContent.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.pnlContent.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
            Me.pnlContent.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
            Me.pnlContent.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.pnlContent.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
            Me.pnlContent.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
            Me.pnlContent.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
            Me.pnlContent.Style.GradientAngle = 90
            Me.pnlContent.TabIndex = 1
            '
            'btnMaestroSave
            '
            Me.btnMaestroSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.btnMaestroSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.btnMaestroSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            Me.ctrEstiloProvider.SetEstilo(Me.btnMaestroSave, Global.ZenriTor.JALRINIX.My.Resources.Estilos.Boton)
            Me.btnMaestroSave.Location = New System.Drawing.Point(235, 11)
            Me.btnMaestroSave.Name = "btnMaestroSave"
            Me.btnMaestroSave.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F9)
            Me.btnMaestroSave.Size = New System.Drawing.Size(118, 23)
            Me.btnMaestroSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.btnMaestroSave.Symbol = ""
            Me.btnMaestroSave.SymbolSize = 10.0!
            Me.btnMaestroSave.TabIndex = 8
            Me.btnMaestroSave.Text = "[&GUARDA]"
            '
            'btnMaestroClose
            '
            Me.btnMaestroClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.btnMaestroClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.btnMaestroClose.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            Me.ctrEstiloProvider.SetEstilo(Me.btnMaestroClose, Global.ZenriTor.JALRINIX.My.Resources.Estilos.Boton)
            Me.btnMaestroClose.Location = New System.Drawing.Point(111, 11)
            Me.btnMaestroClose.Name = "btnMaestroClose"
            Me.btnMaestroClose.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
            Me.btnMaestroClose.Size = New System.Drawing.Size(118, 23)
            Me.btnMaestroClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.btnMaestroClose.Symbol = ""
            Me.btnMaestroClose.SymbolSize = 10.0!
            Me.btnMaestroClose.TabIndex = 7
            Me.btnMaestroClose.Text = "[&LIBERA]"
            '
            'btnMaestroNew
            '
            Me.btnMaestroNew.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.btnMaestroNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.btnMaestroNew.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            Me.ctrEstiloProvider.SetEstilo(Me.btnMaestroNew, Global.ZenriTor.JALRINIX.My.Resources.Estilos.Boton)
            Me.btnMaestroNew.Location = New System.Drawing.Point(12, 11)
            Me.btnMaestroNew.Name = "btnMaestroNew"
            Me.btnMaestroNew.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
            Me.btnMaestroNew.Size = New System.Drawing.Size(93, 23)
            Me.btnMaestroNew.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.btnMaestroNew.Symbol = ""
            Me.btnMaestroNew.SymbolSize = 10.0!
            Me.btnMaestroNew.TabIndex = 6
            Me.btnMaestroNew.Text = "[&NUEVO]"
            '
            'btnMaestroDelete
            '
            Me.btnMaestroDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.btnMaestroDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnMaestroDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            Me.btnMaestroDelete.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ctrEstiloProvider.SetEstilo(Me.btnMaestroDelete, Global.ZenriTor.JALRINIX.My.Resources.Estilos.Boton)
            Me.btnMaestroDelete.Location = New System.Drawing.Point(597, 11)
            Me.btnMaestroDelete.Name = "btnMaestroDelete"
            Me.btnMaestroDelete.Size = New System.Drawing.Size(85, 23)
            Me.btnMaestroDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.btnMaestroDelete.Symbol = ""
            Me.btnMaestroDelete.SymbolSize = 10.0!
            Me.btnMaestroDelete.TabIndex = 2
            Me.btnMaestroDelete.Text = "[&ELIMINA]"
            '
            'btnMaestroEdit
            '
            Me.btnMaestroEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.btnMaestroEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnMaestroEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            Me.btnMaestroEdit.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.btnMaestroEdit, Global.ZenriTor.JALRINIX.My.Resources.Estilos.Boton)
            Me.btnMaestroEdit.Location = New System.Drawing.Point(496, 11)
            Me.btnMaestroEdit.Name = "btnMaestroEdit"
            Me.btnMaestroEdit.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
            Me.btnMaestroEdit.Size = New System.Drawing.Size(95, 23)
            Me.btnMaestroEdit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.btnMaestroEdit.Symbol = ""
            Me.btnMaestroEdit.SymbolSize = 10.0!
            Me.btnMaestroEdit.TabIndex = 1
            Me.btnMaestroEdit.Text = "[&MODIFICA]"
            '
            'pnlMaestroContainer
            '
            Me.pnlMaestroContainer.Controls.Add(Me.lblÚltimaSemanaCobranza)
            Me.pnlMaestroContainer.Controls.Add(Me.lblDíasPermitidosCrédito)
            Me.pnlMaestroContainer.Controls.Add(Me.cbÚltimaSemanaCobranza)
            Me.pnlMaestroContainer.Controls.Add(Me.lblÚltimoPago)
            Me.pnlMaestroContainer.Controls.Add(Me.nudCrédito)
            Me.pnlMaestroContainer.Controls.Add(Me.lblCrédito)
            Me.pnlMaestroContainer.Controls.Add(Me.nudDescuento)
            Me.pnlMaestroContainer.Controls.Add(Me.lblDescuento)
            Me.pnlMaestroContainer.Controls.Add(Me.cbActivo)
            Me.pnlMaestroContainer.Controls.Add(Me.lblNegociaciónProgramadorPromedio)
            Me.pnlMaestroContainer.Controls.Add(Me.tbNegociaciónProgramadorPromedio)
            Me.pnlMaestroContainer.Controls.Add(Me.lblEstado)
            Me.pnlMaestroContainer.Controls.Add(Me.tbProveedorPrioritario)
            Me.pnlMaestroContainer.Controls.Add(Me.lblUsrFNU)
            Me.pnlMaestroContainer.Controls.Add(Me.tbPrecio)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlLabelLínea)
            Me.pnlMaestroContainer.Controls.Add(Me.lblDíasPermitidosCréditoSolicitado)
            Me.pnlMaestroContainer.Controls.Add(Me.nudDíasPermitidosCrédito)
            Me.pnlMaestroContainer.Controls.Add(Me.tbÚltimoPago)
            Me.pnlMaestroContainer.Controls.Add(Me.lblUsrFRM)
            Me.pnlMaestroContainer.Controls.Add(Me.lblMoneda)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlTextBoxBusqueda)
            Me.pnlMaestroContainer.Controls.Add(Me.tbDomicilio4)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlLabelInformación)
            Me.pnlMaestroContainer.Controls.Add(Me.tbLínea)
            Me.pnlMaestroContainer.Controls.Add(Me.tbDE)
            Me.pnlMaestroContainer.Controls.Add(Me.cbSDV)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlLabelPrecio)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlLabelÁrea)
            Me.pnlMaestroContainer.Controls.Add(Me.tbSSD)
            Me.pnlMaestroContainer.Controls.Add(Me.tbSDV)
            Me.pnlMaestroContainer.Controls.Add(Me.tbCorreoElectrónicoAlternativo)
            Me.pnlMaestroContainer.Controls.Add(Me.lblTelAlt)
            Me.pnlMaestroContainer.Controls.Add(Me.lblDE)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlLabelNivelDeDemanda)
            Me.pnlMaestroContainer.Controls.Add(Me.lblSDV)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlTextBoxDescripciónLocal)
            Me.pnlMaestroContainer.Controls.Add(Me.tbDescripciónOperativa)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlLabelDescripciónLocal)
            Me.pnlMaestroContainer.Controls.Add(Me.ctrlPanelFamilia)
            Me.pnlMaestroContainer.Controls.Add(Me.tbDomicilio3)
            Me.pnlMaestroContainer.Controls.Add(Me.tbDomicilio1)
            Me.pnlMaestroContainer.Controls.Add(Me.tbDomicilio2)
            Me.pnlMaestroContainer.Controls.Add(Me.lblPaísCódigoPostal)
            Me.pnlMaestroContainer.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlMaestroContainer.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.EstiloBorderComponentes
            Me.pnlMaestroContainer.EfectoBorderColor = System.Drawing.Color.Silver
            Me.pnlMaestroContainer.EfectoCentralColor = System.Drawing.Color.White
            Me.pnlMaestroContainer.EfectoColor = System.Drawing.Color.Gainsboro
            Me.ctrEstiloProvider.SetEstilo(Me.pnlMaestroContainer, Global.ZenriTor.JALRINIX.My.Resources.Estilos.PanelTrabajoDatos)
            Me.pnlMaestroContainer.Location = New System.Drawing.Point(5, 5)
            Me.pnlMaestroContainer.Name = "pnlMaestroContainer"
            Me.pnlMaestroContainer.Padding = New System.Windows.Forms.Padding(10)
            Me.pnlMaestroContainer.Size = New System.Drawing.Size(684, 512)
            Me.pnlMaestroContainer.TabIndex = 0
            '
            'lblÚltimaSemanaCobranza
            '
            Me.lblÚltimaSemanaCobranza.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblÚltimaSemanaCobranza.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblÚltimaSemanaCobranza, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblÚltimaSemanaCobranza.Font = New System.Drawing.Font("", 9.75!)
            Me.lblÚltimaSemanaCobranza.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblÚltimaSemanaCobranza.Location = New System.Drawing.Point(401, 310)
            Me.lblÚltimaSemanaCobranza.Name = "lblÚltimaSemanaCobranza"
            Me.lblÚltimaSemanaCobranza.Size = New System.Drawing.Size(40, 18)
            Me.lblÚltimaSemanaCobranza.TabIndex = 42
            Me.lblÚltimaSemanaCobranza.Text = "25125"
            '
            'lblDíasPermitidosCrédito
            '
            Me.lblDíasPermitidosCrédito.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblDíasPermitidosCrédito.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblDíasPermitidosCrédito, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblDíasPermitidosCrédito.Font = New System.Drawing.Font("", 9.75!)
            Me.lblDíasPermitidosCrédito.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblDíasPermitidosCrédito.Location = New System.Drawing.Point(182, 310)
            Me.lblDíasPermitidosCrédito.Name = "lblDíasPermitidosCrédito"
            Me.lblDíasPermitidosCrédito.Size = New System.Drawing.Size(93, 18)
            Me.lblDíasPermitidosCrédito.Symbol = ""
            Me.lblDíasPermitidosCrédito.SymbolSize = 15.0!
            Me.lblDíasPermitidosCrédito.TabIndex = 41
            Me.lblDíasPermitidosCrédito.Text = "2-5-23"
            '
            'cbÚltimaSemanaCobranza
            '
            Me.cbÚltimaSemanaCobranza.Activo = True
            Me.cbÚltimaSemanaCobranza.AutoSelectAll = True
            Me.cbÚltimaSemanaCobranza.BackColor = System.Drawing.Color.White
            Me.cbÚltimaSemanaCobranza.Border.Class = "TextBoxBorder"
            Me.cbÚltimaSemanaCobranza.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.cbÚltimaSemanaCobranza.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
            Me.cbÚltimaSemanaCobranza.ButtonCustom.Visible = True
            Me.cbÚltimaSemanaCobranza.CanBeEmpty = False
            Me.cbÚltimaSemanaCobranza.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.cbÚltimaSemanaCobranza.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.cbÚltimaSemanaCobranza, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.cbÚltimaSemanaCobranza.FocusHighlightEnabled = True
            Me.cbÚltimaSemanaCobranza.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.cbÚltimaSemanaCobranza.ForeColor = System.Drawing.Color.Black
            Me.cbÚltimaSemanaCobranza.HelpId = Global.ZenriTor.Core.Forms.Metadatos.F1Help.Maestros
            Me.cbÚltimaSemanaCobranza.Location = New System.Drawing.Point(182, 457)
            Me.cbÚltimaSemanaCobranza.MaxLength = 3
            Me.cbÚltimaSemanaCobranza.Name = "cbÚltimaSemanaCobranza"
            Me.cbÚltimaSemanaCobranza.PreventEnterBeep = True
            Me.cbÚltimaSemanaCobranza.RegistroSeleccionado = Nothing
            Me.cbÚltimaSemanaCobranza.Size = New System.Drawing.Size(60, 25)
            Me.cbÚltimaSemanaCobranza.StartShortCut = System.Windows.Forms.Shortcut.None
            Me.cbÚltimaSemanaCobranza.SuperToolTipControl = Me.ctrSuperTooltip
            Me.cbÚltimaSemanaCobranza.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.CódigoAlterno
            Me.cbÚltimaSemanaCobranza.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.TítuloVendedor
            Me.cbÚltimaSemanaCobranza.TabIndex = 40
            Me.cbÚltimaSemanaCobranza.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.cbÚltimaSemanaCobranza.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Plazo
            '
            'lblÚltimoPago
            '
            Me.lblÚltimoPago.AutoSize = True
            Me.lblÚltimoPago.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblÚltimoPago.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblÚltimoPago, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblÚltimoPago.Font = New System.Drawing.Font("", 9.75!)
            Me.lblÚltimoPago.Location = New System.Drawing.Point(40, 457)
            Me.lblÚltimoPago.Name = "lblÚltimoPago"
            Me.lblÚltimoPago.Size = New System.Drawing.Size(90, 20)
            Me.lblÚltimoPago.TabIndex = 39
            Me.lblÚltimoPago.Text = "Último Pago"
            '
            'nudCrédito
            '
            '
            '
            '
            Me.nudCrédito.BackgroundStyle.Class = "DateTimeInputBackground"
            Me.nudCrédito.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.nudCrédito.ButtonCustom.Enabled = False
            Me.nudCrédito.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.nudCrédito.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.nudCrédito.DisplayFormat = Global.ZenriTor.JALRINIX.My.Resources.Formatos.PrimaryFormatoDosDecimales
            Me.ctrEstiloProvider.SetEstilo(Me.nudCrédito, Global.ZenriTor.JALRINIX.My.Resources.Estilos.DoubleInput)
            Me.nudCrédito.FocusHighlightEnabled = True
            Me.nudCrédito.ForeColor = System.Drawing.SystemColors.ControlText
            Me.nudCrédito.Increment = 1.0R
            Me.nudCrédito.Location = New System.Drawing.Point(413, 426)
            Me.nudCrédito.MaxValue = 100.0R
            Me.nudCrédito.MinValue = 0R
            Me.nudCrédito.Name = "nudCrédito"
            Me.nudCrédito.Size = New System.Drawing.Size(75, 25)
            Me.nudCrédito.TabIndex = 38
            Me.nudCrédito.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.nudCrédito.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Crédito
            '
            'lblCrédito
            '
            Me.lblCrédito.AutoSize = True
            Me.lblCrédito.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblCrédito.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblCrédito, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblCrédito.Font = New System.Drawing.Font("", 9.75!)
            Me.lblCrédito.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblCrédito.Location = New System.Drawing.Point(310, 426)
            Me.lblCrédito.Name = "lblCrédito"
            Me.lblCrédito.Size = New System.Drawing.Size(97, 20)
            Me.lblCrédito.TabIndex = 37
            Me.lblCrédito.Text = "Crédito Max."
            '
            'nudDescuento
            '
            '
            '
            '
            Me.nudDescuento.BackgroundStyle.Class = "DateTimeInputBackground"
            Me.nudDescuento.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.nudDescuento.ButtonCustom.Enabled = False
            Me.nudDescuento.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.nudDescuento.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.nudDescuento.DisplayFormat = Global.ZenriTor.JALRINIX.My.Resources.Formatos.PrimaryFormatoDosDecimales
            Me.ctrEstiloProvider.SetEstilo(Me.nudDescuento, Global.ZenriTor.JALRINIX.My.Resources.Estilos.DoubleInput)
            Me.nudDescuento.FocusHighlightEnabled = True
            Me.nudDescuento.ForeColor = System.Drawing.SystemColors.ControlText
            Me.nudDescuento.Increment = 1.0R
            Me.nudDescuento.Location = New System.Drawing.Point(182, 426)
            Me.nudDescuento.MaxValue = 100.0R
            Me.nudDescuento.MinValue = 0R
            Me.nudDescuento.Name = "nudDescuento"
            Me.nudDescuento.Size = New System.Drawing.Size(75, 25)
            Me.nudDescuento.TabIndex = 36
            Me.nudDescuento.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.nudDescuento.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Descuento
            '
            'lblDescuento
            '
            Me.lblDescuento.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblDescuento.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblDescuento, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblDescuento.Font = New System.Drawing.Font("", 9.75!)
            Me.lblDescuento.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblDescuento.Location = New System.Drawing.Point(40, 426)
            Me.lblDescuento.Name = "lblDescuento"
            Me.lblDescuento.Size = New System.Drawing.Size(130, 18)
            Me.lblDescuento.TabIndex = 35
            Me.lblDescuento.Text = "Descuento Sug."
            '
            'cbActivo
            '
            Me.cbActivo.AutoExpandOnFocus = False
            Me.cbActivo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.cbActivo.DisplayMember = "Text"
            Me.cbActivo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.cbActivo.DropDownHeight = 140
            Me.cbActivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.cbActivo, Global.ZenriTor.JALRINIX.My.Resources.Estilos.ComboBoxBuscarVendedor)
            Me.cbActivo.FormattingEnabled = True
            Me.cbActivo.IntegralHeight = False
            Me.cbActivo.ItemHeight = 20
            Me.cbActivo.Location = New System.Drawing.Point(517, 364)
            Me.cbActivo.Name = "cbActivo"
            Me.cbActivo.Size = New System.Drawing.Size(145, 26)
            Me.cbActivo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.cbActivo.TabIndex = 30
            Me.cbActivo.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.cbActivo.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Activo
            '
            'lblNegociaciónProgramadorPromedio
            '
            Me.lblNegociaciónProgramadorPromedio.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblNegociaciónProgramadorPromedio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblNegociaciónProgramadorPromedio, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblNegociaciónProgramadorPromedio.Font = New System.Drawing.Font("", 9.75!)
            Me.lblNegociaciónProgramadorPromedio.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblNegociaciónProgramadorPromedio.Location = New System.Drawing.Point(466, 365)
            Me.lblNegociaciónProgramadorPromedio.Name = "lblNegociaciónProgramadorPromedio"
            Me.lblNegociaciónProgramadorPromedio.Size = New System.Drawing.Size(45, 18)
            Me.lblNegociaciónProgramadorPromedio.TabIndex = 29
            Me.lblNegociaciónProgramadorPromedio.Text = "NGN.P"
            '
            'tbNegociaciónProgramadorPromedio
            '
            Me.tbNegociaciónProgramadorPromedio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tbNegociaciónProgramadorPromedio.AutoSelectAll = True
            Me.tbNegociaciónProgramadorPromedio.BackColor = System.Drawing.Color.White
            '
            '
            '
            Me.tbNegociaciónProgramadorPromedio.Border.Class = "TextBoxBorder"
            Me.tbNegociaciónProgramadorPromedio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbNegociaciónProgramadorPromedio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbNegociaciónProgramadorPromedio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbNegociaciónProgramadorPromedio, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbNegociaciónProgramadorPromedio.FocusHighlightEnabled = True
            Me.tbNegociaciónProgramadorPromedio.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbNegociaciónProgramadorPromedio.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbNegociaciónProgramadorPromedio.Location = New System.Drawing.Point(182, 107)
            Me.tbNegociaciónProgramadorPromedio.MaxLength = 100
            Me.tbNegociaciónProgramadorPromedio.Name = "tbNegociaciónProgramadorPromedio"
            Me.tbNegociaciónProgramadorPromedio.PreventEnterBeep = True
            Me.tbNegociaciónProgramadorPromedio.Size = New System.Drawing.Size(480, 25)
            Me.tbNegociaciónProgramadorPromedio.TabIndex = 5
            Me.tbNegociaciónProgramadorPromedio.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbNegociaciónProgramadorPromedio.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.DescripciónGenéricaMaestros
            '
            'lblEstado
            '
            Me.lblEstado.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblEstado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblEstado, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblEstado.Font = New System.Drawing.Font("", 9.75!)
            Me.lblEstado.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblEstado.Location = New System.Drawing.Point(40, 107)
            Me.lblEstado.Name = "lblEstado"
            Me.lblEstado.Size = New System.Drawing.Size(130, 18)
            Me.lblEstado.TabIndex = 4
            Me.lblEstado.Text = "Razón Social"
            '
            'tbProveedorPrioritario
            '
            Me.tbProveedorPrioritario.Activo = True
            Me.tbProveedorPrioritario.AutoSelectAll = True
            Me.tbProveedorPrioritario.BackColor = System.Drawing.Color.White
            Me.tbProveedorPrioritario.Border.Class = "TextBoxBorder"
            Me.tbProveedorPrioritario.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbProveedorPrioritario.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
            Me.tbProveedorPrioritario.ButtonCustom.Visible = True
            Me.tbProveedorPrioritario.CanBeEmpty = False
            Me.tbProveedorPrioritario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbProveedorPrioritario.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbProveedorPrioritario, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbProveedorPrioritario.FocusHighlightEnabled = True
            Me.tbProveedorPrioritario.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbProveedorPrioritario.ForeColor = System.Drawing.Color.Black
            Me.tbProveedorPrioritario.HelpId = Global.ZenriTor.Core.Forms.Metadatos.F1Help.Maestros
            Me.tbProveedorPrioritario.Location = New System.Drawing.Point(413, 395)
            Me.tbProveedorPrioritario.MaxLength = 10
            Me.tbProveedorPrioritario.Name = "tbProveedorPrioritario"
            Me.tbProveedorPrioritario.PreventEnterBeep = True
            Me.tbProveedorPrioritario.RegistroSeleccionado = Nothing
            Me.tbProveedorPrioritario.Size = New System.Drawing.Size(120, 25)
            Me.tbProveedorPrioritario.StartShortCut = System.Windows.Forms.Shortcut.None
            Me.tbProveedorPrioritario.SuperToolTipControl = Me.ctrSuperTooltip
            Me.tbProveedorPrioritario.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.CódigoAlterno
            Me.tbProveedorPrioritario.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.TítuloVendedor
            Me.tbProveedorPrioritario.TabIndex = 34
            Me.tbProveedorPrioritario.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbProveedorPrioritario.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Proveedor
            '
            'lblUsrFNU
            '
            Me.lblUsrFNU.AutoSize = True
            Me.lblUsrFNU.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblUsrFNU.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblUsrFNU, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblUsrFNU.Font = New System.Drawing.Font("", 9.75!)
            Me.lblUsrFNU.Location = New System.Drawing.Point(373, 395)
            Me.lblUsrFNU.Name = "lblUsrFNU"
            Me.lblUsrFNU.Size = New System.Drawing.Size(30, 20)
            Me.lblUsrFNU.TabIndex = 33
            Me.lblUsrFNU.Text = "FNU:"
            '
            'tbPrecio
            '
            Me.tbPrecio.Activo = True
            Me.tbPrecio.AutoSelectAll = True
            Me.tbPrecio.BackColor = System.Drawing.Color.White
            Me.tbPrecio.Border.Class = "TextBoxBorder"
            Me.tbPrecio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbPrecio.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
            Me.tbPrecio.ButtonCustom.Visible = True
            Me.tbPrecio.CanBeEmpty = False
            Me.tbPrecio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbPrecio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbPrecio, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbPrecio.FocusHighlightEnabled = True
            Me.tbPrecio.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbPrecio.ForeColor = System.Drawing.Color.Black
            Me.tbPrecio.HelpId = Global.ZenriTor.Core.Forms.Metadatos.F1Help.Maestros
            Me.tbPrecio.Location = New System.Drawing.Point(182, 395)
            Me.tbPrecio.MaxLength = 10
            Me.tbPrecio.Name = "tbPrecio"
            Me.tbPrecio.PreventEnterBeep = True
            Me.tbPrecio.RegistroSeleccionado = Nothing
            Me.tbPrecio.Size = New System.Drawing.Size(120, 25)
            Me.tbPrecio.StartShortCut = System.Windows.Forms.Shortcut.None
            Me.tbPrecio.SuperToolTipControl = Me.ctrSuperTooltip
            Me.tbPrecio.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.CódigoAlterno
            Me.tbPrecio.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.TítuloVendedor
            Me.tbPrecio.TabIndex = 32
            Me.tbPrecio.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbPrecio.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Gerente
            '
            'ctrlLabelLínea
            '
            Me.ctrlLabelLínea.AutoSize = True
            Me.ctrlLabelLínea.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrlLabelLínea.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlLabelLínea, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.ctrlLabelLínea.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrlLabelLínea.Location = New System.Drawing.Point(40, 395)
            Me.ctrlLabelLínea.Name = "ctrlLabelLínea"
            Me.ctrlLabelLínea.Size = New System.Drawing.Size(31, 20)
            Me.ctrlLabelLínea.TabIndex = 31
            Me.ctrlLabelLínea.Text = "NIT:"
            '
            'lblDíasPermitidosCréditoSolicitado
            '
            Me.lblDíasPermitidosCréditoSolicitado.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblDíasPermitidosCréditoSolicitado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblDíasPermitidosCréditoSolicitado, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblDíasPermitidosCréditoSolicitado.Font = New System.Drawing.Font("", 9.75!)
            Me.lblDíasPermitidosCréditoSolicitado.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblDíasPermitidosCréditoSolicitado.Location = New System.Drawing.Point(309, 364)
            Me.lblDíasPermitidosCréditoSolicitado.Name = "lblDíasPermitidosCréditoSolicitado"
            Me.lblDíasPermitidosCréditoSolicitado.Size = New System.Drawing.Size(95, 18)
            Me.lblDíasPermitidosCréditoSolicitado.TabIndex = 27
            Me.lblDíasPermitidosCréditoSolicitado.Text = "Mini–mate"
            Me.lblDíasPermitidosCréditoSolicitado.TextAlignment = System.Drawing.StringAlignment.Far
            '
            'nudDíasPermitidosCrédito
            '
            '
            '
            '
            Me.nudDíasPermitidosCrédito.BackgroundStyle.Class = "DateTimeInputBackground"
            Me.nudDíasPermitidosCrédito.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.nudDíasPermitidosCrédito.ButtonCustom.Enabled = False
            Me.nudDíasPermitidosCrédito.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.nudDíasPermitidosCrédito.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.nudDíasPermitidosCrédito, Global.ZenriTor.JALRINIX.My.Resources.Estilos.DoubleInput)
            Me.nudDíasPermitidosCrédito.FocusHighlightEnabled = True
            Me.nudDíasPermitidosCrédito.ForeColor = System.Drawing.SystemColors.ControlText
            Me.nudDíasPermitidosCrédito.Location = New System.Drawing.Point(413, 364)
            Me.nudDíasPermitidosCrédito.MaxValue = 999
            Me.nudDíasPermitidosCrédito.MinValue = 0
            Me.nudDíasPermitidosCrédito.Name = "nudDíasPermitidosCrédito"
            Me.nudDíasPermitidosCrédito.Size = New System.Drawing.Size(41, 25)
            Me.nudDíasPermitidosCrédito.TabIndex = 28
            Me.nudDíasPermitidosCrédito.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.nudDíasPermitidosCrédito.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Familia
            '
            'tbÚltimoPago
            '
            Me.tbÚltimoPago.AutoSelectAll = True
            Me.tbÚltimoPago.BackColor = System.Drawing.Color.White
            Me.tbÚltimoPago.Border.Class = "TextBoxBorder"
            Me.tbÚltimoPago.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbÚltimoPago.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbÚltimoPago.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbÚltimoPago, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbÚltimoPago.FocusHighlightEnabled = True
            Me.tbÚltimoPago.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbÚltimoPago.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbÚltimoPago.Location = New System.Drawing.Point(182, 364)
            Me.tbÚltimoPago.MaxLength = 13
            Me.tbÚltimoPago.Name = "tbÚltimoPago"
            Me.tbÚltimoPago.PreventEnterBeep = True
            Me.tbÚltimoPago.Size = New System.Drawing.Size(117, 25)
            Me.tbÚltimoPago.TabIndex = 26
            Me.tbÚltimoPago.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbÚltimoPago.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.ÚltimoPago
            '
            'lblUsrFRM
            '
            Me.lblUsrFRM.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblUsrFRM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblUsrFRM, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblUsrFRM.Font = New System.Drawing.Font("", 9.75!)
            Me.lblUsrFRM.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblUsrFRM.Location = New System.Drawing.Point(40, 364)
            Me.lblUsrFRM.Name = "lblUsrFRM"
            Me.lblUsrFRM.Size = New System.Drawing.Size(130, 18)
            Me.lblUsrFRM.TabIndex = 25
            Me.lblUsrFRM.Text = "Última Venta"
            '
            'lblMoneda
            '
            Me.lblMoneda.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblMoneda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblMoneda, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblMoneda.Font = New System.Drawing.Font("", 9.75!)
            Me.lblMoneda.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblMoneda.Location = New System.Drawing.Point(22, 340)
            Me.lblMoneda.Name = "lblMoneda"
            Me.lblMoneda.Size = New System.Drawing.Size(163, 18)
            Me.lblMoneda.Symbol = ""
            Me.lblMoneda.SymbolSize = 15.0!
            Me.lblMoneda.TabIndex = 24
            Me.lblMoneda.Tag = "0"
            Me.lblMoneda.Text = "Fecha Registro"
            '
            'ctrlTextBoxBusqueda
            '
            Me.ctrlTextBoxBusqueda.Activo = True
            Me.ctrlTextBoxBusqueda.AutoSelectAll = True
            Me.ctrlTextBoxBusqueda.BackColor = System.Drawing.Color.White
            Me.ctrlTextBoxBusqueda.Border.Class = "TextBoxBorder"
            Me.ctrlTextBoxBusqueda.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrlTextBoxBusqueda.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
            Me.ctrlTextBoxBusqueda.ButtonCustom.Visible = True
            Me.ctrlTextBoxBusqueda.CanBeEmpty = False
            Me.ctrlTextBoxBusqueda.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrlTextBoxBusqueda.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlTextBoxBusqueda, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.ctrlTextBoxBusqueda.FocusHighlightEnabled = True
            Me.ctrlTextBoxBusqueda.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrlTextBoxBusqueda.ForeColor = System.Drawing.Color.Black
            Me.ctrlTextBoxBusqueda.HelpId = Global.ZenriTor.Core.Forms.Metadatos.F1Help.Maestros
            Me.ctrlTextBoxBusqueda.Location = New System.Drawing.Point(182, 45)
            Me.ctrlTextBoxBusqueda.MaxLength = 10
            Me.ctrlTextBoxBusqueda.Name = "ctrlTextBoxBusqueda"
            Me.ctrlTextBoxBusqueda.PreventEnterBeep = True
            Me.ctrlTextBoxBusqueda.RegistroSeleccionado = Nothing
            Me.ctrlTextBoxBusqueda.Size = New System.Drawing.Size(120, 25)
            Me.ctrlTextBoxBusqueda.StartShortCut = System.Windows.Forms.Shortcut.None
            Me.ctrlTextBoxBusqueda.SuperToolTipControl = Nothing
            Me.ctrlTextBoxBusqueda.SuperToolTipField = "0"
            Me.ctrlTextBoxBusqueda.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.TítuloCat
            Me.ctrlTextBoxBusqueda.TabIndex = 1
            Me.ctrlTextBoxBusqueda.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrlTextBoxBusqueda.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.CódigoPrincipal
            '
            'tbDomicilio4
            '
            Me.tbDomicilio4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tbDomicilio4.AutoSelectAll = True
            Me.tbDomicilio4.BackColor = System.Drawing.Color.White
            Me.tbDomicilio4.Border.Class = "TextBoxBorder"
            Me.tbDomicilio4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbDomicilio4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbDomicilio4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbDomicilio4, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbDomicilio4.FocusHighlightEnabled = True
            Me.tbDomicilio4.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDomicilio4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbDomicilio4.Location = New System.Drawing.Point(460, 256)
            Me.tbDomicilio4.MaxLength = 50
            Me.tbDomicilio4.Name = "tbDomicilio4"
            Me.tbDomicilio4.PreventEnterBeep = True
            Me.tbDomicilio4.Size = New System.Drawing.Size(202, 25)
            Me.tbDomicilio4.TabIndex = 19
            Me.tbDomicilio4.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDomicilio4.WatermarkText = ""
            '
            'ctrlLabelInformación
            '
            Me.ctrlLabelInformación.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrlLabelInformación.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlLabelInformación, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.ctrlLabelInformación.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrlLabelInformación.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrlLabelInformación.Location = New System.Drawing.Point(22, 21)
            Me.ctrlLabelInformación.Name = "ctrlLabelInformación"
            Me.ctrlLabelInformación.Size = New System.Drawing.Size(163, 18)
            Me.ctrlLabelInformación.Symbol = ""
            Me.ctrlLabelInformación.SymbolSize = 15.0!
            Me.ctrlLabelInformación.TabIndex = 30
            Me.ctrlLabelInformación.Tag = "0"
            Me.ctrlLabelInformación.Text = "Identidad"
            '
            'tbLínea
            '
            Me.tbLínea.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tbLínea.AutoSelectAll = True
            Me.tbLínea.BackColor = System.Drawing.Color.White
            Me.tbLínea.Border.Class = "TextBoxBorder"
            Me.tbLínea.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbLínea.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbLínea.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbLínea, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbLínea.FocusHighlightEnabled = True
            Me.tbLínea.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbLínea.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbLínea.Location = New System.Drawing.Point(575, 162)
            Me.tbLínea.MaxLength = 10
            Me.tbLínea.Name = "tbLínea"
            Me.tbLínea.PreventEnterBeep = True
            Me.tbLínea.Size = New System.Drawing.Size(87, 25)
            Me.tbLínea.TabIndex = 10
            Me.tbLínea.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbLínea.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.FolioRemisión
            '
            'tbDE
            '
            Me.tbDE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tbDE.AutoSelectAll = True
            Me.tbDE.BackColor = System.Drawing.Color.White
            Me.tbDE.Border.Class = "TextBoxBorder"
            Me.tbDE.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbDE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbDE.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbDE, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbDE.FocusHighlightEnabled = True
            Me.tbDE.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDE.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbDE.Location = New System.Drawing.Point(482, 162)
            Me.tbDE.MaxLength = 10
            Me.tbDE.Name = "tbDE"
            Me.tbDE.PreventEnterBeep = True
            Me.tbDE.Size = New System.Drawing.Size(87, 25)
            Me.tbDE.TabIndex = 9
            Me.tbDE.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDE.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.ValorPorDefecto
            '
            'cbSDV
            '
            Me.cbSDV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.cbSDV.AutoSelectAll = True
            Me.cbSDV.BackColor = System.Drawing.Color.White
            Me.cbSDV.Border.Class = "TextBoxBorder"
            Me.cbSDV.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.cbSDV.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.cbSDV.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.cbSDV, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.cbSDV.FocusHighlightEnabled = True
            Me.cbSDV.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.cbSDV.ForeColor = System.Drawing.SystemColors.ControlText
            Me.cbSDV.Location = New System.Drawing.Point(182, 162)
            Me.cbSDV.MaxLength = 100
            Me.cbSDV.Name = "cbSDV"
            Me.cbSDV.PreventEnterBeep = True
            Me.cbSDV.Size = New System.Drawing.Size(294, 25)
            Me.cbSDV.TabIndex = 8
            Me.cbSDV.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.cbSDV.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Nombre
            '
            'ctrlLabelPrecio
            '
            Me.ctrlLabelPrecio.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrlLabelPrecio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlLabelPrecio, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.ctrlLabelPrecio.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrlLabelPrecio.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrlLabelPrecio.Location = New System.Drawing.Point(40, 162)
            Me.ctrlLabelPrecio.Name = "ctrlLabelPrecio"
            Me.ctrlLabelPrecio.Size = New System.Drawing.Size(130, 18)
            Me.ctrlLabelPrecio.TabIndex = 7
            Me.ctrlLabelPrecio.Text = "In-mate"
            '
            'ctrlLabelÁrea
            '
            Me.ctrlLabelÁrea.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrlLabelÁrea.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlLabelÁrea, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.ctrlLabelÁrea.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrlLabelÁrea.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrlLabelÁrea.Location = New System.Drawing.Point(22, 138)
            Me.ctrlLabelÁrea.Name = "ctrlLabelÁrea"
            Me.ctrlLabelÁrea.Size = New System.Drawing.Size(163, 18)
            Me.ctrlLabelÁrea.Symbol = ""
            Me.ctrlLabelÁrea.SymbolSize = 15.0!
            Me.ctrlLabelÁrea.TabIndex = 6
            Me.ctrlLabelÁrea.Tag = "0"
            Me.ctrlLabelÁrea.Text = "Ubicación"
            '
            'tbSSD
            '
            Me.tbSSD.AutoValidar = True
            '
            '
            '
            Me.tbSSD.BackgroundStyle.Class = "TextBoxBorder"
            Me.tbSSD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbSSD.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbSSD, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbSSD.FocusHighlightEnabled = True
            Me.tbSSD.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbSSD.Location = New System.Drawing.Point(447, 310)
            Me.tbSSD.Mask = "(00) 0000 0000"
            Me.tbSSD.Name = "tbSSD"
            Me.tbSSD.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
            Me.tbSSD.Size = New System.Drawing.Size(100, 24)
            Me.tbSSD.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.tbSSD.TabIndex = 23
            Me.tbSSD.Tag = "0"
            Me.tbSSD.Text = "0"
            Me.tbSSD.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
            Me.tbSSD.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            '
            'tbSDV
            '
            Me.tbSDV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tbSDV.AutoSelectAll = True
            Me.tbSDV.BackColor = System.Drawing.Color.White
            Me.tbSDV.Border.Class = "TextBoxBorder"
            Me.tbSDV.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbSDV.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbSDV.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbSDV, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbSDV.FocusHighlightEnabled = True
            Me.tbSDV.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbSDV.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbSDV.Location = New System.Drawing.Point(182, 76)
            Me.tbSDV.MaxLength = 100
            Me.tbSDV.Name = "tbSDV"
            Me.tbSDV.PreventEnterBeep = True
            Me.tbSDV.Size = New System.Drawing.Size(480, 25)
            Me.tbSDV.TabIndex = 3
            Me.tbSDV.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbSDV.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Identificador
            '
            'tbCorreoElectrónicoAlternativo
            '
            Me.tbCorreoElectrónicoAlternativo.AutoValidar = True
            '
            '
            '
            Me.tbCorreoElectrónicoAlternativo.BackgroundStyle.Class = "TextBoxBorder"
            Me.tbCorreoElectrónicoAlternativo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbCorreoElectrónicoAlternativo.ButtonCustom.Enabled = False
            Me.tbCorreoElectrónicoAlternativo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbCorreoElectrónicoAlternativo, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbCorreoElectrónicoAlternativo.FocusHighlightEnabled = True
            Me.tbCorreoElectrónicoAlternativo.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbCorreoElectrónicoAlternativo.Location = New System.Drawing.Point(281, 310)
            Me.tbCorreoElectrónicoAlternativo.Mask = "(00) 0000 0000"
            Me.tbCorreoElectrónicoAlternativo.Name = "tbCorreoElectrónicoAlternativo"
            Me.tbCorreoElectrónicoAlternativo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
            Me.tbCorreoElectrónicoAlternativo.Size = New System.Drawing.Size(100, 24)
            Me.tbCorreoElectrónicoAlternativo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.tbCorreoElectrónicoAlternativo.TabIndex = 22
            Me.tbCorreoElectrónicoAlternativo.Tag = "0"
            Me.tbCorreoElectrónicoAlternativo.Text = "0"
            Me.tbCorreoElectrónicoAlternativo.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
            Me.tbCorreoElectrónicoAlternativo.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            '
            'lblTelAlt
            '
            Me.lblTelAlt.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblTelAlt.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblTelAlt, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblTelAlt.Font = New System.Drawing.Font("", 9.75!)
            Me.lblTelAlt.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblTelAlt.Location = New System.Drawing.Point(40, 76)
            Me.lblTelAlt.Name = "lblTelAlt"
            Me.lblTelAlt.Size = New System.Drawing.Size(130, 18)
            Me.lblTelAlt.TabIndex = 2
            Me.lblTelAlt.Text = "Nombre"
            '
            'lblDE
            '
            Me.lblDE.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblDE.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblDE, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblDE.Font = New System.Drawing.Font("", 9.75!)
            Me.lblDE.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblDE.Location = New System.Drawing.Point(40, 310)
            Me.lblDE.Name = "lblDE"
            Me.lblDE.Size = New System.Drawing.Size(130, 18)
            Me.lblDE.TabIndex = 21
            Me.lblDE.Text = "País"
            '
            'ctrlLabelNivelDeDemanda
            '
            Me.ctrlLabelNivelDeDemanda.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrlLabelNivelDeDemanda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlLabelNivelDeDemanda, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.ctrlLabelNivelDeDemanda.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrlLabelNivelDeDemanda.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrlLabelNivelDeDemanda.Location = New System.Drawing.Point(22, 286)
            Me.ctrlLabelNivelDeDemanda.Name = "ctrlLabelNivelDeDemanda"
            Me.ctrlLabelNivelDeDemanda.Size = New System.Drawing.Size(163, 18)
            Me.ctrlLabelNivelDeDemanda.Symbol = ""
            Me.ctrlLabelNivelDeDemanda.SymbolSize = 15.0!
            Me.ctrlLabelNivelDeDemanda.TabIndex = 20
            Me.ctrlLabelNivelDeDemanda.Tag = "0"
            Me.ctrlLabelNivelDeDemanda.Text = "Liquidity"
            '
            'lblSDV
            '
            Me.lblSDV.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblSDV.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblSDV, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblSDV.Font = New System.Drawing.Font("", 9.75!)
            Me.lblSDV.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblSDV.Location = New System.Drawing.Point(40, 45)
            Me.lblSDV.Name = "lblSDV"
            Me.lblSDV.Size = New System.Drawing.Size(130, 18)
            Me.lblSDV.TabIndex = 0
            Me.lblSDV.Text = "Identificador"
            '
            'ctrlTextBoxDescripciónLocal
            '
            Me.ctrlTextBoxDescripciónLocal.AutoSelectAll = True
            Me.ctrlTextBoxDescripciónLocal.BackColor = System.Drawing.Color.White
            Me.ctrlTextBoxDescripciónLocal.Border.Class = "TextBoxBorder"
            Me.ctrlTextBoxDescripciónLocal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrlTextBoxDescripciónLocal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrlTextBoxDescripciónLocal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlTextBoxDescripciónLocal, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.ctrlTextBoxDescripciónLocal.FocusHighlightEnabled = True
            Me.ctrlTextBoxDescripciónLocal.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrlTextBoxDescripciónLocal.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrlTextBoxDescripciónLocal.Location = New System.Drawing.Point(182, 256)
            Me.ctrlTextBoxDescripciónLocal.MaxLength = 50
            Me.ctrlTextBoxDescripciónLocal.Name = "ctrlTextBoxDescripciónLocal"
            Me.ctrlTextBoxDescripciónLocal.PreventEnterBeep = True
            Me.ctrlTextBoxDescripciónLocal.Size = New System.Drawing.Size(272, 25)
            Me.ctrlTextBoxDescripciónLocal.TabIndex = 18
            Me.ctrlTextBoxDescripciónLocal.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrlTextBoxDescripciónLocal.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Descripción
            '
            'tbDescripciónOperativa
            '
            Me.tbDescripciónOperativa.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.tbDescripciónOperativa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.tbDescripciónOperativa, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.tbDescripciónOperativa.Font = New System.Drawing.Font("", 9.75!)
            Me.tbDescripciónOperativa.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbDescripciónOperativa.Location = New System.Drawing.Point(40, 194)
            Me.tbDescripciónOperativa.Name = "tbDescripciónOperativa"
            Me.tbDescripciónOperativa.Size = New System.Drawing.Size(130, 18)
            Me.tbDescripciónOperativa.TabIndex = 11
            Me.tbDescripciónOperativa.Text = "Descripción Operativa"
            '
            'ctrlLabelDescripciónLocal
            '
            Me.ctrlLabelDescripciónLocal.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrlLabelDescripciónLocal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlLabelDescripciónLocal, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.ctrlLabelDescripciónLocal.Font = New System.Drawing.Font("", 9.75!)
            Me.ctrlLabelDescripciónLocal.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrlLabelDescripciónLocal.Location = New System.Drawing.Point(40, 256)
            Me.ctrlLabelDescripciónLocal.Name = "ctrlLabelDescripciónLocal"
            Me.ctrlLabelDescripciónLocal.Size = New System.Drawing.Size(130, 18)
            Me.ctrlLabelDescripciónLocal.TabIndex = 17
            Me.ctrlLabelDescripciónLocal.Text = "Asset Text"
            '
            'ctrlPanelFamilia
            '
            '
            '
            '
            Me.ctrlPanelFamilia.BackgroundStyle.Class = "DateTimeInputBackground"
            Me.ctrlPanelFamilia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrlPanelFamilia.ButtonCustom.Enabled = False
            Me.ctrlPanelFamilia.ButtonCustom.Visible = True
            Me.ctrlPanelFamilia.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrlPanelFamilia.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrlPanelFamilia.DisplayFormat = ""
            Me.ctrEstiloProvider.SetEstilo(Me.ctrlPanelFamilia, Global.ZenriTor.JALRINIX.My.Resources.Estilos.DoubleInput)
            Me.ctrlPanelFamilia.FocusHighlightEnabled = True
            Me.ctrlPanelFamilia.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrlPanelFamilia.Location = New System.Drawing.Point(182, 194)
            Me.ctrlPanelFamilia.MaxValue = 99999
            Me.ctrlPanelFamilia.MinValue = 0
            Me.ctrlPanelFamilia.Name = "ctrlPanelFamilia"
            Me.ctrlPanelFamilia.País = ""
            Me.ctrlPanelFamilia.Size = New System.Drawing.Size(75, 25)
            Me.ctrlPanelFamilia.TabIndex = 12
            Me.ctrlPanelFamilia.Usuario = Nothing
            Me.ctrlPanelFamilia.Verificado = False
            Me.ctrlPanelFamilia.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrlPanelFamilia.WatermarkText = ""
            '
            'tbDomicilio3
            '
            Me.tbDomicilio3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tbDomicilio3.AutoSelectAll = True
            Me.tbDomicilio3.BackColor = System.Drawing.Color.White
            Me.tbDomicilio3.Border.Class = "TextBoxBorder"
            Me.tbDomicilio3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbDomicilio3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbDomicilio3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbDomicilio3, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbDomicilio3.FocusHighlightEnabled = True
            Me.tbDomicilio3.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDomicilio3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbDomicilio3.Location = New System.Drawing.Point(460, 225)
            Me.tbDomicilio3.MaxLength = 50
            Me.tbDomicilio3.Name = "tbDomicilio3"
            Me.tbDomicilio3.PreventEnterBeep = True
            Me.tbDomicilio3.Size = New System.Drawing.Size(202, 25)
            Me.tbDomicilio3.TabIndex = 16
            Me.tbDomicilio3.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDomicilio3.WatermarkText = ""
            '
            'tbDomicilio1
            '
            Me.tbDomicilio1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tbDomicilio1.AutoSelectAll = True
            Me.tbDomicilio1.BackColor = System.Drawing.Color.White
            Me.tbDomicilio1.Border.Class = "TextBoxBorder"
            Me.tbDomicilio1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbDomicilio1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbDomicilio1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbDomicilio1, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbDomicilio1.FocusHighlightEnabled = True
            Me.tbDomicilio1.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDomicilio1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbDomicilio1.Location = New System.Drawing.Point(263, 194)
            Me.tbDomicilio1.MaxLength = 50
            Me.tbDomicilio1.Name = "tbDomicilio1"
            Me.tbDomicilio1.PreventEnterBeep = True
            Me.tbDomicilio1.Size = New System.Drawing.Size(399, 25)
            Me.tbDomicilio1.TabIndex = 13
            Me.tbDomicilio1.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDomicilio1.WatermarkText = ""
            '
            'tbDomicilio2
            '
            Me.tbDomicilio2.AutoSelectAll = True
            Me.tbDomicilio2.BackColor = System.Drawing.Color.White
            Me.tbDomicilio2.Border.Class = "TextBoxBorder"
            Me.tbDomicilio2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.tbDomicilio2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.tbDomicilio2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.tbDomicilio2, Global.ZenriTor.JALRINIX.My.Resources.Estilos.TextBoxNormal)
            Me.tbDomicilio2.FocusHighlightEnabled = True
            Me.tbDomicilio2.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDomicilio2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.tbDomicilio2.Location = New System.Drawing.Point(182, 225)
            Me.tbDomicilio2.MaxLength = 50
            Me.tbDomicilio2.Name = "tbDomicilio2"
            Me.tbDomicilio2.PreventEnterBeep = True
            Me.tbDomicilio2.Size = New System.Drawing.Size(272, 25)
            Me.tbDomicilio2.TabIndex = 15
            Me.tbDomicilio2.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbDomicilio2.WatermarkText = ""
            '
            'lblPaísCódigoPostal
            '
            Me.lblPaísCódigoPostal.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.lblPaísCódigoPostal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.lblPaísCódigoPostal, Global.ZenriTor.JALRINIX.My.Resources.Estilos.LabelNormal)
            Me.lblPaísCódigoPostal.Font = New System.Drawing.Font("", 9.75!)
            Me.lblPaísCódigoPostal.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblPaísCódigoPostal.Location = New System.Drawing.Point(40, 225)
            Me.lblPaísCódigoPostal.Name = "lblPaísCódigoPostal"
            Me.lblPaísCódigoPostal.Size = New System.Drawing.Size(130, 18)
            Me.lblPaísCódigoPostal.TabIndex = 14
            Me.lblPaísCódigoPostal.Text = "Teléfono Fijo"
            '
            'bwWorker
            '
            Me.ctrEstiloProvider.SetEstilo(Me.bwWorker, Nothing)
            Me.bwWorker.UsarMismoProceso = True
            '
            'Clientes
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(694, 686)
            Me.Controls.Add(Me.pnlContent)
            Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
            Me.F10Botón = Me.btnMaestroEdit
            Me.HelpButton = False
            Me.HelpId = "0"
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "Clientes"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
            Me.Controls.SetChildIndex(Me.pnlContent, 0)
            Me.Controls.SetChildIndex(Me.ctrAviso, 0)
            Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
            Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
            Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrPanelWorkArea.ResumeLayout(False)
            Me.pnlContent.ResumeLayout(False)
            Me.pnlMaestroContainer.ResumeLayout(False)
            Me.pnlMaestroContainer.PerformLayout()
            CType(Me.nudCrédito, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.nudDescuento, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.nudDíasPermitidosCrédito, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrlPanelFamilia, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
#End Region

    End Class

End Namespace
