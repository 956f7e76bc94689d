Namespace Filtros.Compras
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Movimientos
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Movimientos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrAlFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        CType(Me.ctrDelFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrAlFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrToolItemSave / ctrToolItemClose: el filtro se acepta o cancela con los botones de abajo
        '
        Me.ctrToolItemSave.Visible = False
        Me.ctrToolItemClose.Visible = False
        Me.ctrToolItemNew.Visible = False
        Me.ctrToolItemEdit.Visible = False
        Me.ctrToolItemDelete.Visible = False
        Me.ctrToolItemSearch.Visible = False
        Me.ctrToolItemPrint.Visible = False
        Me.ctrInformationItemTítulo.Text = "Filtro de movimientos de compras"
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources._32_Filtros
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(484, 160)
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.TabIndex = 0
        '
        'LabelX3
        '
        Me.LabelX3.Location = New System.Drawing.Point(40, 40)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(120, 23)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = "Del:"
        '
        'ctrDelFecha
        '
        Me.ctrDelFecha.Location = New System.Drawing.Point(170, 40)
        Me.ctrDelFecha.Name = "ctrDelFecha"
        Me.ctrDelFecha.Size = New System.Drawing.Size(200, 23)
        Me.ctrDelFecha.TabIndex = 1
        '
        'LabelX4
        '
        Me.LabelX4.Location = New System.Drawing.Point(40, 80)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(120, 23)
        Me.LabelX4.TabIndex = 2
        Me.LabelX4.Text = "Al:"
        '
        'ctrAlFecha
        '
        Me.ctrAlFecha.Location = New System.Drawing.Point(170, 80)
        Me.ctrAlFecha.Name = "ctrAlFecha"
        Me.ctrAlFecha.Size = New System.Drawing.Size(200, 23)
        Me.ctrAlFecha.TabIndex = 3
        CType(Me.ctrDelFecha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrAlFecha, System.ComponentModel.ISupportInitialize).EndInit()
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(484, 45)
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrAceptar
        '
        Me.ctrAceptar.Location = New System.Drawing.Point(286, 10)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Size = New System.Drawing.Size(90, 25)
        Me.ctrAceptar.TabIndex = 0
        Me.ctrAceptar.Text = "Aceptar"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrCancelar.Location = New System.Drawing.Point(382, 10)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(90, 25)
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = "Cancelar"
        '
        'Movimientos
        '
        Me.AcceptButton = Me.ctrAceptar
        Me.CancelButton = Me.ctrCancelar
        Me.ClientSize = New System.Drawing.Size(484, 321)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.KeyPreview = True
        Me.Name = "Movimientos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filtro de movimientos de compras"
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDelFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAlFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
End Class
End Namespace
