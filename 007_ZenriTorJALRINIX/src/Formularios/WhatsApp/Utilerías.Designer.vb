Namespace Formularios.WhatsApp
  <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
  Partial Class Utilerías
    Inherits Core.Forms.Templates.CatalogForm

    'Windows Form Designer required
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
        If (disposing AndAlso (components IsNot Nothing)) Then
          components.Dispose()
        End If
      Finally
        MyBase.Dispose(disposing)
      End Try
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Utilerías))
      Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
      Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
      Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
      Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
      Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
      Me.ctrWhatsAppConfiguración = New ZenriTor.JALRINIX.Controles.WhatsAppConfiguración()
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
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.ESTILO"))
      Me.ctrToolItemDescription.Text = resources.GetString("ctrToolItemDescription.TEXT")
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.ESTILO"))
      Me.ctrToolItemSave.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.ESTILO"))
      Me.ctrToolItemClose.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.ESTILO"))
      Me.ctrToolItemNew.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.ESTILO"))
      Me.ctrToolItemEdit.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.ESTILO"))
      Me.ctrToolItemDelete.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.ESTILO"))
      Me.ctrToolItemSearch.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.ESTILO"))
      Me.ctrToolItemPrint.Visible = False
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, resources.GetString("ctrToolItemEspeciales.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.ESTILO"))
      Me.ctrStatusBar.Location = New System.Drawing.Point(0, 546)
      Me.ctrStatusBar.Size = New System.Drawing.Size(724, 25)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.ESTILO"))
      Me.ctrStatusBarMessage.Image = Nothing
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.ESTILO"))
      Me.ctrInformationBar.Size = New System.Drawing.Size(724, 40)
      '
      'ctrPanelWorkArea
      '
      Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
      Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.ESTILO"))
      Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
      Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
      Me.ctrPanelWorkArea.Size = New System.Drawing.Size(724, 463)
      '
      '
      '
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
      Me.ctrAviso.Size = New System.Drawing.Size(284, 56)
      '
      'ctrSuperTooltip
      '
      Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.ESTILO"))
      Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.ESTILO"))
      Me.ctrInformationItemTítulo.Symbol = "59397"
      Me.ctrInformationItemTítulo.SymbolSize = 21.0!
      Me.ctrInformationItemTítulo.Text = "Utilerías"
      Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.ESTILO"))
      Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources._1898832_internet_connection_alert_secure_icon_256x256
      '
      'ctrButtonsBar
      '
      Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
      Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
      Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
      Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
      Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
      Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.ESTILO"))
      Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 503)
      Me.ctrButtonsBar.Name = "ctrButtonsBar"
      Me.ctrButtonsBar.Size = New System.Drawing.Size(724, 43)
      '
      '
      '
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
      Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
      Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.ESTILO"))
      Me.ctrCancelar.Location = New System.Drawing.Point(627, 11)
      Me.ctrCancelar.Name = "ctrCancelar"
      Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
      Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
      Me.ctrCancelar.Symbol = ""
      Me.ctrCancelar.SymbolSize = 10.0!
      Me.ctrCancelar.TabIndex = 2
      Me.ctrCancelar.Text = "&Cerrar"
      '
      'ctrAceptar
      '
      Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
      Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
      Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, resources.GetString("ctrAceptar.ESTILO"))
      Me.ctrAceptar.Location = New System.Drawing.Point(526, 11)
      Me.ctrAceptar.Name = "ctrAceptar"
      Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
      Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
      Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
      Me.ctrAceptar.Symbol = ""
      Me.ctrAceptar.SymbolSize = 10.0!
      Me.ctrAceptar.TabIndex = 1
      Me.ctrAceptar.Text = "Act&ualizar"
      Me.ctrAceptar.Visible = False
      '
      'ctrShadowPanel
      '
      Me.ctrShadowPanel.Controls.Add(Me.ctrWhatsAppConfiguración)
      Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
      Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Solitario
      Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
      Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
      Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
      Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.ESTILO"))
      Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
      Me.ctrShadowPanel.Name = "ctrShadowPanel"
      Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
      Me.ctrShadowPanel.Size = New System.Drawing.Size(714, 453)
      Me.ctrShadowPanel.TabIndex = 1
      '
      'ctrBackgroundWorker
      '
      Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
      Me.ctrBackgroundWorker.UsarMismoProceso = True
      '
      'ctrWhatsAppConfiguración
      '
      Me.ctrWhatsAppConfiguración.BackColor = System.Drawing.Color.White
      Me.ctrWhatsAppConfiguración.Dock = System.Windows.Forms.DockStyle.Fill
      Me.ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración, Nothing)
      Me.ctrWhatsAppConfiguración.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.ctrWhatsAppConfiguración.Instancia = Nothing
      Me.ctrWhatsAppConfiguración.Location = New System.Drawing.Point(15, 15)
      Me.ctrWhatsAppConfiguración.Name = "ctrWhatsAppConfiguración"
      Me.ctrWhatsAppConfiguración.Size = New System.Drawing.Size(684, 423)
      Me.ctrWhatsAppConfiguración.TabIndex = 9
      Me.ctrWhatsAppConfiguración.Token = Nothing
      '
      'Utilerías
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
      Me.ClientSize = New System.Drawing.Size(724, 571)
      Me.Controls.Add(Me.ctrButtonsBar)
      Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
      Me.F10Botón = Me.ctrAceptar
      Me.HelpButton = False
      Me.HelpId = "Ninguno"
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Name = "Utilerías"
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
      Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrWhatsAppConfiguración As Controles.WhatsAppConfiguración
  End Class
End Namespace
