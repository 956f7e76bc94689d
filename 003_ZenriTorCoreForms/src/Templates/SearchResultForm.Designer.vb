Namespace Templates
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchResultForm
    Inherits BasicForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchResultForm))
        Me.ctrListado = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrStatusBar = New DevComponents.DotNetBar.Bar()
        Me.ctrStatusBarMessage = New DevComponents.DotNetBar.LabelItem()
        Me.ctrSeleccionar = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrCerrar = New DevComponents.DotNetBar.ButtonItem()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "BarraInformación")
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrListado)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrStatusBar)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "AreaDeTrabajo")
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 0)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(400, 127)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, "BarraAviso")
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "ToolTip")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "BarraInformaciónTítulo")
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "BarraInformaciónDescripción")
        Me.ctrInformationItemDescripción.Image = CType(resources.GetObject("ctrInformationItemDescripción.Image"), System.Drawing.Image)
        '
        'ctrListado
        '
        Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListado.AllowDrop = False
        Me.ctrListado.AllowExternalDrop = False
        Me.ctrListado.AllowUserToResizeColumns = False
        Me.ctrListado.BackColor = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
        Me.ctrListado.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListado.ColumnsVisible = False
        Me.ctrListado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrListado.DragDropEnabled = False
        Me.ctrListado.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, "Listado")
        Me.ctrListado.ExpandWidth = 0
        Me.ctrListado.GridColumnLines = False
        Me.ctrListado.HScrollBarVisible = False
        Me.ctrListado.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrListado.Location = New System.Drawing.Point(1, 1)
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.NodesConnector = Me.NodeConnector1
        Me.ctrListado.NodeStyle = Me.ElementStyle1
        Me.ctrListado.PathSeparator = ";"
        Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.ctrListado.Size = New System.Drawing.Size(398, 98)
        Me.ctrListado.Styles.Add(Me.ElementStyle1)
        Me.ctrListado.TabIndex = 129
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
        'ctrStatusBar
        '
        Me.ctrStatusBar.AccessibleDescription = "DotNetBar Bar (ctrStatusBar)"
        Me.ctrStatusBar.AccessibleName = "DotNetBar Bar"
        Me.ctrStatusBar.AccessibleRole = System.Windows.Forms.AccessibleRole.StatusBar
        Me.ctrStatusBar.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.ctrStatusBar.CanAutoHide = False
        Me.ctrStatusBar.CanCustomize = False
        Me.ctrStatusBar.CanDockLeft = False
        Me.ctrStatusBar.CanDockRight = False
        Me.ctrStatusBar.CanDockTab = False
        Me.ctrStatusBar.CanDockTop = False
        Me.ctrStatusBar.CanMaximizeFloating = False
        Me.ctrStatusBar.CanMove = False
        Me.ctrStatusBar.CanReorderTabs = False
        Me.ctrStatusBar.CanUndock = False
        Me.ctrStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrStatusBar.DockSide = DevComponents.DotNetBar.eDockSide.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "BarraEstado")
        Me.ctrStatusBar.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrStatusBar.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.ResizeHandle
        Me.ctrStatusBar.IsMaximized = False
        Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrStatusBarMessage, Me.ctrSeleccionar, Me.ctrCerrar})
        Me.ctrStatusBar.Location = New System.Drawing.Point(1, 99)
        Me.ctrStatusBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrStatusBar.Name = "ctrStatusBar"
        Me.ctrStatusBar.PaddingBottom = 2
        Me.ctrStatusBar.PaddingLeft = 5
        Me.ctrStatusBar.PaddingRight = 5
        Me.ctrStatusBar.PaddingTop = 0
        Me.ctrStatusBar.RoundCorners = False
        Me.ctrStatusBar.Size = New System.Drawing.Size(398, 27)
        Me.ctrStatusBar.Stretch = True
        Me.ctrStatusBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ctrStatusBar.TabIndex = 130
        Me.ctrStatusBar.TabStop = False
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "BarraEstadoMensaje")
        Me.ctrStatusBarMessage.Name = "ctrStatusBarMessage"
        Me.ctrStatusBarMessage.Stretch = True
        Me.ctrStatusBarMessage.Text = "<b>0</b> registros recuperados"
        '
        'ctrSeleccionar
        '
        Me.ctrSeleccionar.BeginGroup = True
        Me.ctrSeleccionar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeleccionar, "BarraEstadoBotónDefault")
        Me.ctrSeleccionar.Name = "ctrSeleccionar"
        Me.ctrSeleccionar.Symbol = ChrW(&HF00C)
        Me.ctrSeleccionar.SymbolSize = 13.0!
        Me.ctrSeleccionar.Text = "Seleccionar"
        Me.ctrSeleccionar.Tooltip = "Seleccionar"
        '
        'ctrCerrar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCerrar, "BarraEstadoBotón")
        Me.ctrCerrar.Name = "ctrCerrar"
        Me.ctrCerrar.Symbol = ChrW(&HF00D)
        Me.ctrCerrar.SymbolSize = 13.0!
        Me.ctrCerrar.Text = "Cerrar"
        Me.ctrCerrar.Tooltip = "Cerrar"
        '
        'SearchResultForm
        '
        Me.AutoBackgroundImage = False
        Me.AutoHelpButton = False
        Me.AutoIcon = False
        Me.AutoIconInformationBar = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoTítulo = False
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(400, 127)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.HelpButton = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.InformationBarMovible = False
        Me.InformationBarVisible = False
        Me.Name = "SearchResultForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TitleText = "<font size=""11"">ZenriTor.Core v2020.0.0.0 - Nucleo de las aplicaciones de ZenriTor</fo" &
    "nt>"
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Protected WithEvents ctrStatusBar As DevComponents.DotNetBar.Bar
    Protected WithEvents ctrStatusBarMessage As DevComponents.DotNetBar.LabelItem
    Protected WithEvents ctrListado As DevComponents.AdvTree.AdvTree
    Protected WithEvents ctrSeleccionar As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents ctrCerrar As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
