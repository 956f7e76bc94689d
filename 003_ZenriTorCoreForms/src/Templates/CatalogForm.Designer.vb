Namespace Templates
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CatalogForm
    Inherits ZenriTor.Core.Forms.Templates.ApplicationForm

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CatalogForm))
        Me.ctrToolBar = New DevComponents.DotNetBar.Bar()
        Me.ctrToolItemSeradorTítuloIzquierdo = New DevComponents.DotNetBar.LabelItem()
        Me.ctrToolItemDescription = New DevComponents.DotNetBar.LabelItem()
        Me.ctrToolItemSave = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolItemClose = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolItemNew = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolItemEdit = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolItemDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolItemSearch = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolItemPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolItemSeradorTítuloDerecho = New DevComponents.DotNetBar.LabelItem()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "BarraEstado")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 342)
        Me.ctrStatusBar.Size = New System.Drawing.Size(766, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "BarraEstadoMensaje")
        Me.ctrStatusBarMessage.Image = CType(resources.GetObject("ctrStatusBarMessage.Image"), System.Drawing.Image)
        Me.ctrStatusBarMessage.Symbol = Global.Microsoft.VisualBasic.ChrW(61546)
        Me.ctrStatusBarMessage.SymbolColor = System.Drawing.Color.Black
        Me.ctrStatusBarMessage.SymbolSize = 13.0!
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "BarraEstadoMensaje")
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "BarraEstadoProgreso")
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "BarraEstadoMensaje")
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "BarraInformación")
        Me.ctrInformationBar.Size = New System.Drawing.Size(766, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "AreaDeTrabajo")
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 96)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(766, 246)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Size = New System.Drawing.Size(559, 45)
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
        'ctrToolBar
        '
        Me.ctrToolBar.AntiAlias = True
        Me.ctrToolBar.BackColor = System.Drawing.Color.Transparent
        Me.ctrToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "BarraHerramientas")
        Me.ctrToolBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ctrToolBar.IsMaximized = False
        Me.ctrToolBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrToolItemSeradorTítuloIzquierdo, Me.ctrToolItemDescription, Me.ctrToolItemSave, Me.ctrToolItemClose, Me.ctrToolItemNew, Me.ctrToolItemEdit, Me.ctrToolItemDelete, Me.ctrToolItemSearch, Me.ctrToolItemPrint, Me.ctrToolItemSeradorTítuloDerecho})
        Me.ctrToolBar.Location = New System.Drawing.Point(0, 40)
        Me.ctrToolBar.Name = "ctrToolBar"
        Me.ctrToolBar.PaddingBottom = 0
        Me.ctrToolBar.PaddingTop = 3
        Me.ctrToolBar.RoundCorners = False
        Me.ctrToolBar.Size = New System.Drawing.Size(766, 56)
        Me.ctrToolBar.Stretch = True
        Me.ctrToolBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrToolBar.TabIndex = 19
        Me.ctrToolBar.TabStop = False
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrToolItemSeradorTítuloIzquierdo.Name = "ctrToolItemSeradorTítuloIzquierdo"
        Me.ctrToolItemSeradorTítuloIzquierdo.Text = " "
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "BarraHerramientasDescripción")
        Me.ctrToolItemDescription.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!)
        Me.ctrToolItemDescription.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.Información_48
        Me.ctrToolItemDescription.Name = "ctrToolItemDescription"
        Me.ctrToolItemDescription.Symbol = Global.Microsoft.VisualBasic.ChrW(61483)
        Me.ctrToolItemDescription.SymbolSize = 32.0!
        Me.ctrToolItemDescription.Tag = "Descripción"
        Me.ctrToolItemDescription.Text = "Descripción<br></br>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<font size=""9"">Introduce la información necesaria.</font>"
        '
        'ctrToolItemSave
        '
        Me.ctrToolItemSave.BeginGroup = True
        Me.ctrToolItemSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrToolItemSave.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "BarraHerramientasBotón")
        Me.ctrToolItemSave.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.DocumentoSave_32
        Me.ctrToolItemSave.ImagePaddingVertical = 12
        Me.ctrToolItemSave.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolItemSave.Name = "ctrToolItemSave"
        Me.ctrToolItemSave.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F9)
        Me.ctrToolItemSave.Symbol = Global.Microsoft.VisualBasic.ChrW(61452)
        Me.ctrToolItemSave.Tag = "Grabar"
        Me.ctrToolItemSave.Text = "<b>F9</b> Grabar"
        '
        'ctrToolItemClose
        '
        Me.ctrToolItemClose.BeginGroup = True
        Me.ctrToolItemClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "BarraHerramientasBotón")
        Me.ctrToolItemClose.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.SalirCuadrado_32
        Me.ctrToolItemClose.ImagePaddingVertical = 12
        Me.ctrToolItemClose.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolItemClose.Name = "ctrToolItemClose"
        Me.ctrToolItemClose.Symbol = Global.Microsoft.VisualBasic.ChrW(61453)
        Me.ctrToolItemClose.Tag = "Cerrar"
        Me.ctrToolItemClose.Text = "<b>Esc</b> Cerrar"
        '
        'ctrToolItemNew
        '
        Me.ctrToolItemNew.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrToolItemNew.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "BarraHerramientasBotón")
        Me.ctrToolItemNew.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.DocumentoAdd_32
        Me.ctrToolItemNew.ImagePaddingVertical = 12
        Me.ctrToolItemNew.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolItemNew.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ctrToolItemNew.Name = "ctrToolItemNew"
        Me.ctrToolItemNew.OptionGroup = "DatabaseAcción"
        Me.ctrToolItemNew.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrToolItemNew.Symbol = Global.Microsoft.VisualBasic.ChrW(61543)
        Me.ctrToolItemNew.Tag = "Agregar"
        Me.ctrToolItemNew.Text = "<b>F2</b> Agregar"
        '
        'ctrToolItemEdit
        '
        Me.ctrToolItemEdit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrToolItemEdit.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "BarraHerramientasBotón")
        Me.ctrToolItemEdit.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.DocumentoEdit_32
        Me.ctrToolItemEdit.ImagePaddingVertical = 12
        Me.ctrToolItemEdit.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolItemEdit.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ctrToolItemEdit.Name = "ctrToolItemEdit"
        Me.ctrToolItemEdit.OptionGroup = "DatabaseAcción"
        Me.ctrToolItemEdit.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ctrToolItemEdit.Symbol = Global.Microsoft.VisualBasic.ChrW(61504)
        Me.ctrToolItemEdit.Tag = "Modificar"
        Me.ctrToolItemEdit.Text = "<b>F4</b> Modificar"
        '
        'ctrToolItemDelete
        '
        Me.ctrToolItemDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrToolItemDelete.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "BarraHerramientasBotón")
        Me.ctrToolItemDelete.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.DocumentoDelete_32
        Me.ctrToolItemDelete.ImagePaddingVertical = 12
        Me.ctrToolItemDelete.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolItemDelete.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ctrToolItemDelete.Name = "ctrToolItemDelete"
        Me.ctrToolItemDelete.OptionGroup = "DatabaseAcción"
        Me.ctrToolItemDelete.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.ctrToolItemDelete.Symbol = Global.Microsoft.VisualBasic.ChrW(61544)
        Me.ctrToolItemDelete.Tag = "Eliminar"
        Me.ctrToolItemDelete.Text = "<b>F3</b> Eliminar"
        '
        'ctrToolItemSearch
        '
        Me.ctrToolItemSearch.BeginGroup = True
        Me.ctrToolItemSearch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrToolItemSearch.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "BarraHerramientasBotón")
        Me.ctrToolItemSearch.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.DocumentoSearch_32
        Me.ctrToolItemSearch.ImagePaddingVertical = 12
        Me.ctrToolItemSearch.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolItemSearch.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ctrToolItemSearch.Name = "ctrToolItemSearch"
        Me.ctrToolItemSearch.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F6)
        Me.ctrToolItemSearch.Symbol = Global.Microsoft.VisualBasic.ChrW(61442)
        Me.ctrToolItemSearch.Tag = "Buscar"
        Me.ctrToolItemSearch.Text = "<b>F6</b> Buscar"
        '
        'ctrToolItemPrint
        '
        Me.ctrToolItemPrint.BeginGroup = True
        Me.ctrToolItemPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrToolItemPrint.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "BarraHerramientasBotón")
        Me.ctrToolItemPrint.Image = Global.ZenriTor.Core.Forms.My.Resources.Resources.Impresora_32
        Me.ctrToolItemPrint.ImagePaddingVertical = 12
        Me.ctrToolItemPrint.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolItemPrint.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ctrToolItemPrint.Name = "ctrToolItemPrint"
        Me.ctrToolItemPrint.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F5)
        Me.ctrToolItemPrint.Symbol = Global.Microsoft.VisualBasic.ChrW(61487)
        Me.ctrToolItemPrint.Tag = "Imprimir"
        Me.ctrToolItemPrint.Text = "<b>F5</b> Imprimir"
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrToolItemSeradorTítuloDerecho.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ctrToolItemSeradorTítuloDerecho.Name = "ctrToolItemSeradorTítuloDerecho"
        Me.ctrToolItemSeradorTítuloDerecho.Text = " "
        '
        'CatalogForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(766, 367)
        Me.Controls.Add(Me.ctrToolBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CatalogForm"
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents ctrToolBar As DevComponents.DotNetBar.Bar
    Protected WithEvents ctrToolItemSeradorTítuloIzquierdo As DevComponents.DotNetBar.LabelItem
    Protected WithEvents ctrToolItemDescription As DevComponents.DotNetBar.LabelItem
    Protected WithEvents ctrToolItemSave As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents ctrToolItemClose As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents ctrToolItemNew As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents ctrToolItemEdit As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents ctrToolItemDelete As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents ctrToolItemSearch As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents ctrToolItemPrint As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents ctrToolItemSeradorTítuloDerecho As DevComponents.DotNetBar.LabelItem
End Class
End Namespace
