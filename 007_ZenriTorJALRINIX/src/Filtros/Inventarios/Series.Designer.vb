Namespace Filtros.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Series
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Series))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTodasLasSucursales = New DevComponents.DotNetBar.Controls.SwitchButton()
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
        Me.ctrInformationItemTítulo.Text = "Filtro de números de serie"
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
        Me.ctrShadowPanel.Controls.Add(Me.ctrTodasLasSucursales)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.TabIndex = 0
        '
        'LabelX3
        '
        Me.LabelX3.Location = New System.Drawing.Point(40, 40)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(200, 23)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = "Todas las sucursales:"
        '
        'ctrTodasLasSucursales
        '
        Me.ctrTodasLasSucursales.Location = New System.Drawing.Point(250, 40)
        Me.ctrTodasLasSucursales.Name = "ctrTodasLasSucursales"
        Me.ctrTodasLasSucursales.Size = New System.Drawing.Size(90, 23)
        Me.ctrTodasLasSucursales.TabIndex = 1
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
        'Series
        '
        Me.AcceptButton = Me.ctrAceptar
        Me.CancelButton = Me.ctrCancelar
        Me.ClientSize = New System.Drawing.Size(484, 321)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.KeyPreview = True
        Me.Name = "Series"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filtro de números de serie"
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
    Friend WithEvents ctrTodasLasSucursales As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
