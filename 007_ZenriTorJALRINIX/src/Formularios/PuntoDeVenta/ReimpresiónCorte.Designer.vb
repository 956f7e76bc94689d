Namespace Formularios.PuntoDeVenta
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReimpresiónCorte
    Inherits Core.Forms.Templates.CatalogForm

    'Descartar reemplazos de formulario para limpiar la lista de componentes.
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
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrFechaInicial As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrTítuloFechas As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReimpresiónCorte))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New Core.Forms.Controles.ShadowPanel()
        Me.ctrFechaInicial = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrTítuloFechas = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrFechaInicial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolBar_Style)
        Me.ctrToolBar.Size = New System.Drawing.Size(383, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemDescription_Style)
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemDescription_Text
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemSave_Style)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemClose_Style)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemNew_Style)
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemEdit_Style)
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemDelete_Style)
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemSearch_Style)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrToolItemPrint_Style)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBar_Style)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 230)
        Me.ctrStatusBar.Size = New System.Drawing.Size(383, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarMessage_Style)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarCaracteresDisponibles_Style)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarProgreso_Style)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarRegistro_Style)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarArea1_Style)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarArea2_Style)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarArea3_Style)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarArea4_Style)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrStatusBarArea5_Style)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrInformationBar_Style)
        Me.ctrInformationBar.Size = New System.Drawing.Size(383, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrPanelWorkArea_Style)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(383, 91)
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
        Me.ctrAviso.Size = New System.Drawing.Size(0, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrSuperTooltip_Style)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrInformationItemTítulo_Style)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.eb_FormularioAbierto.ig
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrInformationItemTítulo_Text
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrInformationItemDescripción_Style)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.bg.carro_de_compras_32_negro
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrButtonsBar_Style)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 187)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(383, 43)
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
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrButtonsBar_Style)
        Me.ctrAceptar.Location = New System.Drawing.Point(176, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(104, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.eb_Aceptar.ig
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 0
        Me.ctrAceptar.Text = "Imprimir Corte"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrButtonsBar_Style)
        Me.ctrCancelar.Location = New System.Drawing.Point(286, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.eb_Cerrar.ig
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = "Cerrar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrFechaInicial)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTítuloFechas)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Inferior
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrShadowPanel_Style)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(373, 81)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrFechaInicial
        '
        Me.ctrFechaInicial.AutoAdvance = True
        '
        '
        '
        Me.ctrFechaInicial.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.ag.DateTimeInputBackground
        Me.ctrFechaInicial.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicial.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaInicial.ButtonDropDown.Visible = True
        Me.ctrFechaInicial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaInicial, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrFechaInicial_Style)
        Me.ctrFechaInicial.FocusHighlightEnabled = True
        Me.ctrFechaInicial.IsPopupCalendarOpen = False
        Me.ctrFechaInicial.Location = New System.Drawing.Point(186, 30)
        '
        '
        '
        Me.ctrFechaInicial.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicial.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrFechaInicial.MonthCalendar.ClearButtonVisible = True
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicial.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.TabBackground2
        Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.TabBackground
        Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicial.MonthCalendar.TodayButtonVisible = True
        Me.ctrFechaInicial.Name = "ctrFechaInicial"
        Me.ctrFechaInicial.Size = New System.Drawing.Size(94, 25)
        Me.ctrFechaInicial.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFechaInicial.TabIndex = 1
        Me.ctrFechaInicial.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFechaInicial.WatermarkText = "Fecha Inicial"
        '
        'ctrTítuloFechas
        '
        Me.ctrTítuloFechas.AutoSize = True
        Me.ctrTítuloFechas.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrTítuloFechas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloFechas, Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_ctrTítuloFechas_Style)
        Me.ctrTítuloFechas.Location = New System.Drawing.Point(77, 30)
        Me.ctrTítuloFechas.Name = "ctrTítuloFechas"
        Me.ctrTítuloFechas.Size = New System.Drawing.Size(93, 20)
        Me.ctrTítuloFechas.TabIndex = 0
        Me.ctrTítuloFechas.Text = "Seleccione Fecha:"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ReimpresiónCorte
        '
        Me.AcceptButton = Me.ctrAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(383, 255)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.ag.primerastrestareas
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.ReimpresiónCorte_Name
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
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
        CType(Me.ctrFechaInicial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
