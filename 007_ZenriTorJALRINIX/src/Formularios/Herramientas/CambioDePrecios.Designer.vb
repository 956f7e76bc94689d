Namespace Formularios.Herramientas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CambioDePrecios
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CambioDePrecios))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrToolDecimales = New DevComponents.DotNetBar.ButtonX()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ctrToolDecimales00 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolDecimales50 = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.ctrToolDecimales00Neto = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolDecimales50Neto = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolNeto = New DevComponents.DotNetBar.ButtonX()
        Me.ctrToolPrecio = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAtrás = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSiguiente = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelProgreso1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrIntroducción = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemProgreso1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrCampoFiltro = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrOperadorFiltro = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrOperador2 = New DevComponents.Editors.DoubleInput()
        Me.ctrOperador = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrOperador1 = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDatoCambiar = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrFiltro = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrGenerarCSV = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemProgreso2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelProgreso3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrListado = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.ctrResultado = New DevComponents.DotNetBar.LabelX()
        Me.ctrImportarMensaje = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemProgreso3 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrProgreso = New DevComponents.DotNetBar.ProgressSteps()
        Me.ctrProgreso1 = New DevComponents.DotNetBar.StepItem()
        Me.ctrProgreso2 = New DevComponents.DotNetBar.StepItem()
        Me.ctrProgreso3 = New DevComponents.DotNetBar.StepItem()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControl.SuspendLayout()
        Me.ctrTabControlPanelProgreso1.SuspendLayout()
        Me.ctrTabControlPanelProgreso2.SuspendLayout()
        CType(Me.ctrOperador2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControlPanelProgreso3.SuspendLayout()
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolBar)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItemDescription)
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioDePreciosTítulo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBar)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 486)
        Me.ctrStatusBar.Size = New System.Drawing.Size(780, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItem)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItem)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItemProgress)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItem)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItem)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItem)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItem)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItem)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStatusBarItem)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioInformationBar)
        Me.ctrInformationBar.Size = New System.Drawing.Size(780, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioPanelWorkArea)
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(780, 403)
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
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioSuperTooltip)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioInformationItemTítulo)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloMenuItemSymbolCambioPrecios
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioDePreciosTítulo
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItemDescription)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Imágenes.Paso_Opcional_28
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrToolDecimales)
        Me.ctrButtonsBar.Controls.Add(Me.ctrToolNeto)
        Me.ctrButtonsBar.Controls.Add(Me.ctrToolPrecio)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAtrás)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrSiguiente)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioButtonsBar)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 443)
        Me.ctrButtonsBar.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosButtonBar
        Me.ctrButtonsBar.Size = New System.Drawing.Size(780, 43)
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
        'ctrToolDecimales
        '
        Me.ctrToolDecimales.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrToolDecimales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrToolDecimales.AutoExpandOnClick = True
        Me.ctrToolDecimales.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolDecimales, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioButtonsBarButtonX)
        Me.ctrToolDecimales.Location = New System.Drawing.Point(225, 11)
        Me.ctrToolDecimales.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.MenúDecimales
        Me.ctrToolDecimales.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.ctrToolDecimales.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ctrToolDecimales.Size = New System.Drawing.Size(154, 23)
        Me.ctrToolDecimales.SplitButton = True
        Me.ctrToolDecimales.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrToolDecimales.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ctrToolDecimales00, Me.ctrToolDecimales50, Me.LabelItem2, Me.ctrToolDecimales00Neto, Me.ctrToolDecimales50Neto})
        Me.ctrToolDecimales.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloSubmenús
        Me.ctrToolDecimales.SymbolSize = 10.0!
        Me.ctrToolDecimales.TabIndex = 18
        Me.ctrToolDecimales.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Decimales
        Me.ctrToolDecimales.Visible = False
        '
        'LabelItem1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.LabelItem1, Nothing)
        Me.LabelItem1.FontBold = True
        Me.LabelItem1.GlobalItem = False
        Me.LabelItem1.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosToolDecimalesPrecioLabelItem
        Me.LabelItem1.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.DecimalesPrecio
        '
        'ctrToolDecimales00
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolDecimales00, Nothing)
        Me.ctrToolDecimales00.GlobalItem = False
        Me.ctrToolDecimales00.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosToolDecimales00ButtonItem
        Me.ctrToolDecimales00.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloSubmenús
        Me.ctrToolDecimales00.SymbolSize = 10.0!
        Me.ctrToolDecimales00.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Decimales00
        '
        'ctrToolDecimales50
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolDecimales50, Nothing)
        Me.ctrToolDecimales50.GlobalItem = False
        Me.ctrToolDecimales50.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosToolDecimales50ButtonItem
        Me.ctrToolDecimales50.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloSubmenús
        Me.ctrToolDecimales50.SymbolSize = 10.0!
        Me.ctrToolDecimales50.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Decimales50
        '
        'LabelItem2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.LabelItem2, Nothing)
        Me.LabelItem2.FontBold = True
        Me.LabelItem2.GlobalItem = False
        Me.LabelItem2.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosToolDecimalesNetoLabelItem
        Me.LabelItem2.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.DecimalesPrecioNeto
        '
        'ctrToolDecimales00Neto
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolDecimales00Neto, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolDecimales00Neto.GlobalItem = False
        Me.ctrToolDecimales00Neto.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosToolDecimales00NetoButtonItem
        Me.ctrToolDecimales00Neto.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloSubmenús
        Me.ctrToolDecimales00Neto.SymbolSize = 10.0!
        Me.ctrToolDecimales00Neto.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Decimales00Neto
        '
        'ctrToolDecimales50Neto
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolDecimales50Neto, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioToolItem)
        Me.ctrToolDecimales50Neto.GlobalItem = False
        Me.ctrToolDecimales50Neto.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosToolDecimales50NetoButtonItem
        Me.ctrToolDecimales50Neto.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloSubmenús
        Me.ctrToolDecimales50Neto.SymbolSize = 10.0!
        Me.ctrToolDecimales50Neto.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Decimales50Neto
        '
        'ctrToolNeto
        '
        Me.ctrToolNeto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrToolNeto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrToolNeto.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolNeto, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioButtonsBarButtonX)
        Me.ctrToolNeto.Location = New System.Drawing.Point(119, 11)
        Me.ctrToolNeto.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosToolNetoButton
        Me.ctrToolNeto.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.ctrToolNeto.Size = New System.Drawing.Size(100, 23)
        Me.ctrToolNeto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrToolNeto.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloMenor
        Me.ctrToolNeto.SymbolSize = 10.0!
        Me.ctrToolNeto.TabIndex = 17
        Me.ctrToolNeto.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ModificarPrecioNeto
        Me.ctrToolNeto.Visible = False
        '
        'ctrToolPrecio
        '
        Me.ctrToolPrecio.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrToolPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrToolPrecio.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolPrecio, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioButtonsBarButtonX)
        Me.ctrToolPrecio.Location = New System.Drawing.Point(20, 11)
        Me.ctrToolPrecio.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosToolPrecioButton
        Me.ctrToolPrecio.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrToolPrecio.Size = New System.Drawing.Size(93, 23)
        Me.ctrToolPrecio.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrToolPrecio.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloLista
        Me.ctrToolPrecio.SymbolSize = 10.0!
        Me.ctrToolPrecio.TabIndex = 16
        Me.ctrToolPrecio.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ModificarPrecio
        Me.ctrToolPrecio.Visible = False
        '
        'ctrAtrás
        '
        Me.ctrAtrás.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAtrás.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAtrás.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrAtrás.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAtrás, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioButtonsBarButtonX)
        Me.ctrAtrás.Location = New System.Drawing.Point(461, 11)
        Me.ctrAtrás.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.AtrásButton
        Me.ctrAtrás.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.ctrAtrás.Size = New System.Drawing.Size(95, 23)
        Me.ctrAtrás.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAtrás.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloPrevio
        Me.ctrAtrás.SymbolSize = 10.0!
        Me.ctrAtrás.TabIndex = 0
        Me.ctrAtrás.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Atrás
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioButtonsBarButtonX)
        Me.ctrCancelar.Location = New System.Drawing.Point(683, 11)
        Me.ctrCancelar.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CancelarButton
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloCancel
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Cancelar
        '
        'ctrSiguiente
        '
        Me.ctrSiguiente.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSiguiente.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSiguiente, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioButtonsBarButtonX)
        Me.ctrSiguiente.Location = New System.Drawing.Point(562, 11)
        Me.ctrSiguiente.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SiguienteButton
        Me.ctrSiguiente.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrSiguiente.Size = New System.Drawing.Size(115, 23)
        Me.ctrSiguiente.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSiguiente.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Constantes.SímboloSiguiente
        Me.ctrSiguiente.SymbolSize = 10.0!
        Me.ctrSiguiente.TabIndex = 1
        Me.ctrSiguiente.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Siguiente
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
        Me.ctrShadowPanel.Controls.Add(Me.ctrProgreso)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Circular
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioShadowPanel)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ToolBarAciones
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(770, 393)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrTabControl
        '
        Me.ctrTabControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrTabControl.CanReorderTabs = False
        Me.ctrTabControl.ColorScheme.TabBackground = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBackground2 = System.Drawing.Color.White
        Me.ctrTabControl.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
        Me.ctrTabControl.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
        Me.ctrTabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso3)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso2)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso1)
        Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioTabControl)
        Me.ctrTabControl.Location = New System.Drawing.Point(15, 55)
        Me.ctrTabControl.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosTabControl
        Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.Fuente, 9.75!)
        Me.ctrTabControl.SelectedTabIndex = 0
        Me.ctrTabControl.Size = New System.Drawing.Size(740, 323)
        Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.FlatAction
        Me.ctrTabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
        Me.ctrTabControl.TabIndex = 2
        Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso1)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso2)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso3)
        Me.ctrTabControl.TabStop = False
        Me.ctrTabControl.TabsVisible = False
        '
        'ctrTabControlPanelProgreso1
        '
        Me.ctrTabControlPanelProgreso1.Controls.Add(Me.ctrIntroducción)
        Me.ctrTabControlPanelProgreso1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso1, Nothing)
        Me.ctrTabControlPanelProgreso1.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso1.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ConfigurarImportaciónTabControlPanel
        Me.ctrTabControlPanelProgreso1.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso1.Size = New System.Drawing.Size(740, 294)
        Me.ctrTabControlPanelProgreso1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso1.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso1.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso1.TabIndex = 0
        Me.ctrTabControlPanelProgreso1.TabItem = Me.ctrTabItemProgreso1
        '
        'ctrIntroducción
        '
        Me.ctrIntroducción.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrIntroducción.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrIntroducción.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIntroducción, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloLabel)
        Me.ctrIntroducción.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrIntroducción.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrIntroducción.Location = New System.Drawing.Point(10, 10)
        Me.ctrIntroducción.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ConfigurarImportaciónLabel
        Me.ctrIntroducción.Size = New System.Drawing.Size(720, 274)
        Me.ctrIntroducción.TabIndex = 1
        Me.ctrIntroducción.Text = resources.GetString(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ConfigurarImportaciónLabel_Text)
        Me.ctrIntroducción.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrTabItemProgreso1
        '
        Me.ctrTabItemProgreso1.AttachedControl = Me.ctrTabControlPanelProgreso1
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso1, Nothing)
        Me.ctrTabItemProgreso1.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ConfigurarImportaciónTabItem
        Me.ctrTabItemProgreso1.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ConfigurarImportaciónTabItem_Text
        '
        'ctrTabControlPanelProgreso2
        '
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrCampoFiltro)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrOperadorFiltro)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrOperador2)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrOperador)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrOperador1)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.LabelX3)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.LabelX2)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrDatoCambiar)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.LabelX1)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrFiltro)
        Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrGenerarCSV)
        Me.ctrTabControlPanelProgreso2.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso2, Nothing)
        Me.ctrTabControlPanelProgreso2.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso2.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ProgresoImportaciónTabControlPanel
        Me.ctrTabControlPanelProgreso2.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso2.Size = New System.Drawing.Size(740, 294)
        Me.ctrTabControlPanelProgreso2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso2.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso2.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso2.TabIndex = 4
        Me.ctrTabControlPanelProgreso2.TabItem = Me.ctrTabItemProgreso2
        '
        'ctrCampoFiltro
        '
        Me.ctrCampoFiltro.AutoExpandOnFocus = False
        Me.ctrCampoFiltro.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrCampoFiltro.DisplayMember = "Text"
        Me.ctrCampoFiltro.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrCampoFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCampoFiltro, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioComboBoxClasificación)
        Me.ctrCampoFiltro.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrCampoFiltro.ForeColor = System.Drawing.Color.Black
        Me.ctrCampoFiltro.FormattingEnabled = True
        Me.ctrCampoFiltro.IntegralHeight = False
        Me.ctrCampoFiltro.ItemHeight = 20
        Me.ctrCampoFiltro.Location = New System.Drawing.Point(83, 95)
        Me.ctrCampoFiltro.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ClasificaciónFiltroSpecialComboBox
        Me.ctrCampoFiltro.Size = New System.Drawing.Size(171, 26)
        Me.ctrCampoFiltro.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCampoFiltro.TabIndex = 2
        Me.ctrCampoFiltro.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrCampoFiltro.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CampoFiltroWatermark
        '
        'ctrOperadorFiltro
        '
        Me.ctrOperadorFiltro.AutoExpandOnFocus = False
        Me.ctrOperadorFiltro.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrOperadorFiltro.DisplayMember = "Text"
        Me.ctrOperadorFiltro.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrOperadorFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOperadorFiltro, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioComboBoxClasificación)
        Me.ctrOperadorFiltro.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrOperadorFiltro.ForeColor = System.Drawing.Color.Black
        Me.ctrOperadorFiltro.FormattingEnabled = True
        Me.ctrOperadorFiltro.ItemHeight = 20
        Me.ctrOperadorFiltro.Location = New System.Drawing.Point(260, 95)
        Me.ctrOperadorFiltro.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CampoFiltroSpecialComboBox
        Me.ctrOperadorFiltro.Size = New System.Drawing.Size(140, 26)
        Me.ctrOperadorFiltro.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrOperadorFiltro.TabIndex = 3
        Me.ctrOperadorFiltro.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrOperadorFiltro.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ImportarColumnaDatoFiltroWatermark
        '
        'ctrOperador2
        '
        '
        '
        '
        Me.ctrOperador2.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.Constantes.DateTimeInputBackground
        Me.ctrOperador2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrOperador2.ButtonCustom.Enabled = False
        Me.ctrOperador2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrOperador2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrOperador2.DisplayFormat = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FormatoNúmeroPrecio
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOperador2, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloTextBoxDouble)
        Me.ctrOperador2.FocusHighlightEnabled = True
        Me.ctrOperador2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrOperador2.Increment = 1.0R
        Me.ctrOperador2.Location = New System.Drawing.Point(589, 128)
        Me.ctrOperador2.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosOperador2DoubleInput
        Me.ctrOperador2.Size = New System.Drawing.Size(84, 25)
        Me.ctrOperador2.TabIndex = 10
        Me.ctrOperador2.Value = 1.0R
        Me.ctrOperador2.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrOperador2.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosOperador2Watermark
        '
        'ctrOperador
        '
        Me.ctrOperador.AutoExpandOnFocus = False
        Me.ctrOperador.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrOperador.DisplayMember = "Text"
        Me.ctrOperador.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrOperador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOperador, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioComboBoxClasificación)
        Me.ctrOperador.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrOperador.ForeColor = System.Drawing.Color.Black
        Me.ctrOperador.FormattingEnabled = True
        Me.ctrOperador.ItemHeight = 20
        Me.ctrOperador.Location = New System.Drawing.Point(535, 127)
        Me.ctrOperador.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosOperadorSpecialComboBox
        Me.ctrOperador.Size = New System.Drawing.Size(48, 26)
        Me.ctrOperador.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrOperador.TabIndex = 9
        Me.ctrOperador.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrOperador.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ImportarColumnaDatoFiltroWatermark
        '
        'ctrOperador1
        '
        Me.ctrOperador1.AutoExpandOnFocus = False
        Me.ctrOperador1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrOperador1.DisplayMember = "Text"
        Me.ctrOperador1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrOperador1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOperador1, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioComboBoxClasificación)
        Me.ctrOperador1.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrOperador1.ForeColor = System.Drawing.Color.Black
        Me.ctrOperador1.FormattingEnabled = True
        Me.ctrOperador1.IntegralHeight = False
        Me.ctrOperador1.ItemHeight = 20
        Me.ctrOperador1.Location = New System.Drawing.Point(356, 127)
        Me.ctrOperador1.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosOperador1SpecialComboBox
        Me.ctrOperador1.Size = New System.Drawing.Size(173, 26)
        Me.ctrOperador1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrOperador1.TabIndex = 8
        Me.ctrOperador1.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrOperador1.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ImportarColumnaDatoFiltroWatermark
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloLabel)
        Me.LabelX3.Location = New System.Drawing.Point(262, 127)
        Me.LabelX3.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosDatoCambiarLabelX
        Me.LabelX3.Size = New System.Drawing.Size(88, 20)
        Me.LabelX3.TabIndex = 7
        Me.LabelX3.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosDatoCambiarLabelX_Text
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloLabel)
        Me.LabelX2.Location = New System.Drawing.Point(26, 127)
        Me.LabelX2.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosListaLabelX
        Me.LabelX2.Size = New System.Drawing.Size(51, 20)
        Me.LabelX2.TabIndex = 5
        Me.LabelX2.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosListaLabelX_Text
        '
        'ctrDatoCambiar
        '
        Me.ctrDatoCambiar.AutoExpandOnFocus = False
        Me.ctrDatoCambiar.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrDatoCambiar.DisplayMember = "Text"
        Me.ctrDatoCambiar.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrDatoCambiar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDatoCambiar, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioComboBoxClasificación)
        Me.ctrDatoCambiar.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrDatoCambiar.ForeColor = System.Drawing.Color.Black
        Me.ctrDatoCambiar.FormattingEnabled = True
        Me.ctrDatoCambiar.IntegralHeight = False
        Me.ctrDatoCambiar.ItemHeight = 20
        Me.ctrDatoCambiar.Location = New System.Drawing.Point(83, 127)
        Me.ctrDatoCambiar.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosDatoCambiarSpecialComboBox
        Me.ctrDatoCambiar.Size = New System.Drawing.Size(173, 26)
        Me.ctrDatoCambiar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDatoCambiar.TabIndex = 6
        Me.ctrDatoCambiar.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrDatoCambiar.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosDatoCambiarWatermark
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloLabel)
        Me.LabelX1.Location = New System.Drawing.Point(26, 96)
        Me.LabelX1.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosFiltroLabelX
        Me.LabelX1.Size = New System.Drawing.Size(35, 20)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosFiltroLabelX_Text
        '
        'ctrFiltro
        '
        Me.ctrFiltro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrFiltro.AutoSelectAll = True
        Me.ctrFiltro.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrFiltro.Border.Class = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ControlBordeRedondeado
        Me.ctrFiltro.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFiltro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltro, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloTextBox)
        Me.ctrFiltro.FocusHighlightEnabled = True
        Me.ctrFiltro.ForeColor = System.Drawing.Color.Black
        Me.ctrFiltro.Location = New System.Drawing.Point(406, 95)
        Me.ctrFiltro.MaxLength = 50
        Me.ctrFiltro.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.FiltroTextBox
        Me.ctrFiltro.PreventEnterBeep = True
        Me.ctrFiltro.Size = New System.Drawing.Size(267, 25)
        Me.ctrFiltro.TabIndex = 4
        Me.ctrFiltro.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrGenerarCSV
        '
        Me.ctrGenerarCSV.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrGenerarCSV.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrGenerarCSV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGenerarCSV, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloLabel)
        Me.ctrGenerarCSV.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrGenerarCSV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrGenerarCSV.Location = New System.Drawing.Point(10, 10)
        Me.ctrGenerarCSV.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ProgresoImportaciónLabel
        Me.ctrGenerarCSV.Size = New System.Drawing.Size(720, 274)
        Me.ctrGenerarCSV.TabIndex = 0
        Me.ctrGenerarCSV.Text = resources.GetString(Global.ZenriTor.JALRINIX.My.Resources.Constantes.ProgresoImportaciónLabel_Text)
        Me.ctrGenerarCSV.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrTabItemProgreso2
        '
        Me.ctrTabItemProgreso2.AttachedControl = Me.ctrTabControlPanelProgreso2
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso2, Nothing)
        Me.ctrTabItemProgreso2.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ProgresoImportaciónTabItem
        Me.ctrTabItemProgreso2.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ProgresoImportaciónTabItem_Text
        '
        'ctrTabControlPanelProgreso3
        '
        Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrListado)
        Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrResultado)
        Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrImportarMensaje)
        Me.ctrTabControlPanelProgreso3.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelProgreso3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso3, Nothing)
        Me.ctrTabControlPanelProgreso3.Location = New System.Drawing.Point(0, 0)
        Me.ctrTabControlPanelProgreso3.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ConfiguraciónReportarActualizaciónTabControlPanel
        Me.ctrTabControlPanelProgreso3.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrTabControlPanelProgreso3.Size = New System.Drawing.Size(740, 294)
        Me.ctrTabControlPanelProgreso3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso3.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelProgreso3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelProgreso3.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelProgreso3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelProgreso3.Style.GradientAngle = -90
        Me.ctrTabControlPanelProgreso3.TabIndex = 8
        Me.ctrTabControlPanelProgreso3.TabItem = Me.ctrTabItemProgreso3
        '
        'ctrListado
        '
        Me.ctrListado.AllowUserToAddRows = False
        Me.ctrListado.AllowUserToDeleteRows = False
        Me.ctrListado.AllowUserToResizeRows = False
        Me.ctrListado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ctrListado.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.ctrListado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ctrListado.DefaultCellStyle = DataGridViewCellStyle2
        Me.ctrListado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrListado.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosListadoSpecialDataGridViewX)
        Me.ctrListado.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ctrListado.Location = New System.Drawing.Point(10, 75)
        Me.ctrListado.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ListadoDataGridView
        Me.ctrListado.SelectAllSignVisible = False
        Me.ctrListado.Size = New System.Drawing.Size(720, 179)
        Me.ctrListado.TabIndex = 5
        '
        'ctrResultado
        '
        Me.ctrResultado.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrResultado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrResultado.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrResultado, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloLabel)
        Me.ctrResultado.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrResultado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrResultado.Location = New System.Drawing.Point(10, 10)
        Me.ctrResultado.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ProgresoImportaciónToolMensajeError1Label
        Me.ctrResultado.Size = New System.Drawing.Size(720, 65)
        Me.ctrResultado.TabIndex = 3
        Me.ctrResultado.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ImportarMensaje1Label_Text
        Me.ctrResultado.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrImportarMensaje
        '
        Me.ctrImportarMensaje.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrImportarMensaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrImportarMensaje.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImportarMensaje, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloLabel)
        Me.ctrImportarMensaje.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FuenteArial, 9.75!)
        Me.ctrImportarMensaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrImportarMensaje.Location = New System.Drawing.Point(10, 254)
        Me.ctrImportarMensaje.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ProgresoImportaciónToolMensajeError2Label
        Me.ctrImportarMensaje.Size = New System.Drawing.Size(720, 30)
        Me.ctrImportarMensaje.TabIndex = 4
        Me.ctrImportarMensaje.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ImportarMensaje2Label_Text
        '
        'ctrTabItemProgreso3
        '
        Me.ctrTabItemProgreso3.AttachedControl = Me.ctrTabControlPanelProgreso3
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso3, Nothing)
        Me.ctrTabItemProgreso3.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ExportarTabItem
        Me.ctrTabItemProgreso3.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ExportarTabItem_Text
        '
        'ctrProgreso
        '
        Me.ctrProgreso.AutoSize = True
        '
        '
        '
        Me.ctrProgreso.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ctrProgreso.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloProgressStepsBackground
        Me.ctrProgreso.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrProgreso.ContainerControlProcessDialogKey = True
        Me.ctrProgreso.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioProgressSteps)
        Me.ctrProgreso.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrProgreso1, Me.ctrProgreso2, Me.ctrProgreso3})
        Me.ctrProgreso.LicenseKey = Global.ZenriTor.JALRINIX.My.Resources.Constantes.DotNetBarLicenseKey
        Me.ctrProgreso.Location = New System.Drawing.Point(15, 15)
        Me.ctrProgreso.Margin = New System.Windows.Forms.Padding(2)
        Me.ctrProgreso.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ProgresoImportaciónSteps
        Me.ctrProgreso.Size = New System.Drawing.Size(740, 40)
        Me.ctrProgreso.TabIndex = 0
        Me.ctrProgreso.TabStop = False
        '
        'ctrProgreso1
        '
        Me.ctrProgreso1.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso1, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStepItem)
        Me.ctrProgreso1.Maximum = 1
        Me.ctrProgreso1.MinimumSize = New System.Drawing.Size(0, 40)
        Me.ctrProgreso1.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.PasoProgresoImportación1StepItem
        Me.ctrProgreso1.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.ctrProgreso1.SymbolSize = 13.0!
        Me.ctrProgreso1.Tag = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Paso1
        Me.ctrProgreso1.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.PreparaciónImportación
        Me.ctrProgreso1.TextColor = System.Drawing.Color.White
        Me.ctrProgreso1.Value = 1
        '
        'ctrProgreso2
        '
        Me.ctrProgreso2.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso2, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStepItem)
        Me.ctrProgreso2.Maximum = 1
        Me.ctrProgreso2.MinimumSize = New System.Drawing.Size(0, 40)
        Me.ctrProgreso2.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.PasoProgresoImportación2StepItem
        Me.ctrProgreso2.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.ctrProgreso2.SymbolSize = 13.0!
        Me.ctrProgreso2.Tag = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Paso2
        Me.ctrProgreso2.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ConfigurarImportación
        '
        'ctrProgreso3
        '
        Me.ctrProgreso3.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso3, Global.ZenriTor.JALRINIX.My.Resources.Constantes.EstiloFormularioStepItem)
        Me.ctrProgreso3.Maximum = 1
        Me.ctrProgreso3.MinimumSize = New System.Drawing.Size(0, 40)
        Me.ctrProgreso3.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.PasoProgresoImportación3StepItem
        Me.ctrProgreso3.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.ctrProgreso3.SymbolSize = 13.0!
        Me.ctrProgreso3.Tag = Global.ZenriTor.JALRINIX.My.Resources.Constantes.Paso3
        Me.ctrProgreso3.Text = Global.ZenriTor.JALRINIX.My.Resources.Constantes.ReportarActualizacionDePrecios
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'CambioDePrecios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(Global.ZenriTor.JALRINIX.My.Resources.Constantes.FondoPrincipal), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(780, 511)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrSiguiente
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Constantes.HerramientasActualizaciónPreciosForm
        Me.Icon = CType(resources.GetObject(Global.ZenriTor.JALRINIX.My.Resources.Constantes.Icono), System.Drawing.Icon)
        Me.Name = Global.ZenriTor.JALRINIX.My.Resources.Constantes.CambioPreciosForm
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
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
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControl.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso1.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso2.ResumeLayout(False)
        Me.ctrTabControlPanelProgreso2.PerformLayout()
        CType(Me.ctrOperador2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControlPanelProgreso3.ResumeLayout(False)
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSiguiente As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrProgreso As DevComponents.DotNetBar.ProgressSteps
    Friend WithEvents ctrProgreso1 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrProgreso2 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrProgreso3 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrAtrás As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelProgreso1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelProgreso3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso3 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelProgreso2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrIntroducción As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrGenerarCSV As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrResultado As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImportarMensaje As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFiltro As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDatoCambiar As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrOperador1 As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrOperador As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrOperador2 As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrListado As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ctrCampoFiltro As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrOperadorFiltro As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrToolNeto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrToolPrecio As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrToolDecimales As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrToolDecimales00Neto As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrToolDecimales50Neto As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ctrToolDecimales00 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrToolDecimales50 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
End Class
End Namespace
