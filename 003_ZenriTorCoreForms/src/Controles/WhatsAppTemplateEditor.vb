Imports ZenriTor.Core.Forms.Funciones.WhatsAppTemplate

Namespace Controles
''' <summary>
''' Editor of a WhatsApp message template (007 Formularios/Utilerías/WhatsAppTemplatesEditor creates it): the message
''' box and, beside it, the list of the template's variables (double click or Enter inserts the variable's field).
''' Shaped as HtmlTemplateEditor (plain text instead of html).
''' </summary>
Public Class WhatsAppTemplateEditor
	Inherits System.Windows.Forms.UserControl

	''' <summary>
	''' Raised from ctrMensaje's TextChanged with the editor itself as sender, not the inner
	''' RichTextBox, so a handler that reads ReadOnly, Text or MaxLength off the sender gets this
	''' control's pass-through properties.
	''' </summary>
	Public Event Changed(ByVal sender As Object)
	''' <summary>
	''' Only focus changes of the message box are forwarded; moving focus into the variables list
	''' raises neither of these events.
	''' </summary>
	Public Event WhatsAppEditorGotFocus(ByVal sender As Object, ByVal e As EventArgs)
	Public Event WhatsAppEditorLostFocus(ByVal sender As Object, ByVal e As EventArgs)

	''' <summary>
	''' With AcceptsTab False, Tab moves focus out of the message instead of typing a tab character
	''' into it.
	''' </summary>
	Private WithEvents ctrMensaje As New RichTextBox With {.Dock = DockStyle.Fill, .AcceptsTab = False}
	Private WithEvents ctrListadoVariables As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
	Private ctrTítuloVariables As New Label With {.Dock = DockStyle.Top, .Height = 22, .Text = "Variables", .TextAlign = ContentAlignment.MiddleLeft}
	Private ctrPanelVariables As New Panel With {.Dock = DockStyle.Right, .Width = 200}
	''' <summary>
	''' The list box items are added in this list's order, so a list box index is also an index into
	''' _Variables; InsertaVariable depends on that match.
	''' </summary>
	Dim _Variables As New List(Of Variable)

	''' <summary>
	''' Docking is laid out from the last control in a Controls collection backwards, so the panel,
	''' added last, takes its 200-pixel strip on the right before ctrMensaje fills the rest; in the
	''' same way the title takes its 22 pixels at the top before the list fills the panel.
	''' </summary>
	Public Sub New()
		ctrPanelVariables.Controls.Add(ctrListadoVariables)
		ctrPanelVariables.Controls.Add(ctrTítuloVariables)
		Me.Controls.Add(ctrMensaje)
		Me.Controls.Add(ctrPanelVariables)
	End Sub

	Public Property ColorScheme As DevComponents.DotNetBar.TabColorScheme
	Public Property Style As DevComponents.DotNetBar.eTabStripStyle
	Public Property SymbolsColor As Color

	Public Property ItemsBackColor As Color
		Get
			Return ctrListadoVariables.BackColor
		End Get
		Set(value As Color)
			ctrListadoVariables.BackColor = value
		End Set
	End Property

	Public Property ItemsForeColor As Color
		Get
			Return ctrListadoVariables.ForeColor
		End Get
		Set(value As Color)
			ctrListadoVariables.ForeColor = value
		End Set
	End Property

	Public Property LabelsGroupBackColor As Color
		Get
			Return ctrTítuloVariables.BackColor
		End Get
		Set(value As Color)
			ctrTítuloVariables.BackColor = value
		End Set
	End Property

	Public Property LabelsGroupForeColor As Color
		Get
			Return ctrTítuloVariables.ForeColor
		End Get
		Set(value As Color)
			ctrTítuloVariables.ForeColor = value
		End Set
	End Property

	Public Property ShowVariablesPanel As Boolean
		Get
			Return ctrPanelVariables.Visible
		End Get
		Set(value As Boolean)
			ctrPanelVariables.Visible = value
		End Set
	End Property

	Public Property MaxLength As Integer
		Get
			Return ctrMensaje.MaxLength
		End Get
		Set(value As Integer)
			ctrMensaje.MaxLength = value
		End Set
	End Property

	Public Property RichTextBoxBackColor As Color
		Get
			Return ctrMensaje.BackColor
		End Get
		Set(value As Color)
			ctrMensaje.BackColor = value
		End Set
	End Property

	Public Property RichTextBoxForeColor As Color
		Get
			Return ctrMensaje.ForeColor
		End Get
		Set(value As Color)
			ctrMensaje.ForeColor = value
		End Set
	End Property

	''' <summary>The form reads ReadOnly, Text and MaxLength of the sender of Changed/GotFocus (late-bound) as of a text box.</summary>
	Public Property [ReadOnly] As Boolean
		Get
			Return ctrMensaje.ReadOnly
		End Get
		Set(value As Boolean)
			ctrMensaje.ReadOnly = value
		End Set
	End Property

	''' <summary>
	''' Text and TextoWhatsApp read and write the same RichTextBox text, so setting either one
	''' raises Changed.
	''' </summary>
	Public Overrides Property Text As String
		Get
			Return ctrMensaje.Text
		End Get
		Set(value As String)
			ctrMensaje.Text = value
		End Set
	End Property

	''' <summary>The message text of the template (with its variable fields).</summary>
	Public Property TextoWhatsApp As String
		Get
			Return ctrMensaje.Text
		End Get
		Set(value As String)
			ctrMensaje.Text = value
		End Set
	End Property

	''' <summary>
	''' Keeps a reference to the caller's list, not a copy. The list box is cleared before the
	''' Nothing check, so passing Nothing leaves it empty, and GetTextoDemostrativo then returns the
	''' message unchanged.
	''' </summary>
	Public Sub InicializaVariables(ByVal Variables As List(Of Variable))
		_Variables = Variables
		ctrListadoVariables.Items.Clear()
		If Variables Is Nothing Then Exit Sub
		For Each Variable In Variables
			ctrListadoVariables.Items.Add(Variable.Texto)
		Next
	End Sub

	''' <summary>The message with every variable field replaced by its example (the test message).</summary>
	Public Function GetTextoDemostrativo() As String
		Dim txt As String = ctrMensaje.Text
		If Not _Variables Is Nothing Then
			For Each Variable In _Variables
				' Replacements run in list order and match ordinally and case-sensitively: "Hola
				' {Nombre}" with Campo "{Nombre}" and Ejemplo "Ana" gives "Hola Ana". A variable
				' whose Campo or Ejemplo is empty is skipped.
				If Variable.Campo <> "" AndAlso Variable.Ejemplo <> "" Then txt = txt.Replace(Variable.Campo, Variable.Ejemplo)
			Next
		End If
		Return txt
	End Function

	Private Sub InsertaVariable()
		If ctrListadoVariables.SelectedIndex < 0 OrElse _Variables Is Nothing Then Exit Sub
		' SelectedText replaces the selected text, or inserts at the caret when nothing is
		' selected; focus then returns to the message so typing continues right after the inserted
		' field.
		ctrMensaje.SelectedText = _Variables(ctrListadoVariables.SelectedIndex).Campo
		ctrMensaje.Focus()
	End Sub

	Private Sub ctrListadoVariables_DoubleClick(sender As Object, e As EventArgs) Handles ctrListadoVariables.DoubleClick
		InsertaVariable()
	End Sub

	Private Sub ctrListadoVariables_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrListadoVariables.KeyDown
		If e.KeyCode = Keys.Enter Then InsertaVariable()
	End Sub

	Private Sub ctrMensaje_GotFocus(sender As Object, e As EventArgs) Handles ctrMensaje.GotFocus
		RaiseEvent WhatsAppEditorGotFocus(Me, e)
	End Sub

	Private Sub ctrMensaje_LostFocus(sender As Object, e As EventArgs) Handles ctrMensaje.LostFocus
		RaiseEvent WhatsAppEditorLostFocus(Me, e)
	End Sub

	Private Sub ctrMensaje_TextChanged(sender As Object, e As EventArgs) Handles ctrMensaje.TextChanged
		RaiseEvent Changed(Me)
	End Sub

End Class
End Namespace
