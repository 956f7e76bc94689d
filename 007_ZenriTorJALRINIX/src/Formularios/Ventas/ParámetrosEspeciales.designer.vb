Namespace Formularios.Ventas
  <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
  Partial Class ParámetrosEspeciales
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
        If disposing Then
          If Not components Is Nothing Then
            components.Dispose()
          End If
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ParámetrosEspeciales))
      Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
      Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
      Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
      Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
      Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
      Me.ctrCambiarPrecios = New DevComponents.DotNetBar.Controls.SwitchButton()
      Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
      Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
      Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
      Me.ctrCréditoObligado = New DevComponents.DotNetBar.Controls.SwitchButton()
      Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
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
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolBar)
      Me.ctrToolBar.Size = New System.Drawing.Size(561, 56)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemDescription)
      Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrToolItemDescription
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave)
      Me.ctrToolItemSave.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave)
      Me.ctrToolItemClose.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave)
      Me.ctrToolItemNew.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave)
      Me.ctrToolItemEdit.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave)
      Me.ctrToolItemDelete.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave)
      Me.ctrToolItemSearch.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave)
      Me.ctrToolItemPrint.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBar)
      Me.ctrStatusBar.Location = New System.Drawing.Point(0, 495)
      Me.ctrStatusBar.Size = New System.Drawing.Size(561, 25)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage)
      Me.ctrStatusBarMessage.Image = Nothing
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarProgreso)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrInformationBar)
      Me.ctrInformationBar.Size = New System.Drawing.Size(561, 40)
      '
      'ctrPanelWorkArea
      '
      Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrPanelWorkArea)
      Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
      Me.ctrPanelWorkArea.Size = New System.Drawing.Size(561, 356)
      Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
      Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
      Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
      Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
      Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
      Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
      Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Right
      Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.DockSitePanelText
      Me.ctrPanelWorkArea.Style.GradientAngle = 90
      Me.ctrPanelWorkArea.TabIndex = 0
      '
      'ctrAviso
      '
      Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
      Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
      Me.ctrAviso.Size = New System.Drawing.Size(121, 56)
      '
      'ctrSuperTooltip
      '
      Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrSuperTooltip)
      '
      'ctrInformationItemTítulo
      '
      Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrInformationItemTítulo)
      Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Genero_Person
      Me.ctrInformationItemTítulo.SymbolSize = 23.0!
      Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrInformationItemTítulo
      '
      'ctrInformationItemDescripción
      '
      Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemDescription)
      Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Imagenes.Genero_Person_24
      '
      'ctrButtonsBar
      '
      Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
      Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
      Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
      Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
      Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
      Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrButtonsBar)
      Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 452)
      Me.ctrButtonsBar.Name = "ctrButtonsBar"
      Me.ctrButtonsBar.Size = New System.Drawing.Size(561, 43)
      Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
      Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
      Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
      Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
      Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
      Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Right
      Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.DockSitePanelText
      Me.ctrButtonsBar.Style.GradientAngle = 90
      Me.ctrButtonsBar.TabIndex = 1
      '
      'ctrCancelar
      '
      Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
      Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
      Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrCancelar)
      Me.ctrCancelar.Location = New System.Drawing.Point(464, 11)
      Me.ctrCancelar.Name = "ctrCancelar"
      Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
      Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
      Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Símbolo_Cancelar
      Me.ctrCancelar.SymbolSize = 10.0!
      Me.ctrCancelar.TabIndex = 2
      Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrCancelar
      '
      'ctrGuardar
      '
      Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
      Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
      Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrCancelar)
      Me.ctrGuardar.Location = New System.Drawing.Point(363, 11)
      Me.ctrGuardar.Name = "ctrGuardar"
      Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
      Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
      Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
      Me.ctrGuardar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Símbolo_Firmar
      Me.ctrGuardar.SymbolSize = 10.0!
      Me.ctrGuardar.TabIndex = 1
      Me.ctrGuardar.Text = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_CtrGuardar
      '
      'ctrShadowPanel
      '
      Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
      Me.ctrShadowPanel.Controls.Add(Me.ctrCréditoObligado)
      Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
      Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
      Me.ctrShadowPanel.Controls.Add(Me.ctrCambiarPrecios)
      Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
      Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
      Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
      Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
      Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
      Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
      Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrShadowPanel)
      Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
      Me.ctrShadowPanel.Name = "ctrShadowPanel"
      Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
      Me.ctrShadowPanel.Size = New System.Drawing.Size(551, 346)
      Me.ctrShadowPanel.TabIndex = 0
      '
      'ctrBackgroundWorker
      '
      Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
      Me.ctrBackgroundWorker.UsarMismoProceso = True
      '
      'ctrCambiarPrecios
      '
      Me.ctrCambiarPrecios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.ctrCambiarPrecios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
      Me.ctrEstiloProvider.SetEstilo(Me.ctrCambiarPrecios, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_Clientes_ctrEstiloProvider_ctrAuditoria)
      Me.ctrCambiarPrecios.Location = New System.Drawing.Point(445, 26)
      Me.ctrCambiarPrecios.Name = "ctrCambiarPrecios"
      Me.ctrCambiarPrecios.OffText = "No"
      Me.ctrCambiarPrecios.OnText = "Si"
      Me.ctrCambiarPrecios.Size = New System.Drawing.Size(74, 22)
      Me.ctrCambiarPrecios.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
      Me.ctrCambiarPrecios.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.ctrCambiarPrecios.TabIndex = 3
      '
      'LabelX1
      '
      Me.LabelX1.AutoSize = True
      Me.LabelX1.BackColor = System.Drawing.Color.Transparent
      Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
      Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_Clientes_ctrEstiloProvider_ctrCliente)
      Me.LabelX1.Location = New System.Drawing.Point(26, 22)
      Me.LabelX1.Name = "LabelX1"
      Me.LabelX1.Size = New System.Drawing.Size(159, 20)
      Me.LabelX1.TabIndex = 2
      Me.LabelX1.Text = "Permitir cambiar precios"
      '
      'LabelX2
      '
      Me.LabelX2.BackColor = System.Drawing.Color.Transparent
      Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
      Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_Clientes_ctrEstiloProvider_ctrCliente)
      Me.LabelX2.Font = New System.Drawing.Font(ZenriTor.JALRINIX.Módulos.Constantes.TipoFuenteControles, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelX2.Location = New System.Drawing.Point(39, 48)
      Me.LabelX2.Name = "LabelX2"
      Me.LabelX2.Size = New System.Drawing.Size(400, 33)
      Me.LabelX2.TabIndex = 4
      Me.LabelX2.Text = "Si la opción está activa, se permitirá cambiar los precios en las partidas duranto" & _
    " la venta; en caso de que este inactiva los precios de los productos siempre ser" & _
    "án los de la tabla de precios."
      Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Near
      Me.LabelX2.WordWrap = True
      '
      'LabelX3
      '
      Me.LabelX3.BackColor = System.Drawing.Color.Transparent
      Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
      Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_Clientes_ctrEstiloProvider_ctrCliente)
      Me.LabelX3.Font = New System.Drawing.Font(ZenriTor.JALRINIX.Módulos.Constantes.TipoFuenteControles, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelX3.Location = New System.Drawing.Point(39, 113)
      Me.LabelX3.Name = "LabelX3"
      Me.LabelX3.Size = New System.Drawing.Size(400, 33)
      Me.LabelX3.TabIndex = 7
      Me.LabelX3.Text = "Si el cliente tiene la opción del crédito obligado, permitir que se facture a crédi" & _
    "to sin estar restringido por el límite de crédito o por documentos vencidos."
      Me.LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Near
      Me.LabelX3.WordWrap = True
      '
      'ctrCréditoObligado
      '
      Me.ctrCréditoObligado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.ctrCréditoObligado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
      Me.ctrEstiloProvider.SetEstilo(Me.ctrCréditoObligado, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_Clientes_ctrEstiloProvider_ctrAuditoria)
      Me.ctrCréditoObligado.Location = New System.Drawing.Point(445, 91)
      Me.ctrCréditoObligado.Name = "ctrCréditoObligado"
      Me.ctrCréditoObligado.OffText = "No"
      Me.ctrCréditoObligado.OnText = "Si"
      Me.ctrCréditoObligado.Size = New System.Drawing.Size(74, 22)
      Me.ctrCréditoObligado.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
      Me.ctrCréditoObligado.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.ctrCréditoObligado.TabIndex = 6
      '
      'LabelX4
      '
      Me.LabelX4.AutoSize = True
      Me.LabelX4.BackColor = System.Drawing.Color.Transparent
      Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
      Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_Clientes_ctrEstiloProvider_ctrCliente)
      Me.LabelX4.Location = New System.Drawing.Point(26, 87)
      Me.LabelX4.Name = "LabelX4"
      Me.LabelX4.Size = New System.Drawing.Size(146, 20)
      Me.LabelX4.TabIndex = 5
      Me.LabelX4.Text = "Cliente crédito obligado"
      '
      'ParámetrosEspeciales
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
      Me.ClientSize = New System.Drawing.Size(561, 520)
      Me.Controls.Add(Me.ctrButtonsBar)
      Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
      Me.F10Botón = Me.ctrGuardar
      Me.HelpButton = False
      Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Ventas_ParámetrosEspeciales_ReferenciaAyuda
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Name = "ParámetrosEspeciales"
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
      Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrCambiarPrecios As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCréditoObligado As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
#End Region
  End Class
End Namespace
