Imports System.ComponentModel
Namespace Templates
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
	Inherits System.Windows.Forms.Form

	'Form reemplaza a Dispose para limpiar la lista de componentes.
	<System.Diagnostics.DebuggerNonUserCode()>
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
		Me.ctrProgresoLabel = New System.Windows.Forms.Label()
		Me.ctrVersiónLabel = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'ctrProgresoLabel
		'
		Me.ctrProgresoLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrProgresoLabel.BackColor = System.Drawing.Color.Transparent
		Me.ctrProgresoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrProgresoLabel.ForeColor = System.Drawing.Color.White
		Me.ctrProgresoLabel.Location = New System.Drawing.Point(12, 228)
		Me.ctrProgresoLabel.Name = "ctrProgresoLabel"
		Me.ctrProgresoLabel.Size = New System.Drawing.Size(416, 19)
		Me.ctrProgresoLabel.TabIndex = 1
		Me.ctrProgresoLabel.Text = "Cargando aplicación..."
		Me.ctrProgresoLabel.UseWaitCursor = True
		'
		'ctrVersiónLabel
		'
		Me.ctrVersiónLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrVersiónLabel.BackColor = System.Drawing.Color.Transparent
		Me.ctrVersiónLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrVersiónLabel.ForeColor = System.Drawing.Color.White
		Me.ctrVersiónLabel.Location = New System.Drawing.Point(12, 9)
		Me.ctrVersiónLabel.Name = "ctrVersiónLabel"
		Me.ctrVersiónLabel.Size = New System.Drawing.Size(416, 19)
		Me.ctrVersiónLabel.TabIndex = 2
		Me.ctrVersiónLabel.Text = "Versión 1.0.0"
		Me.ctrVersiónLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ctrVersiónLabel.UseWaitCursor = True
		'
		'SplashScreen
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.RoyalBlue
		Me.BackgroundImage = Global.ZenriTor.Core.Forms.My.Resources.Resources.SplashScreen
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ClientSize = New System.Drawing.Size(440, 250)
		Me.Controls.Add(Me.ctrVersiónLabel)
		Me.Controls.Add(Me.ctrProgresoLabel)
		Me.DoubleBuffered = True
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
		Me.ForeColor = System.Drawing.Color.White
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "SplashScreen"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "SplashScreen"
		Me.UseWaitCursor = True
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ctrProgresoLabel As Label
	Friend WithEvents ctrVersiónLabel As Label
End Class
End Namespace
