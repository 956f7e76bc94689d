Imports ZenriTor.JALRINIX.Clases

Namespace Formularios.Herramientas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConteosDetalle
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConteosDetalle))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrExportar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrPanelControles = New DevComponents.DotNetBar.PanelEx()
        Me.ctrConsultasGrid = New ZenriTor.Core.Forms.Controles.ConsultasGrid()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        Me.ctrActualizar = New DevComponents.DotNetBar.ButtonX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.ctrPanelControles.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.a.ag.hrp())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.a.ag.hrq())
        Me.ctrToolItemDescription.Text = Global.a.ag.ivx()
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.a.ag.hrs())
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.a.ag.hrs())
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.a.ag.hrs())
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.a.ag.hrs())
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.a.ag.hrs())
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.a.ag.hrs())
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.a.ag.hrs())
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.a.ag.hrt())
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 414)
        Me.ctrStatusBar.Size = New System.Drawing.Size(884, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.a.ag.hru())
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.a.ag.hru())
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.a.ag.hrv())
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.a.ag.hru())
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.a.ag.hru())
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.a.ag.hru())
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.a.ag.hru())
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.a.ag.hru())
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.a.ag.hru())
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.a.ag.hrw())
        Me.ctrInformationBar.Size = New System.Drawing.Size(884, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.a.ag.hrx())
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(884, 331)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.a.ag.hry())
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.a.ag.hrz())
        Me.ctrInformationItemTítulo.Symbol = Global.a.ag.imd()
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.a.ag.kdt()
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.a.ag.hrq())
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.ClientePotencial
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrActualizar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrExportar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.a.ag.hsc())
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 371)
        Me.ctrButtonsBar.Name = Global.a.ag.hsd()
        Me.ctrButtonsBar.Size = New System.Drawing.Size(884, 43)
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
        'ctrExportar
        '
        Me.ctrExportar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrExportar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrExportar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExportar, Global.a.ag.hse())
        Me.ctrExportar.Location = New System.Drawing.Point(12, 11)
        Me.ctrExportar.Name = Global.a.ag.ivz()
        Me.ctrExportar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.ctrExportar.Size = New System.Drawing.Size(95, 23)
        Me.ctrExportar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrExportar.Symbol = Global.a.ag.ijv()
        Me.ctrExportar.SymbolSize = 10.0!
        Me.ctrExportar.TabIndex = 0
        Me.ctrExportar.Text = Global.a.ag.iwa()
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.a.ag.hse())
        Me.ctrCancelar.Location = New System.Drawing.Point(787, 11)
        Me.ctrCancelar.Name = Global.a.ag.hsf()
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.a.ag.hek()
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Global.a.ag.hsg()
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelControles)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.a.ag.hsm())
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = Global.a.ag.him()
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(874, 321)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrPanelControles
        '
        Me.ctrPanelControles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPanelControles.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelControles.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelControles.Controls.Add(Me.ctrConsultasGrid)
        Me.ctrPanelControles.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelControles, Nothing)
        Me.ctrPanelControles.Location = New System.Drawing.Point(17, 17)
        Me.ctrPanelControles.Name = Global.a.ag.ixd()
        Me.ctrPanelControles.Size = New System.Drawing.Size(840, 287)
        Me.ctrPanelControles.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelControles.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelControles.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelControles.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelControles.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelControles.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPanelControles.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelControles.Style.GradientAngle = 90
        Me.ctrPanelControles.TabIndex = 2
        '
        'ctrConsultasGrid
        '
        Me.ctrConsultasGrid.BackColor = System.Drawing.Color.Transparent
        Me.ctrConsultasGrid.DataSource = Nothing
        Me.ctrConsultasGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConsultasGrid, Global.a.ag.ixi())
        Me.ctrConsultasGrid.Filtro = Global.a.ag.hen()
        Me.ctrConsultasGrid.Font = New System.Drawing.Font(Global.a.ag.hdu(), 9.75!)
        Me.ctrConsultasGrid.FrozenColumns = 0
        Me.ctrConsultasGrid.FrozenRows = 0
        Me.ctrConsultasGrid.Location = New System.Drawing.Point(0, 0)
        Me.ctrConsultasGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrConsultasGrid.Name = Global.a.ag.ixj()
        Me.ctrConsultasGrid.ShowTotales = False
        Me.ctrConsultasGrid.Size = New System.Drawing.Size(840, 287)
        Me.ctrConsultasGrid.SortColumn = Global.a.ag.hen()
        Me.ctrConsultasGrid.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
        Me.ctrConsultasGrid.TabIndex = 0
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ctrActualizar
        '
        Me.ctrActualizar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrActualizar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrActualizar, Global.a.ag.hse())
        Me.ctrActualizar.Location = New System.Drawing.Point(113, 11)
        Me.ctrActualizar.Name = Global.a.ag.hgh()
        Me.ctrActualizar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F5)
        Me.ctrActualizar.Size = New System.Drawing.Size(95, 23)
        Me.ctrActualizar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrActualizar.Symbol = Global.a.ag.iqe()
        Me.ctrActualizar.SymbolSize = 10.0!
        Me.ctrActualizar.TabIndex = 1
        Me.ctrActualizar.Text = Global.a.ag.kfj()
        '
        'ConteosDetalle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(Global.a.ag.htm()), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(884, 439)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.HelpId = Global.a.ag.hen()
        Me.Icon = CType(resources.GetObject(Global.a.ag.htn()), System.Drawing.Icon)
        Me.Name = Global.a.ag.kfk()
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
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
        Me.ctrPanelControles.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrConsultasGrid As Core.Forms.Controles.ConsultasGrid
    Friend WithEvents ctrPanelControles As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrExportar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrActualizar As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
