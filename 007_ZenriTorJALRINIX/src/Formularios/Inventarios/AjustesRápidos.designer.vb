Imports ZenriTor.Core.Database.Conexión
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AjustesRápidos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AjustesRápidos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrUnidad = New DevComponents.DotNetBar.LabelX()
        Me.ctrDiferencia = New DevComponents.DotNetBar.LabelX()
        Me.ctrExistenciaActual = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNuevaExistencia = New DevComponents.Editors.DoubleInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.ctrArtículo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrConcepto = New DevComponents.DotNetBar.Controls.TextBoxX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrNuevaExistencia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Constantes.EstiloBarraMarcoComponente)
        Me.ctrToolBar.Size = New System.Drawing.Size(518, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Constantes.EstiloBarraBotón)
        Me.ctrToolItemDescription.Text = "Ajustes rápidos"
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Constantes.EstiloBarraBotonInvisible)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Constantes.EstiloBarraBotonInvisible)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Constantes.EstiloBarraBotonInvisible)
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Constantes.EstiloBarraBotonInvisible)
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Constantes.EstiloBarraBotonInvisible)
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Constantes.EstiloBarraBotonInvisible)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Constantes.EstiloBarraBotonInvisible)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Constantes.EstiloBarraEstatus)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 405)
        Me.ctrStatusBar.Size = New System.Drawing.Size(518, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Constantes.EstiloBarraSesión)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Constantes.EstiloBarraSesión)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Constantes.EstiloBarraBotonProgreso)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Constantes.EstiloBarraSesión)
        Me.ctrStatusBarRegistro.Visible = False
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Constantes.EstiloBarraSesión)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Constantes.EstiloBarraSesión)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Constantes.EstiloBarraSesión)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Constantes.EstiloBarraSesión)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Constantes.EstiloBarraSesión)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Constantes.EstiloBarraInformación)
        Me.ctrInformationBar.Size = New System.Drawing.Size(518, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Constantes.EstiloMarcoTrabajo)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(518, 266)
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
        Me.ctrAviso.Size = New System.Drawing.Size(78, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Constantes.EstiloTooltipMensaje)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Constantes.EstiloBarraTítulo)
        Me.ctrInformationItemTítulo.Symbol = Constantes.ÍconoExistencias
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Existencias"
        Me.ctrInformationItemTítulo.Width = 300
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Constantes.EstiloBarraBotón)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources._1301
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Constantes.EstiloMarcoBotones)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 362)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(518, 43)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Constantes.EstiloBoton)
        Me.ctrCancelar.Location = New System.Drawing.Point(421, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Constantes.ÍconoCancelar
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, Constantes.EstiloBoton)
        Me.ctrGuardar.Location = New System.Drawing.Point(320, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = Constantes.ÍconoGuardar
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Guardar (F10)"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, Constantes.EstiloEtiqueta)
        Me.LabelX11.Location = New System.Drawing.Point(43, 49)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(50, 20)
        Me.LabelX11.TabIndex = 1
        Me.LabelX11.Text = "Artículo"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrConcepto)
        Me.ctrShadowPanel.Controls.Add(Me.ctrUnidad)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDiferencia)
        Me.ctrShadowPanel.Controls.Add(Me.ctrExistenciaActual)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNuevaExistencia)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX9)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.ctrArtículo)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombreado
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Constantes.EstiloMarcoSombra)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(508, 256)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrUnidad
        '
        Me.ctrUnidad.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrUnidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrUnidad, Constantes.EstiloEtiqueta)
        Me.ctrUnidad.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrUnidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrUnidad.Location = New System.Drawing.Point(260, 111)
        Me.ctrUnidad.Name = "ctrUnidad"
        Me.ctrUnidad.Size = New System.Drawing.Size(106, 20)
        Me.ctrUnidad.TabIndex = 7
        '
        'ctrDiferencia
        '
        Me.ctrDiferencia.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrDiferencia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDiferencia, Constantes.EstiloEtiqueta)
        Me.ctrDiferencia.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrDiferencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrDiferencia.Location = New System.Drawing.Point(148, 173)
        Me.ctrDiferencia.Name = "ctrDiferencia"
        Me.ctrDiferencia.Size = New System.Drawing.Size(106, 20)
        Me.ctrDiferencia.TabIndex = 11
        Me.ctrDiferencia.Text = "0"
        Me.ctrDiferencia.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrExistenciaActual
        '
        Me.ctrExistenciaActual.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrExistenciaActual.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExistenciaActual, Constantes.EstiloEtiqueta)
        Me.ctrExistenciaActual.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrExistenciaActual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrExistenciaActual.Location = New System.Drawing.Point(148, 111)
        Me.ctrExistenciaActual.Name = "ctrExistenciaActual"
        Me.ctrExistenciaActual.Size = New System.Drawing.Size(106, 20)
        Me.ctrExistenciaActual.TabIndex = 6
        Me.ctrExistenciaActual.Text = "0"
        Me.ctrExistenciaActual.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Constantes.EstiloEtiqueta)
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Location = New System.Drawing.Point(43, 173)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(63, 20)
        Me.LabelX2.TabIndex = 10
        Me.LabelX2.Text = "Ajuste total"
        '
        'ctrNuevaExistencia
        '
        '
        '
        '
        Me.ctrNuevaExistencia.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrNuevaExistencia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNuevaExistencia.ButtonCustom.Enabled = False
        Me.ctrNuevaExistencia.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrNuevaExistencia.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrNuevaExistencia.DisplayFormat = "#,###,##0"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNuevaExistencia, Constantes.EstiloNúmero)
        Me.ctrNuevaExistencia.FocusHighlightEnabled = True
        Me.ctrNuevaExistencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNuevaExistencia.Increment = 1.0R
        Me.ctrNuevaExistencia.Location = New System.Drawing.Point(148, 142)
        Me.ctrNuevaExistencia.MaxValue = 999999.99R
        Me.ctrNuevaExistencia.MinValue = 0R
        Me.ctrNuevaExistencia.Name = "ctrNuevaExistencia"
        Me.ctrNuevaExistencia.Size = New System.Drawing.Size(106, 25)
        Me.ctrNuevaExistencia.TabIndex = 9
        Me.ctrNuevaExistencia.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrNuevaExistencia.WatermarkText = "Cantidad a ajustar"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Constantes.EstiloEtiqueta)
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(43, 142)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(55, 20)
        Me.LabelX1.TabIndex = 8
        Me.LabelX1.Text = "Ajuste de"
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX9, Constantes.EstiloEtiqueta)
        Me.LabelX9.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX9.Location = New System.Drawing.Point(43, 111)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(99, 20)
        Me.LabelX9.TabIndex = 5
        Me.LabelX9.Text = "Existencia actual"
        '
        'ctrNombre
        '
        Me.ctrNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombre.AutoSelectAll = True
        Me.ctrNombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNombre.Border.Class = "TextBoxBorder"
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, Constantes.EstiloTextoBusquedaPrincipal)
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombre.Location = New System.Drawing.Point(148, 80)
        Me.ctrNombre.MaxLength = 100
        Me.ctrNombre.Name = "ctrNombre"
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.ReadOnly = True
        Me.ctrNombre.Size = New System.Drawing.Size(327, 25)
        Me.ctrNombre.TabIndex = 4
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = "Descripcion"
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, Constantes.EstiloEtiqueta)
        Me.LabelX7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(43, 80)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(53, 20)
        Me.LabelX7.TabIndex = 3
        Me.LabelX7.Text = "Unidad"
        '
        'ctrArtículo
        '
        Me.ctrArtículo.Activo = True
        Me.ctrArtículo.AutoSelectAll = True
        Me.ctrArtículo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrArtículo.Border.Class = "TextBoxBorder"
        Me.ctrArtículo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrArtículo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrArtículo.ButtonCustom.Visible = True
        Me.ctrArtículo.CanBeEmpty = False
        Me.ctrArtículo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrArtículo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrArtículo, Constantes.EstiloTextoBusquedaPrincipal)
        Me.ctrArtículo.FocusHighlightEnabled = True
        Me.ctrArtículo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArtículo.ForeColor = System.Drawing.Color.Black
        Me.ctrArtículo.HelpId = "ARTICULO"
        Me.ctrArtículo.Location = New System.Drawing.Point(148, 49)
        Me.ctrArtículo.MaxLength = 20
        Me.ctrArtículo.Name = "ctrArtículo"
        Me.ctrArtículo.PreventEnterBeep = True
        Me.ctrArtículo.RegistroSeleccionado = Nothing
        Me.ctrArtículo.Size = New System.Drawing.Size(165, 25)
        Me.ctrArtículo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrArtículo.SuperToolTipControl = Nothing
        Me.ctrArtículo.SuperToolTipField = dbInicializaString
        Me.ctrArtículo.SuperToolTipHeader = "Campo único"
        Me.ctrArtículo.TabIndex = 2
        Me.ctrArtículo.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArtículo.WatermarkText = "Código del artículo"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Constantes.EstiloEtiquetaTítulo)
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(25, 25)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(205, 18)
        Me.LabelX3.Symbol = Constantes.ÍconoArtículo
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Tag = dbInicializaString
        Me.LabelX3.Text = "Artículo de inventario"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, Constantes.EstiloEtiqueta)
        Me.LabelX4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(43, 199)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(77, 18)
        Me.LabelX4.TabIndex = 12
        Me.LabelX4.Text = "Concepto"
        '
        'ctrConcepto
        '
        Me.ctrConcepto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrConcepto.AutoSelectAll = True
        Me.ctrConcepto.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConcepto.Border.Class = "TextBoxBorder"
        Me.ctrConcepto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConcepto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrConcepto.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConcepto, Constantes.EstiloTextoBusquedaPrincipal)
        Me.ctrConcepto.FocusHighlightEnabled = True
        Me.ctrConcepto.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrConcepto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrConcepto.Location = New System.Drawing.Point(148, 199)
        Me.ctrConcepto.MaxLength = 100
        Me.ctrConcepto.Name = "ctrConcepto"
        Me.ctrConcepto.PreventEnterBeep = True
        Me.ctrConcepto.Size = New System.Drawing.Size(327, 25)
        Me.ctrConcepto.TabIndex = 13
        Me.ctrConcepto.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrConcepto.WatermarkText = "Concepto"
        '
        'AjustesRápidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(518, 430)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = dbInicializaString
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AjustesRápidos"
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
        CType(Me.ctrNuevaExistencia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrArtículo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNuevaExistencia As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDiferencia As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrExistenciaActual As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUnidad As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrConcepto As DevComponents.DotNetBar.Controls.TextBoxX

End Class
End Namespace
