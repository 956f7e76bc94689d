Imports ZenriTor.Core.Forms

Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SolicitarDocumentosSAT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SolicitarDocumentosSAT))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrListado = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrArchivoPDF = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrArchivoXML = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPDFDragDropControl = New ZenriTor.Core.Forms.Controles.DragDropControl()
        Me.ctrXMLDragDropControl = New ZenriTor.Core.Forms.Controles.DragDropControl()
        Me.ctrSeparador = New DevComponents.DotNetBar.Controls.Line()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "General.Colores.Botónes.Barra")
        Me.ctrToolBar.Size = New System.Drawing.Size(426, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "General.Colores.Botónes.Texto")
        Me.ctrToolItemDescription.Text = "<b><font size=""+3"">Solicitar documentos al SAT</font></b>"
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "General.Colores.Botónes.Comando")
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "General.Colores.Botónes.Comando")
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "General.Colores.Botónes.Comando")
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "General.Colores.Botónes.Comando")
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "General.Colores.Botónes.Comando")
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "General.Colores.Botónes.Comando")
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "General.Colores.Botónes.Comando")
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "General.Colores.Botónes.Panel")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 479)
        Me.ctrStatusBar.Size = New System.Drawing.Size(426, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "General.Colores.Botónes.Texto")
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "General.Colores.Botónes.Texto")
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "General.Colores.Botónes.Comando")
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "General.Colores.Botónes.Texto")
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "General.Colores.Botónes.Texto")
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "General.Colores.Botónes.Texto")
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "General.Colores.Botónes.Texto")
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "General.Colores.Botónes.Texto")
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "General.Colores.Botónes.Texto")
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "General.Colores.Botónes.Panel")
        Me.ctrInformationBar.Size = New System.Drawing.Size(426, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "General.Colores.Paneles.Area_de_trabajo")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(426, 340)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "General.Colores.Aviso")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "General.Colores.Botónes.Comando")
        Me.ctrInformationItemTítulo.Symbol = "59403"
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Solicitar documentos al SAT"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "General.Colores.Botónes.Texto")
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Buscar
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "General.Colores.Botónes.Barra_de_botónes")
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(426, 43)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "General.Colores.Botónes.Comando")
        Me.ctrCancelar.Location = New System.Drawing.Point(329, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&CANCELAR"
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, "General.Colores.Botónes.Comando")
        Me.ctrAceptar.Location = New System.Drawing.Point(228, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = ""
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = "&SOLICITAR"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Controls.Add(Me.ctrArchivoPDF)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrArchivoXML)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPDFDragDropControl)
        Me.ctrShadowPanel.Controls.Add(Me.ctrXMLDragDropControl)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSeparador)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.CuadroRedondo
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "General.Colores.Paneles.Fijo")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(416, 330)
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
        '
        '
        '
        Me.ctrListado.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
        Me.ctrListado.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, "General.Colores.Listado")
        Me.ctrListado.ExpandWidth = 0
        Me.ctrListado.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrListado.Location = New System.Drawing.Point(24, 22)
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.NodesConnector = Me.NodeConnector1
        Me.ctrListado.NodeStyle = Me.ElementStyle1
        Me.ctrListado.PathSeparator = ";"
        Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrListado.Size = New System.Drawing.Size(366, 94)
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
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrArchivoPDF
        '
        Me.ctrArchivoPDF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrArchivoPDF.AutoSelectAll = True
        Me.ctrArchivoPDF.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrArchivoPDF.Border.Class = "TextBoxBorder"
        Me.ctrArchivoPDF.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrArchivoPDF.ButtonCustom.Enabled = False
        Me.ctrArchivoPDF.ButtonCustom.Image = Global.ZenriTor.JALRINIX.My.Resources.Buscar
        Me.ctrArchivoPDF.ButtonCustom.Visible = True
        Me.ctrArchivoPDF.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrArchivoPDF, "General.Colores.Cajas_de_texto")
        Me.ctrArchivoPDF.FocusHighlightEnabled = True
        Me.ctrArchivoPDF.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArchivoPDF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrArchivoPDF.Location = New System.Drawing.Point(66, 286)
        Me.ctrArchivoPDF.Name = "ctrArchivoPDF"
        Me.ctrArchivoPDF.PreventEnterBeep = True
        Me.ctrArchivoPDF.ReadOnly = True
        Me.ctrArchivoPDF.Size = New System.Drawing.Size(324, 25)
        Me.ctrArchivoPDF.TabIndex = 5
        Me.ctrArchivoPDF.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArchivoPDF.WatermarkText = "Seleccione el archivo"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, "General.Colores.Etiquetas")
        Me.LabelX2.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Location = New System.Drawing.Point(24, 286)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(36, 18)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "PDF:"
        '
        'ctrArchivoXML
        '
        Me.ctrArchivoXML.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrArchivoXML.AutoSelectAll = True
        Me.ctrArchivoXML.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrArchivoXML.Border.Class = "TextBoxBorder"
        Me.ctrArchivoXML.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrArchivoXML.ButtonCustom.Enabled = False
        Me.ctrArchivoXML.ButtonCustom.Image = Global.ZenriTor.JALRINIX.My.Resources.Buscar
        Me.ctrArchivoXML.ButtonCustom.Visible = True
        Me.ctrArchivoXML.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrArchivoXML, "General.Colores.Cajas_de_texto")
        Me.ctrArchivoXML.FocusHighlightEnabled = True
        Me.ctrArchivoXML.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArchivoXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrArchivoXML.Location = New System.Drawing.Point(66, 255)
        Me.ctrArchivoXML.Name = "ctrArchivoXML"
        Me.ctrArchivoXML.PreventEnterBeep = True
        Me.ctrArchivoXML.ReadOnly = True
        Me.ctrArchivoXML.Size = New System.Drawing.Size(324, 25)
        Me.ctrArchivoXML.TabIndex = 3
        Me.ctrArchivoXML.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArchivoXML.WatermarkText = "Seleccione el archivo"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "General.Colores.Etiquetas")
        Me.LabelX1.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(24, 255)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(36, 18)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "XML:"
        '
        'ctrPDFDragDropControl
        '
        Me.ctrPDFDragDropControl.AllowDrop = True
        Me.ctrPDFDragDropControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPDFDragDropControl.ArchivoForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPDFDragDropControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrPDFDragDropControl.BotónColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrPDFDragDropControl.BotónSymbolColor = System.Drawing.Color.Empty
        Me.ctrPDFDragDropControl.BotónTextColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPDFDragDropControl, "Controles.Colores.Cargador_de_archivos")
        Me.ctrPDFDragDropControl.ExtensiónArchivo = ".pdf"
        Me.ctrPDFDragDropControl.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrPDFDragDropControl.LabelsForeColor = System.Drawing.Color.Black
        Me.ctrPDFDragDropControl.Location = New System.Drawing.Point(229, 17)
        Me.ctrPDFDragDropControl.Name = "ctrPDFDragDropControl"
        Me.ctrPDFDragDropControl.PanelesBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ctrPDFDragDropControl.Size = New System.Drawing.Size(158, 219)
        Me.ctrPDFDragDropControl.TabIndex = 1
        '
        'ctrXMLDragDropControl
        '
        Me.ctrXMLDragDropControl.AllowDrop = True
        Me.ctrXMLDragDropControl.ArchivoForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrXMLDragDropControl.BackColor = System.Drawing.Color.Transparent
        Me.ctrXMLDragDropControl.BotónColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrXMLDragDropControl.BotónSymbolColor = System.Drawing.Color.Empty
        Me.ctrXMLDragDropControl.BotónTextColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrXMLDragDropControl, "Controles.Colores.Cargador_de_archivos")
        Me.ctrXMLDragDropControl.ExtensiónArchivo = ".xml"
        Me.ctrXMLDragDropControl.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrXMLDragDropControl.LabelsForeColor = System.Drawing.Color.Black
        Me.ctrXMLDragDropControl.Location = New System.Drawing.Point(27, 17)
        Me.ctrXMLDragDropControl.Name = "ctrXMLDragDropControl"
        Me.ctrXMLDragDropControl.PanelesBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ctrXMLDragDropControl.Size = New System.Drawing.Size(158, 219)
        Me.ctrXMLDragDropControl.TabIndex = 0
        '
        'ctrSeparador
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparador, Nothing)
        Me.ctrSeparador.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.ctrSeparador.Location = New System.Drawing.Point(24, 240)
        Me.ctrSeparador.Name = "ctrSeparador"
        Me.ctrSeparador.Size = New System.Drawing.Size(365, 8)
        Me.ctrSeparador.TabIndex = 7
        Me.ctrSeparador.Text = "Line1"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'SolicitarDocumentosSAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(426, 504)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = ZenriTor.JALRINIX.Módulos.Ayuda.ModuloCompras.Pantallas.SolicitarDocumentos.KeyActualizarFichero
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SolicitarDocumentosSAT"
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
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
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
End Class
End Namespace
