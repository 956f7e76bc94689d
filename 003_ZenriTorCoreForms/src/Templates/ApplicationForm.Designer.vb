Imports DevComponents.DotNetBar
Namespace Templates
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationForm
    Inherits Forms.Templates.BasicForm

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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationForm))
        Me.ctrStatusBar = New DevComponents.DotNetBar.Bar()
        Me.ctrStatusBarMessage = New DevComponents.DotNetBar.LabelItem()
        Me.ctrStatusBarArea1 = New DevComponents.DotNetBar.LabelItem()
        Me.ctrStatusBarArea2 = New DevComponents.DotNetBar.LabelItem()
        Me.ctrStatusBarArea3 = New DevComponents.DotNetBar.LabelItem()
        Me.ctrStatusBarArea4 = New DevComponents.DotNetBar.LabelItem()
        Me.ctrStatusBarArea5 = New DevComponents.DotNetBar.LabelItem()
        Me.ctrStatusBarCaracteresDisponibles = New DevComponents.DotNetBar.LabelItem()
        Me.ctrStatusBarRegistro = New DevComponents.DotNetBar.LabelItem()
        Me.ctrStatusBarProgreso = New DevComponents.DotNetBar.CircularProgressItem()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        '
        'ctrInformationBar
        '
        '
        '
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "BarraInformación")
        Me.ctrInformationBar.MasterTabControl = Nothing
        Me.ctrInformationBar.Size = New System.Drawing.Size(579, 40)
        '
        'ctrPanelWorkArea
        '
        '
        '
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "AreaDeTrabajo")
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(579, 323)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.Border
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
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
        'ctrStatusBar
        '
        Me.ctrStatusBar.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.ctrStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "BarraEstado")
        Me.ctrStatusBar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrStatusBar.IsMaximized = False
        Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrStatusBarMessage, Me.ctrStatusBarArea1, Me.ctrStatusBarArea2, Me.ctrStatusBarArea3, Me.ctrStatusBarArea4, Me.ctrStatusBarArea5, Me.ctrStatusBarCaracteresDisponibles, Me.ctrStatusBarRegistro, Me.ctrStatusBarProgreso})
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 363)
        Me.ctrStatusBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrStatusBar.Name = "ctrStatusBar"
        Me.ctrStatusBar.PaddingBottom = 3
        Me.ctrStatusBar.PaddingLeft = 5
        Me.ctrStatusBar.PaddingRight = 5
        Me.ctrStatusBar.PaddingTop = 2
        Me.ctrStatusBar.RoundCorners = False
        Me.ctrStatusBar.Size = New System.Drawing.Size(579, 25)
        Me.ctrStatusBar.Stretch = True
        Me.ctrStatusBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2013
        Me.ctrStatusBar.TabIndex = 1
        Me.ctrStatusBar.TabStop = False
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "BarraEstadoMensaje")
        Me.ctrStatusBarMessage.Name = "ctrStatusBarMessage"
        Me.ctrStatusBarMessage.Stretch = True
        Me.ctrStatusBarMessage.Text = "Listo..."
        '
        'ctrStatusBarArea1
        '
        Me.ctrStatusBarArea1.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "BarraEstadoMensaje")
        Me.ctrStatusBarArea1.Name = "ctrStatusBarArea1"
        Me.ctrStatusBarArea1.PaddingLeft = 5
        Me.ctrStatusBarArea1.SymbolSize = 13.0!
        '
        'ctrStatusBarArea2
        '
        Me.ctrStatusBarArea2.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "BarraEstadoMensaje")
        Me.ctrStatusBarArea2.Name = "ctrStatusBarArea2"
        Me.ctrStatusBarArea2.PaddingLeft = 5
        Me.ctrStatusBarArea2.SymbolSize = 13.0!
        '
        'ctrStatusBarArea3
        '
        Me.ctrStatusBarArea3.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "BarraEstadoMensaje")
        Me.ctrStatusBarArea3.Name = "ctrStatusBarArea3"
        Me.ctrStatusBarArea3.PaddingLeft = 5
        Me.ctrStatusBarArea3.SymbolSize = 13.0!
        '
        'ctrStatusBarArea4
        '
        Me.ctrStatusBarArea4.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "BarraEstadoMensaje")
        Me.ctrStatusBarArea4.Name = "ctrStatusBarArea4"
        Me.ctrStatusBarArea4.PaddingLeft = 5
        Me.ctrStatusBarArea4.SymbolSize = 13.0!
        '
        'ctrStatusBarArea5
        '
        Me.ctrStatusBarArea5.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "BarraEstadoMensaje")
        Me.ctrStatusBarArea5.Name = "ctrStatusBarArea5"
        Me.ctrStatusBarArea5.PaddingLeft = 5
        Me.ctrStatusBarArea5.SymbolSize = 13.0!
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrStatusBarCaracteresDisponibles.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "BarraEstadoMensaje")
        Me.ctrStatusBarCaracteresDisponibles.Name = "ctrStatusBarCaracteresDisponibles"
        Me.ctrStatusBarCaracteresDisponibles.PaddingLeft = 5
        Me.ctrStatusBarCaracteresDisponibles.Symbol = ChrW(&HF040)
        Me.ctrStatusBarCaracteresDisponibles.SymbolSize = 13.0!
        Me.ctrStatusBarCaracteresDisponibles.Text = " 0 de 1000"
        '
        'ctrStatusBarRegistro
        '
        Me.ctrStatusBarRegistro.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "BarraEstadoMensaje")
        Me.ctrStatusBarRegistro.Name = "ctrStatusBarRegistro"
        Me.ctrStatusBarRegistro.PaddingLeft = 5
        Me.ctrStatusBarRegistro.Symbol = ChrW(&HF022)
        Me.ctrStatusBarRegistro.SymbolSize = 13.0!
        Me.ctrStatusBarRegistro.Text = "Registro"
        '
        'ctrStatusBarProgreso
        '
        Me.ctrStatusBarProgreso.BeginGroup = True
        Me.ctrStatusBarProgreso.Diameter = 18
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "BarraEstadoProgreso")
        Me.ctrStatusBarProgreso.Name = "ctrStatusBarProgreso"
        Me.ctrStatusBarProgreso.ProgressColor = System.Drawing.Color.Black
        Me.ctrStatusBarProgreso.Text = " "
        '
        'ApplicationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(579, 388)
        Me.Controls.Add(Me.ctrStatusBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "ApplicationForm"
        Me.TitleText = "<font size=""11"">ZenriTor.Core v2020.0.0.0 - Nucleo de las aplicaciones de ZenriTor" &
            "</font>"
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


#Region "Barra de estado."
    ''' <summary>
    ''' Barra de estado (Ribbon) que funcionan como el cerebro de control de la aplicación.
    ''' </summary>
    Protected WithEvents ctrStatusBar As Bar

    ''' <summary>
    ''' Control que indica el mensaje de notificación del formulario.
    ''' </summary>
    Protected WithEvents ctrStatusBarMessage As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' Control que muestra el número de caracteres disponibles.
    ''' </summary>
    Protected WithEvents ctrStatusBarCaracteresDisponibles As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' Control para indicar que un proceso se está ejecutando.
    ''' </summary>
    Protected WithEvents ctrStatusBarProgreso As DevComponents.DotNetBar.CircularProgressItem

    ''' <summary>
    ''' Control para mostrar la información del Registro actual.
    ''' </summary>
    Protected WithEvents ctrStatusBarRegistro As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' Área 1 libre.
    ''' </summary>
    Protected WithEvents ctrStatusBarArea1 As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' Área 2 libre.
    ''' </summary>
    Protected WithEvents ctrStatusBarArea2 As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' Área 3 libre.
    ''' </summary>
    Protected WithEvents ctrStatusBarArea3 As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' Área 4 libre.
    ''' </summary>
    Protected WithEvents ctrStatusBarArea4 As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' Área 5 libre.
    ''' </summary>
    Protected WithEvents ctrStatusBarArea5 As DevComponents.DotNetBar.LabelItem

#End Region
End Class
End Namespace
