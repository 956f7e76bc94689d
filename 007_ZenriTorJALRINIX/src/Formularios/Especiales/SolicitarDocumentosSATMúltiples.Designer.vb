Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SolicitarDocumentosSATMúltiples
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SolicitarDocumentosSATMúltiples))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrListado = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrSeparador2 = New DevComponents.DotNetBar.Controls.Line()
        Me.ctrListadoDocumentos = New DevComponents.AdvTree.AdvTree()
        Me.ctrColumnaNombre = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColumnaTotal = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrAgregar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrArchivoPDF = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrArchivoXML = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPDFDragDropControl = New ZenriTor.Core.Forms.Controles.DragDropControl()
        Me.ctrXMLDragDropControl = New ZenriTor.Core.Forms.Controles.DragDropControl()
        Me.ctrSeparador = New DevComponents.DotNetBar.Controls.Line()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        Me.ctrTotal = New DevComponents.Editors.DoubleInput()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrListadoDocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcp)
        Me.ctrToolBar.Size = New System.Drawing.Size(426, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcq)
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jog
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcs)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcs)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcs)
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcs)
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcs)
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcs)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcs)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcu)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 680)
        Me.ctrStatusBar.Size = New System.Drawing.Size(426, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcv)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcv)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcw)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcv)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcv)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcv)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcv)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcv)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcv)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcx)
        Me.ctrInformationBar.Size = New System.Drawing.Size(426, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcy)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(426, 541)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcz)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dda)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.ijv
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.joh
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.dcq)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.mx
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iga)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 637)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(426, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.igk)
        Me.ctrCancelar.Location = New System.Drawing.Point(329, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hek
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.igl
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.ctrAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.igk)
        Me.ctrAceptar.Location = New System.Drawing.Point(228, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrAceptar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hhc
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.igm
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTotal)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSeparador2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrListadoDocumentos)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAgregar)
        Me.ctrShadowPanel.Controls.Add(Me.ctrArchivoPDF)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrArchivoXML)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPDFDragDropControl)
        Me.ctrShadowPanel.Controls.Add(Me.ctrXMLDragDropControl)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSeparador)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.SombraReducida
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jff)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(416, 531)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrListado
        '
        Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListado.AllowDrop = False
        Me.ctrListado.AllowExternalDrop = False
        Me.ctrListado.AllowUserToResizeColumns = False
        Me.ctrListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListado.BackColor = System.Drawing.SystemColors.Window
        Me.ctrListado.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
        Me.ctrListado.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iad
        Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.ijw)
        Me.ctrListado.ExpandWidth = 0
        Me.ctrListado.LicenseKey = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iaf
        Me.ctrListado.Location = New System.Drawing.Point(24, 22)
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.NodesConnector = Me.NodeConnector1
        Me.ctrListado.NodeStyle = Me.ElementStyle1
        Me.ctrListado.PathSeparator = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iaj
        Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrListado.Size = New System.Drawing.Size(366, 295)
        Me.ctrListado.Styles.Add(Me.ElementStyle1)
        Me.ctrListado.TabIndex = 6
        Me.ctrListado.Visible = False
        '
        'NodeConnector1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector1, Nothing)
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iwq
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrSeparador2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparador2, Nothing)
        Me.ctrSeparador2.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.ctrSeparador2.Location = New System.Drawing.Point(26, 317)
        Me.ctrSeparador2.Name = "ctrSeparador2"
        Me.ctrSeparador2.Size = New System.Drawing.Size(365, 8)
        Me.ctrSeparador2.TabIndex = 10
        Me.ctrSeparador2.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jot
        '
        'ctrListadoDocumentos
        '
        Me.ctrListadoDocumentos.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListadoDocumentos.AllowExternalDrop = False
        Me.ctrListadoDocumentos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListadoDocumentos.BackColor = System.Drawing.Color.White
        Me.ctrListadoDocumentos.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrListadoDocumentos.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.ctrListadoDocumentos.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.TopRight
        Me.ctrListadoDocumentos.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iad
        Me.ctrListadoDocumentos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListadoDocumentos.Columns.Add(Me.ctrColumnaNombre)
        Me.ctrListadoDocumentos.Columns.Add(Me.ctrColumnaTotal)
        Me.ctrListadoDocumentos.DoubleClickTogglesNode = False
        Me.ctrListadoDocumentos.DragDropEnabled = False
        Me.ctrListadoDocumentos.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListadoDocumentos, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.ijw)
        Me.ctrListadoDocumentos.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.TriangleFilled
        Me.ctrListadoDocumentos.ExpandWidth = 2
        Me.ctrListadoDocumentos.ForeColor = System.Drawing.Color.Black
        Me.ctrListadoDocumentos.GridColumnLineResizeEnabled = True
        Me.ctrListadoDocumentos.GridColumnLines = False
        Me.ctrListadoDocumentos.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrListadoDocumentos.LicenseKey = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iaf
        Me.ctrListadoDocumentos.Location = New System.Drawing.Point(24, 331)
        Me.ctrListadoDocumentos.Name = "ctrListadoDocumentos"
        Me.ctrListadoDocumentos.NodesConnector = Me.NodeConnector2
        Me.ctrListadoDocumentos.NodeStyle = Me.ElementStyle2
        Me.ctrListadoDocumentos.PathSeparator = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iaj
        Me.ctrListadoDocumentos.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrListadoDocumentos.Size = New System.Drawing.Size(366, 145)
        Me.ctrListadoDocumentos.Styles.Add(Me.ElementStyle2)
        Me.ctrListadoDocumentos.TabIndex = 9
        '
        'ctrColumnaNombre
        '
        Me.ctrColumnaNombre.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaNombre, Nothing)
        Me.ctrColumnaNombre.Name = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iwp
        Me.ctrColumnaNombre.StretchToFill = True
        Me.ctrColumnaNombre.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.ibx
        Me.ctrColumnaNombre.Width.Absolute = 120
        '
        'ctrColumnaTotal
        '
        Me.ctrColumnaTotal.Editable = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaTotal, Nothing)
        Me.ctrColumnaTotal.Name = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jeh
        Me.ctrColumnaTotal.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.isc
        Me.ctrColumnaTotal.Width.Absolute = 100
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
        Me.ElementStyle2.Name = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hgs
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrAgregar
        '
        Me.ctrAgregar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAgregar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.ctrAgregar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAgregar, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hsn)
        Me.ctrAgregar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrAgregar.Location = New System.Drawing.Point(320, 255)
        Me.ctrAgregar.Name = "ctrAgregar"
        Me.ctrAgregar.Size = New System.Drawing.Size(67, 56)
        Me.ctrAgregar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrAgregar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jqj
        Me.ctrAgregar.SymbolSize = 18.0!
        Me.ctrAgregar.TabIndex = 8
        Me.ctrAgregar.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jqk
        '
        'ctrArchivoPDF
        '
        Me.ctrArchivoPDF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrArchivoPDF.AutoSelectAll = True
        Me.ctrArchivoPDF.BackColor = System.Drawing.Color.White
        Me.ctrArchivoPDF.Border.Class = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdw
        Me.ctrArchivoPDF.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrArchivoPDF.ButtonCustom.Enabled = False
        Me.ctrArchivoPDF.ButtonCustom.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.te
        Me.ctrArchivoPDF.ButtonCustom.Visible = True
        Me.ctrArchivoPDF.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrArchivoPDF, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jiy)
        Me.ctrArchivoPDF.FocusHighlightEnabled = True
        Me.ctrArchivoPDF.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArchivoPDF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrArchivoPDF.Location = New System.Drawing.Point(66, 286)
        Me.ctrArchivoPDF.Name = "ctrArchivoPDF"
        Me.ctrArchivoPDF.PreventEnterBeep = True
        Me.ctrArchivoPDF.ReadOnly = True
        Me.ctrArchivoPDF.Size = New System.Drawing.Size(248, 25)
        Me.ctrArchivoPDF.TabIndex = 5
        Me.ctrArchivoPDF.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArchivoPDF.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.joj
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hsj)
        Me.LabelX2.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Location = New System.Drawing.Point(24, 286)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(36, 18)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jok
        '
        'ctrArchivoXML
        '
        Me.ctrArchivoXML.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrArchivoXML.AutoSelectAll = True
        Me.ctrArchivoXML.BackColor = System.Drawing.Color.White
        Me.ctrArchivoXML.Border.Class = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdw
        Me.ctrArchivoXML.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrArchivoXML.ButtonCustom.Enabled = False
        Me.ctrArchivoXML.ButtonCustom.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.te
        Me.ctrArchivoXML.ButtonCustom.Visible = True
        Me.ctrArchivoXML.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrArchivoXML, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jiy)
        Me.ctrArchivoXML.FocusHighlightEnabled = True
        Me.ctrArchivoXML.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArchivoXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrArchivoXML.Location = New System.Drawing.Point(66, 255)
        Me.ctrArchivoXML.Name = "ctrArchivoXML"
        Me.ctrArchivoXML.PreventEnterBeep = True
        Me.ctrArchivoXML.ReadOnly = True
        Me.ctrArchivoXML.Size = New System.Drawing.Size(248, 25)
        Me.ctrArchivoXML.TabIndex = 3
        Me.ctrArchivoXML.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArchivoXML.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jom
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hsj)
        Me.LabelX1.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(24, 255)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(36, 18)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jon
        '
        'ctrPDFDragDropControl
        '
        Me.ctrPDFDragDropControl.AllowDrop = True
        Me.ctrPDFDragDropControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPDFDragDropControl.ArchivoForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPDFDragDropControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrPDFDragDropControl.BotónColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.ctrPDFDragDropControl.BotónSymbolColor = System.Drawing.Color.Empty
        Me.ctrPDFDragDropControl.BotónText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jql
        Me.ctrPDFDragDropControl.BotónTextColor = System.Drawing.Color.Empty
        Me.ctrPDFDragDropControl.BotónVisible = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPDFDragDropControl, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.joo)
        Me.ctrPDFDragDropControl.ExtensiónArchivo = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jop
        Me.ctrPDFDragDropControl.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 9.75!)
        Me.ctrPDFDragDropControl.LabelsForeColor = System.Drawing.Color.Black
        Me.ctrPDFDragDropControl.Location = New System.Drawing.Point(229, 17)
        Me.ctrPDFDragDropControl.Name = "ctrPDFDragDropControl"
        Me.ctrPDFDragDropControl.PanelesBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ctrPDFDragDropControl.Size = New System.Drawing.Size(158, 219)
        Me.ctrPDFDragDropControl.TabIndex = 1
        Me.ctrPDFDragDropControl.TítuloText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jqm
        Me.ctrPDFDragDropControl.TítuloVisible = True
        '
        'ctrXMLDragDropControl
        '
        Me.ctrXMLDragDropControl.AllowDrop = True
        Me.ctrXMLDragDropControl.ArchivoForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrXMLDragDropControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrXMLDragDropControl.BotónColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.ctrXMLDragDropControl.BotónSymbolColor = System.Drawing.Color.Empty
        Me.ctrXMLDragDropControl.BotónText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jql
        Me.ctrXMLDragDropControl.BotónTextColor = System.Drawing.Color.Empty
        Me.ctrXMLDragDropControl.BotónVisible = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrXMLDragDropControl, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.joo)
        Me.ctrXMLDragDropControl.ExtensiónArchivo = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jor
        Me.ctrXMLDragDropControl.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 9.75!)
        Me.ctrXMLDragDropControl.LabelsForeColor = System.Drawing.Color.Black
        Me.ctrXMLDragDropControl.Location = New System.Drawing.Point(27, 17)
        Me.ctrXMLDragDropControl.Name = "ctrXMLDragDropControl"
        Me.ctrXMLDragDropControl.PanelesBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ctrXMLDragDropControl.Size = New System.Drawing.Size(158, 219)
        Me.ctrXMLDragDropControl.TabIndex = 0
        Me.ctrXMLDragDropControl.TítuloText = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jqn
        Me.ctrXMLDragDropControl.TítuloVisible = True
        '
        'ctrSeparador
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparador, Nothing)
        Me.ctrSeparador.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.ctrSeparador.Location = New System.Drawing.Point(24, 240)
        Me.ctrSeparador.Name = "ctrSeparador"
        Me.ctrSeparador.Size = New System.Drawing.Size(365, 8)
        Me.ctrSeparador.TabIndex = 7
        Me.ctrSeparador.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jot
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ctrTotal
        '
        Me.ctrTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrTotal.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdr
        Me.ctrTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTotal.DisplayFormat = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hds
        Me.ctrTotal.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTotal, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.idx)
        Me.ctrTotal.FocusHighlightEnabled = True
        Me.ctrTotal.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 9.75!)
        Me.ctrTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTotal.Increment = 1.0R
        Me.ctrTotal.Location = New System.Drawing.Point(285, 483)
        Me.ctrTotal.MaxValue = 99999999.99R
        Me.ctrTotal.MinValue = 0.0R
        Me.ctrTotal.Name = "ctrTotal"
        Me.ctrTotal.Size = New System.Drawing.Size(102, 25)
        Me.ctrTotal.TabIndex = 20
        Me.ctrTotal.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX11
        '
        Me.LabelX11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, Global.ZenriTor.JALRINIX.My.Resources.Cadenas.hsj)
        Me.LabelX11.Location = New System.Drawing.Point(245, 483)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(34, 20)
        Me.LabelX11.TabIndex = 19
        Me.LabelX11.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.iou
        '
        'SolicitarDocumentosSATMúltiples
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.htm), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(426, 705)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.ili
        Me.Icon = CType(resources.GetObject(Global.ZenriTor.JALRINIX.My.Resources.Cadenas.htn), System.Drawing.Icon)
        Me.Name = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.jqo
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
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrListadoDocumentos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrPDFDragDropControl As ZenriTor.Core.Forms.Controles.DragDropControl
    Friend WithEvents ctrXMLDragDropControl As ZenriTor.Core.Forms.Controles.DragDropControl
    Friend WithEvents ctrArchivoXML As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrArchivoPDF As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrListado As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrSeparador As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents ctrAgregar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparador2 As DevComponents.DotNetBar.Controls.Line
    Private WithEvents ctrListadoDocumentos As DevComponents.AdvTree.AdvTree
    Friend WithEvents ctrColumnaNombre As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaTotal As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrTotal As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
