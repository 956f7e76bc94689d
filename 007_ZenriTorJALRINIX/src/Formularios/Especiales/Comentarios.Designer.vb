Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Comentarios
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
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrComentarios As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrGetSQL As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrFiltros As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrFiltroArtículo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrFiltroCliente As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrFiltroSucursal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrFiltroVendedor As DevComponents.DotNetBar.ButtonItem

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar mediante el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Comentarios))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrFiltros = New DevComponents.DotNetBar.ButtonX()
        Me.ctrFiltroArtículo = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrFiltroCliente = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrFiltroSucursal = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrFiltroVendedor = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrGetSQL = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
        Me.ctrComentarios = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Decoración)
        Me.ctrToolBar.Size = New System.Drawing.Size(632, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrToolItemDescription.Text = "Descripción de los Comentarios"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Decoración)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 418)
        Me.ctrStatusBar.Size = New System.Drawing.Size(632, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.Recursos.ProgresoControles)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Avisos)
        Me.ctrInformationBar.Size = New System.Drawing.Size(632, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Máscara)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(632, 279)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.BorderSide = CType((((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ayuda)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Aviso)
        Me.ctrInformationItemTítulo.Symbol = Global.Microsoft.VisualBasic.ChrW(59504)
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Comentarios Generales de los Condiciones de Pago"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Titulo_Descripción)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.Ayuda
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ctrButtonsBar.Controls.Add(Me.ctrFiltros)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGetSQL)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAyuda)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Divisor_Área)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 375)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(632, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrButtonsBar.Style.BorderSide = CType((((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrFiltros
        '
        Me.ctrFiltros.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrFiltros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrFiltros.AutoExpandOnClick = True
        Me.ctrFiltros.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrFiltros.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltros, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrFiltros.Location = New System.Drawing.Point(144, 11)
        Me.ctrFiltros.Name = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Popup_Filtros
        Me.ctrFiltros.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.ctrFiltros.Size = New System.Drawing.Size(126, 23)
        Me.ctrFiltros.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ctrFiltros.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrFiltroArtículo, Me.ctrFiltroCliente, Me.ctrFiltroSucursal, Me.ctrFiltroVendedor})
        Me.ctrFiltros.Symbol = Global.Microsoft.VisualBasic.ChrW(59402)
        Me.ctrFiltros.SymbolSize = 10.0!
        Me.ctrFiltros.TabIndex = 4
        Me.ctrFiltros.Text = "&Filtros"
        Me.ctrFiltros.Visible = False
        '
        'ctrFiltroArtículo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroArtículo, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrFiltroArtículo.GlobalItem = False
        Me.ctrFiltroArtículo.Name = "ctrFiltroArtículo"
        Me.ctrFiltroArtículo.Symbol = Global.Microsoft.VisualBasic.ChrW(59402)
        Me.ctrFiltroArtículo.SymbolSize = 12.0!
        Me.ctrFiltroArtículo.Text = "Filtro de &Artículo"
        '
        'ctrFiltroCliente
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroCliente, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrFiltroCliente.GlobalItem = False
        Me.ctrFiltroCliente.Name = "ctrFiltroCliente"
        Me.ctrFiltroCliente.Symbol = Global.Microsoft.VisualBasic.ChrW(59402)
        Me.ctrFiltroCliente.SymbolSize = 12.0!
        Me.ctrFiltroCliente.Text = "Filtro de C&liente"
        '
        'ctrFiltroSucursal
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroSucursal, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrFiltroSucursal.GlobalItem = False
        Me.ctrFiltroSucursal.Name = "ctrFiltroSucursal"
        Me.ctrFiltroSucursal.Symbol = Global.Microsoft.VisualBasic.ChrW(59402)
        Me.ctrFiltroSucursal.SymbolSize = 12.0!
        Me.ctrFiltroSucursal.Text = "Filtro de S&ucursal"
        '
        'ctrFiltroVendedor
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroVendedor, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrFiltroVendedor.GlobalItem = False
        Me.ctrFiltroVendedor.Name = "ctrFiltroVendedor"
        Me.ctrFiltroVendedor.Symbol = Global.Microsoft.VisualBasic.ChrW(59402)
        Me.ctrFiltroVendedor.SymbolSize = 12.0!
        Me.ctrFiltroVendedor.Text = "Filtro de &Agente"
        '
        'ctrGetSQL
        '
        Me.ctrGetSQL.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGetSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrGetSQL.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrGetSQL.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGetSQL, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrGetSQL.Location = New System.Drawing.Point(12, 11)
        Me.ctrGetSQL.Name = "ctrGetSQL"
        Me.ctrGetSQL.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrGetSQL.Size = New System.Drawing.Size(126, 23)
        Me.ctrGetSQL.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ctrGetSQL.Symbol = Global.Microsoft.VisualBasic.ChrW(59403)
        Me.ctrGetSQL.SymbolSize = 10.0!
        Me.ctrGetSQL.TabIndex = 3
        Me.ctrGetSQL.Text = "&Asistente SQL"
        Me.ctrGetSQL.Visible = False
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrGuardar.Location = New System.Drawing.Point(434, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ctrGuardar.Symbol = Global.Microsoft.VisualBasic.ChrW(59403)
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Guardar"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Botón)
        Me.ctrCancelar.Location = New System.Drawing.Point(535, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ctrCancelar.Symbol = Global.Microsoft.VisualBasic.ChrW(59648)
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cerrar"
        '
        'ctrAyuda
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Tipografía)
        Me.ctrAyuda.BackColor = System.Drawing.Color.Transparent
        Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAyuda.Location = New System.Drawing.Point(11, 6)
        Me.ctrAyuda.Name = "ctrAyuda"
        Me.ctrAyuda.Size = New System.Drawing.Size(406, 34)
        Me.ctrAyuda.Symbol = Global.Microsoft.VisualBasic.ChrW(59432)
        Me.ctrAyuda.SymbolSize = 13.0!
        Me.ctrAyuda.TabIndex = 0
        Me.ctrAyuda.Text = "Comentarios Generales de los Condiciones de Pago"
        '
        'ctrComentarios
        '
        Me.ctrComentarios.AcceptsReturn = True
        Me.ctrComentarios.AcceptsTab = True
        Me.ctrComentarios.BackColor = System.Drawing.Color.White
        Me.ctrComentarios.Border.BorderColor = System.Drawing.Color.Transparent
        Me.ctrComentarios.Border.Class = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Borde_Controles
        Me.ctrComentarios.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrComentarios.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrComentarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrComentarios, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Caja_Texto)
        Me.ctrComentarios.FocusHighlightEnabled = True
        Me.ctrComentarios.ForeColor = System.Drawing.Color.Black
        Me.ctrComentarios.Location = New System.Drawing.Point(15, 15)
        Me.ctrComentarios.MaxLength = 1000
        Me.ctrComentarios.Multiline = True
        Me.ctrComentarios.Name = "ctrComentarios"
        Me.ctrComentarios.PreventEnterBeep = True
        Me.ctrComentarios.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ctrComentarios.Size = New System.Drawing.Size(592, 239)
        Me.ctrComentarios.TabIndex = 0
        Me.ctrComentarios.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Recursos.Fuente, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrComentarios.WatermarkText = "Comentarios"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrComentarios)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombreado
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Máscara)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(622, 269)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Comentarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(Global.ZenriTor.JALRINIX.My.Resources.Recursos.Fondo_Formularios_Normal), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(632, 443)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Registro_Nulo
        Me.Icon = CType(resources.GetObject(Global.ZenriTor.JALRINIX.My.Resources.Recursos.Icono_Formularios_Normal), System.Drawing.Icon)
        Me.Name = "Comentarios"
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
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
