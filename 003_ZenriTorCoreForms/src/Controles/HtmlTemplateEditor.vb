' A Windows Forms user control for editing an HTML template, with a code editor, a browser preview
' tab and side lists of variables and formulas that can be inserted at the caret. The caller
' supplies variables through InicializaVariables, and the formula list is filled on the first
' paint outside design mode. Toolbar buttons and the colour picker wrap the current selection in
' tags, and a double-click or Enter on a list node inserts that node's Campo. Opening the preview
' tab replaces each variable's Campo with its Ejemplo, runs ReplaceFórmulas and shows the result.
' F2 to F5 switch tabs, and editor edits and focus changes are raised as events.
Imports ZenriTor.Core.Forms.Funciones.HtmlTemplate
Imports ZenriTor.Core.Forms.Funciones
Imports ZenriTor.Core.Funciones

Namespace Controles
<System.Drawing.ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\HTMLEditor.bmp")>
Public Class HtmlTemplateEditor


#Region "OVERRIDE"

	'Paint
	Dim _Pintado As Boolean = False
	Private Sub Me_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
		If _Pintado = False Then
			If Not Me.DesignMode Then
				_Pintado = True
				InicializaFórmulas()
			End If
		End If
	End Sub

#End Region

#Region "ATRIBUTOS INTERNOS"

	''' <summary>
	''' Raised on every text change in the editor, including assignments through TextoHtml.
	''' </summary>
	Public Event Changed(ByVal sender As Object)

	''' <summary>
	''' The sender passed on is the inner editor, not this control.
	''' </summary>
	Public Shadows Event HtmlEditorGotFocus(ByVal sender As Object, ByVal e As EventArgs)

	Public Shadows Event HtmlEditorLostFocus(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "ATRIBUTOS DE USUARIO"

	'Variables
	Dim _ItemsForeColor As Color = Color.FromKnownColor(KnownColor.ControlText)
	''' <summary>
	''' InicializaVariables replaces this reference with the caller's list without copying it. The
	''' preview reads it every time that tab opens.
	''' </summary>
	Dim _Variables As New List(Of Variable)

#End Region

#Region "PROPIEDADES PÚBLICAS"

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el esquema de colores de los tabuladores del control.")>
	Public Property ColorScheme As DevComponents.DotNetBar.TabColorScheme
		Get
			' The getter reads only the main tab strip, while the setter applies the scheme to
			' both strips.
			Return ctrTabControl.ColorScheme
		End Get
		Set(value As DevComponents.DotNetBar.TabColorScheme)
			ctrTabControl.ColorScheme = value
			ctrTabControlVariables.ColorScheme = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el color de fondo de los items.")>
	Public Property ItemsBackColor As Color
		Get
			Return ctrListadoVariables.BackgroundStyle.BackColor
		End Get
		Set(value As Color)
			ctrListadoVariables.BackgroundStyle.BackColor = value
			ctrListadoFórmulas.BackgroundStyle.BackColor = value
		End Set
	End Property


	''' <summary>
	''' Existing nodes keep their colour; a new value affects only lists built after it is set.
	''' </summary>
	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el color de la fuente de los items.")>
	Public Property ItemsForeColor As Color
		Get
			Return _ItemsForeColor
		End Get
		Set(value As Color)
			_ItemsForeColor = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el color de fondo de las etiquetas de grupo.")>
	Public Property LabelsGroupBackColor As Color
		Get
			Return ctrTítuloVariables.BackColor
		End Get
		Set(value As Color)
			ctrTítuloVariables.BackColor = value
			ctrTítuloFórmulas.BackColor = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el color de la fuente de las etiquetas de grupo.")>
	Public Property LabelsGroupForeColor As Color
		Get
			Return ctrTítuloVariables.ForeColor
		End Get
		Set(value As Color)
			ctrTítuloVariables.ForeColor = value
			ctrTítuloFórmulas.ForeColor = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Especifica si debe mostrarse el panel de las variables y fórmulas.")>
	Public Property ShowVariablesPanel As Boolean
		Get
			Return ctrTabControlVariables.Visible
		End Get
		Set(value As Boolean)
			ctrTabControlVariables.Visible = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el color de los símbolos.")>
	Public Property SymbolsColor As Color
		Get
			' Only the bold button is read; the setter colours all five toolbar items.
			Return ctrEstiloNegritas.SymbolColor
		End Get
		Set(value As Color)
			ctrEstiloNegritas.SymbolColor = value
			ctrEstiloItálica.SymbolColor = value
			ctrEstiloSubrayado.SymbolColor = value
			ctrTabla.SymbolColor = value
			ctrColor.SymbolColor = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el estilo de los tabuladores")>
	Public Property Style As DevComponents.DotNetBar.eTabStripStyle
		Get
			Return ctrTabControl.Style
		End Get
		Set(value As DevComponents.DotNetBar.eTabStripStyle)
			ctrTabControl.Style = value
			ctrTabControlVariables.Style = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el texto html del control.")>
	Public Property TextoHtml As String
		Get
			Return ctrCódigo.Text
		End Get
		Set(value As String)
			' An empty or Nothing value becomes a default font block with two blank lines, so
			' assigning "" makes the getter return that block, not "".
			If value = "" Then value = "<font face='verdana' size='2'>" & vbCrLf & vbCrLf & "</font>"
			ctrCódigo.Text = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el tamaño máximo del contenido del código.")>
	Public Property MaxLength As Integer
		Get
			Return ctrCódigo.MaxLength
		End Get
		Set(value As Integer)
			ctrCódigo.MaxLength = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el color del fondo del richtextbox.")>
	Public Property RichTextBoxBackColor As Color
		Get
			Return ctrCódigo.BackColorRichTextBox
		End Get
		Set(value As Color)
			ctrCódigo.BackColorRichTextBox = value
		End Set
	End Property

	<ComponentModel.Category("ZenriTor")>
	<ComponentModel.Description("Devuelve o establece el color de la fuente del richtextbox.")>
	Public Property RichTextBoxForeColor As Color
		Get
			Return ctrCódigo.ForeColor
		End Get
		Set(value As Color)
			ctrCódigo.ForeColor = value
		End Set
	End Property

#End Region

#Region "MÉTODOS PÚBLICOS"

	''' <summary>
	''' Rebuilds the variable list from scratch. Each node stores its Variable in Tag, which the
	''' insertion handler reads to get Campo. Its icon is tinted with Imágenes.ChangeColor using the
	''' current ItemsForeColor.
	''' </summary>
	Public Sub InicializaVariables(ByVal Variables As List(Of Variable))
		_Variables = Variables
		ctrListadoVariables.Nodes.Clear()
		For Each Variable In _Variables
			Dim VNodo As New DevComponents.AdvTree.Node(Variable.Texto)
			VNodo.Image = Imágenes.ChangeColor(My.Resources.SymbolEtiqueta_16, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ItemsForeColor, True)
			VNodo.Style = New DevComponents.DotNetBar.ElementStyle With {.TextColor = ItemsForeColor}
			VNodo.Tooltip = Variable.Descripción
			VNodo.Tag = Variable
			ctrListadoVariables.Nodes.Add(VNodo)
		Next
	End Sub

#End Region

#Region "MÉTODOS PRIVADOS"

	''' <summary>
	''' Builds the formula nodes the same way as InicializaVariables, using the items from
	''' GetFórmulas. It runs from Me_Paint, guarded by _Pintado.
	''' </summary>
	Private Sub InicializaFórmulas()
		ctrListadoFórmulas.Nodes.Clear()
		For Each Variable In GetFórmulas()
			Dim VNodo As New DevComponents.AdvTree.Node(Variable.Texto)
			VNodo.Image = Imágenes.ChangeColor(My.Resources.SymbolFórmula_16, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ItemsForeColor, True)
			VNodo.Style = New DevComponents.DotNetBar.ElementStyle With {.TextColor = ItemsForeColor}
			VNodo.Tooltip = Variable.Descripción
			VNodo.Tag = Variable
			ctrListadoFórmulas.Nodes.Add(VNodo)
		Next
	End Sub

#End Region

#Region "SUCESOS"

	''' <summary>
	''' Runs before the focused child handles the key, and returning True consumes it. keyData
	''' carries modifiers, so Shift+F2 reaches the base case. F4 and F5 are consumed even when the
	''' code tab is not selected, and then do nothing.
	''' </summary>
	Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
		Select Case keyData

			Case Keys.F2
				ctrTabControl.SelectedTab = ctrTabItemCódigo
				Return True

			Case Keys.F3
				ctrTabControl.SelectedTab = ctrTabItemVistaPreliminar
				Return True

			Case Keys.F4
				If ctrTabControl.SelectedTab Is ctrTabItemCódigo Then
					ctrTabControlVariables.SelectedTab = ctrTabItemVariables
				End If
				Return True

			Case Keys.F5
				If ctrTabControl.SelectedTab Is ctrTabItemCódigo Then
					ctrTabControlVariables.SelectedTab = ctrTabItemFórmulas
				End If
				Return True
			Case Else

				Return MyBase.ProcessCmdKey(msg, keyData)
		End Select
	End Function

	Private Sub ctrCódigo_GotFocus(sender As Object, e As EventArgs) Handles ctrCódigo.GotFocus
		RaiseEvent HtmlEditorGotFocus(sender, e)
	End Sub

	Private Sub ctrCódigo_LostFocus(sender As Object, e As EventArgs) Handles ctrCódigo.LostFocus
		RaiseEvent HtmlEditorLostFocus(sender, e)
	End Sub

	Private Sub ctrCódigo_TextChanged(sender As Object, e As EventArgs) Handles ctrCódigo.TextChanged
		RaiseEvent Changed(Me)
	End Sub

	''' <summary>
	''' Shared by both lists. The Campo replaces the current selection, or goes in at the caret, and
	''' focus returns to the editor. The cast relies on each node's Tag holding a Variable, as both
	''' builders set it.
	''' </summary>
	Private Sub ctrListado_NodeDoubleClick(sender As Object, e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListadoVariables.NodeDoubleClick, ctrListadoFórmulas.NodeDoubleClick
		If Not e.Node Is Nothing Then
			ctrCódigo.SelectedText = DirectCast(e.Node.Tag, Variable).Campo
			ctrCódigo.Focus()
		End If
	End Sub

	''' <summary>
	''' Enter reuses the double-click handler through a synthetic left-click argument built from the
	''' selected node.
	''' </summary>
	Private Sub ctrListado_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrListadoVariables.KeyDown, ctrListadoFórmulas.KeyDown
		If e.KeyCode = Keys.Enter Then
			Select Case True
				Case sender Is ctrListadoVariables
					If Not ctrListadoVariables.SelectedNode Is Nothing Then
						ctrListado_NodeDoubleClick(ctrListadoVariables, New DevComponents.AdvTree.TreeNodeMouseEventArgs(ctrListadoVariables.SelectedNode, MouseButtons.Left, 1, 0, 0, 0))
					End If
				Case sender Is ctrListadoFórmulas
					If Not ctrListadoFórmulas.SelectedNode Is Nothing Then
						ctrListado_NodeDoubleClick(ctrListadoFórmulas, New DevComponents.AdvTree.TreeNodeMouseEventArgs(ctrListadoFórmulas.SelectedNode, MouseButtons.Left, 1, 0, 0, 0))
					End If
			End Select
		End If
	End Sub

	''' <summary>
	''' The formatting cases wrap the selected text, so an empty selection leaves an empty tag pair
	''' at the caret. The table case replaces the selection with a fixed two-column template. Any
	''' other toolbar item does nothing.
	''' </summary>
	Private Sub ctrToolBar_ItemClick(sender As Object, e As EventArgs) Handles ctrToolBar.ItemClick
		Dim html As String = ""
		Select Case True
			Case sender Is ctrEstiloNegritas
				html = "<strong>" & ctrCódigo.SelectedText & "</strong>"
				ctrCódigo.SelectedText = html
				ctrCódigo.Focus()
			Case sender Is ctrEstiloItálica
				html = "<em>" & ctrCódigo.SelectedText & "</em>"
				ctrCódigo.SelectedText = html
				ctrCódigo.Focus()
			Case sender Is ctrEstiloSubrayado
				html = "<u>" & ctrCódigo.SelectedText & "</u>"
				ctrCódigo.SelectedText = html
				ctrCódigo.Focus()
			Case sender Is ctrTabla
				html = "Título de la tabla:<p>" & vbCrLf &
				"<table border='0' cellspacing='0' cellpadding='0' width='100%'>" & vbCrLf &
				"<tr>" & vbCrLf &
				"<td width='40%'><font face='verdana' size='2'>Propiedad</font></td>" & vbCrLf &
				"<td width='60%'><font face='verdana' size='2'>Valor</font></td>" & vbCrLf &
				"</tr>" & vbCrLf &
				"</table>"
				ctrCódigo.SelectedText = html
				ctrCódigo.Focus()
		End Select
	End Sub

	Private Sub ctrColor_SelectedColorChanged(sender As Object, e As EventArgs) Handles ctrColor.SelectedColorChanged
		Dim html As String = ""
		' ColorTranslator.ToHtml gives a name for known colours and hex otherwise, for example
		' FromArgb(18, 52, 86) becomes "#123456".
		html = "<font color=" & Chr(34) & ColorTranslator.ToHtml(ctrColor.SelectedColor) & Chr(34) & ">" & ctrCódigo.SelectedText & "</font>"
		ctrCódigo.SelectedText = html
		ctrCódigo.Focus()
	End Sub

	''' <summary>
	''' Handles both tab strips, so each case is matched on the tab being opened, not on the sender.
	''' </summary>
	Private Sub ctrTabControl_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged, ctrTabControlVariables.SelectedTabChanged
		sender.Refresh()
		Select Case True
			Case e.NewTab Is ctrTabItemCódigo
				ctrCódigo.Focus()
			Case e.NewTab Is ctrTabItemVistaPreliminar
				' Works on a copy, so the editor text is never changed. Variables are applied in
				' list order, and each Replace changes every occurrence. For example, with Campo
				' "[Cliente]" and Ejemplo "Demo SA", every "[Cliente]" is shown as "Demo SA".
				' Entries with an empty Campo or Ejemplo are skipped, and formulas are replaced
				' afterwards.
				If Not _Variables Is Nothing Then
					Me.UseWaitCursor = True
					Dim txt As String = ctrCódigo.Text
					For Each Variable As Variable In _Variables
						If Variable.Campo <> "" AndAlso Variable.Ejemplo <> "" Then
							txt = txt.Replace(Variable.Campo, Variable.Ejemplo)
						End If
					Next
					txt = ReplaceFórmulas(txt)
					ctrVistaPreliminar.DocumentText = txt
					Me.UseWaitCursor = False
				End If
			Case e.NewTab Is ctrTabItemVariables
				' When no node is selected, the first one is selected so that Enter can insert at
				' once.
				If ctrListadoVariables.Nodes.Count > 0 AndAlso ctrListadoVariables.SelectedNode Is Nothing Then ctrListadoVariables.SelectedNode = ctrListadoVariables.Nodes(0)
				ctrListadoVariables.Focus()
			Case e.NewTab Is ctrTabItemFórmulas
				If ctrListadoFórmulas.Nodes.Count > 0 AndAlso ctrListadoFórmulas.SelectedNode Is Nothing Then ctrListadoFórmulas.SelectedNode = ctrListadoFórmulas.Nodes(0)
				ctrListadoFórmulas.Focus()
		End Select
	End Sub

#End Region

End Class
End Namespace
