' Shows search results as a modal popup anchored to a caller's control and hands back the row the
' user picks. MostrarResultados binds a DataTable or an IList to ctrListado, sets the status text
' and the enabled state, picks the column display members and widths, sizes the window from the
' row count, places it below or above the parent control and then blocks in ShowDialog.
' Double-click and Enter both run through ctrListado_KeyDown into ctrSeleccionar_Click, which
' stores the selected value in Objeto and closes with OK. ctrCerrar clears Objeto and cancels, so
' callers read Objeto after MostrarResultados returns.
Namespace Templates
Public Class SearchResultForm

    ''' <summary>
    ''' Holds the chosen value after the dialog closes. If OK is pressed with no node selected, it
    ''' keeps whatever value it already had.
    ''' </summary>
    Public Objeto As Object = Nothing
    ''' <summary>
    ''' Raised from the Shown handler once the list has focus and the wait cursor is cleared.
    ''' </summary>
    Public Event EsperandoSelección(ByVal sender As Object)

    Private Sub ctrSeleccionar_Click(sender As Object, e As EventArgs) Handles ctrSeleccionar.Click

        If Not ctrListado.SelectedNode Is Nothing Then
            Objeto = ctrListado.SelectedValue
        End If
        ' Setting DialogResult closes the modal dialog, and this happens even when no node is
        ' selected.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub ctrCerrar_Click(sender As Object, e As EventArgs) Handles ctrCerrar.Click

        Objeto = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        If ctrListado.Enabled Then

            ' The empty-result branch clears the columns and disables the list, so this
            ' preselection of the first node only runs for bound data.
            If ctrListado.Columns.Count > 0 Then ctrListado.SelectedNode = ctrListado.Nodes.Item(0)
            ctrListado.Focus()

        End If

        Me.UseWaitCursor = False

        RaiseEvent EsperandoSelección(Me)

    End Sub

    Private Sub ctrListado_NodeDoubleClick(sender As Object, e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListado.NodeDoubleClick

        ' Double-click goes through the Enter path so the same checks apply: a selected node must
        ' exist and the select button must be enabled.
        ctrListado_KeyDown(sender, New KeyEventArgs(Keys.Enter))

    End Sub

    Private Sub ctrListado_KeyDown(ByVal sender As Object,
                                   ByVal e As KeyEventArgs) Handles ctrListado.KeyDown

        If Not ctrListado.SelectedNode Is Nothing AndAlso
           ctrSeleccionar.Enabled = True AndAlso
           e.KeyCode = Keys.Enter Then

            ' Marks the key as consumed so Enter is not processed again after the selection has
            ' closed the form.
            e.Handled = True
            e.SuppressKeyPress = True

            ctrSeleccionar_Click(ctrSeleccionar, EventArgs.Empty)

        End If

    End Sub

    ''' <summary>
    ''' Overload for a DataTable. ParentControl must sit inside a container, because its Parent is
    ''' used for the screen position. The call blocks until the popup closes.
    ''' </summary>
    Public Sub MostrarResultados(ByVal Datos As DataTable,
                                 ByVal NombreColumnas() As String,
                                 ByVal AnchoColumnas() As Integer,
                                 ByVal ParentControl As Control,
                                 Optional ByVal AnchoVentana As Integer = 400,
                                 Optional ByVal MaxRowsToShow As Integer = 10)

        Me.UseWaitCursor = True

        ' Binding comes first so that ctrListado has columns by the time the widths are applied
        ' below.
        ctrListado.DataSource = Datos

        ' With no rows, the list gets one placeholder node, loses its columns and is disabled, and
        ' the select button is turned off, so only closing remains possible.
        If Datos Is Nothing OrElse Datos.Rows.Count = 0 Then

            ctrListado.DataSource = Nothing
            ctrListado.Columns.Clear()
            ctrListado.Enabled = False

            ctrListado.Nodes.Add(New DevComponents.AdvTree.Node("No se han localizado registros."))
            ctrStatusBar.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.None
            ctrStatusBarMessage.Text = "<b>0</b> registros recuperados"

            ctrSeleccionar.Enabled = False

            ' Height is 1.5 node heights plus the status bar; a 20 px node and a 22 px bar give
            ' 20*1.5+22 = 52.
            Me.Size = New Size(AnchoVentana, ctrListado.NodeStyle.Size.Height * 1.5 + ctrStatusBar.Height)

        ElseIf Datos.Rows.Count = 1 Then

            ctrListado.Enabled = True
            ctrStatusBarMessage.Text = "<b>1</b> registro recuperados"

            ctrSeleccionar.Enabled = True

            Me.Size = New Size(AnchoVentana, ctrListado.NodeStyle.Size.Height * 1.5 + ctrStatusBar.Height)

        ElseIf Datos.Rows.Count > MaxRowsToShow Then

                ' Above MaxRowsToShow the height is capped; with a 20 px node, 10 rows and a 22 px
                ' bar it is 20*10*1.2+22 = 262 whatever the row count.
                ctrListado.Enabled = True
                ctrStatusBarMessage.Text = "<b>" & Datos.Rows.Count & "</b> registros localizados..."

                ctrSeleccionar.Enabled = True

                Me.Size = New Size(AnchoVentana, ctrListado.NodeStyle.Size.Height * MaxRowsToShow * 1.2 + ctrStatusBar.Height)

            Else

                ctrListado.Enabled = True
                ctrStatusBarMessage.Text = Datos.Rows.Count & " registros recuperados"

                ctrSeleccionar.Enabled = True

                ' Height grows with the rows; 5 rows of 20 px plus a 22 px bar give 20*5*1.25+22 =
                ' 147.
                Me.Size = New Size(AnchoVentana, ctrListado.NodeStyle.Size.Height * Datos.Rows.Count * 1.25 + ctrStatusBar.Height)

            End If

        ' Column names are joined with commas, so {"A","B"} becomes "A,B".
        If Not NombreColumnas Is Nothing AndAlso NombreColumnas.Length > 0 AndAlso Not Datos Is Nothing AndAlso Datos.Rows.Count > 0 Then

            Dim DisplayMembers As String = ""

            For Each ColName As String In NombreColumnas

                DisplayMembers &= IIf(DisplayMembers = "", ColName, "," & ColName)

            Next

            ctrListado.DisplayMembers = DisplayMembers

        End If

        ' Widths are applied to the first columns only when there are no more widths than columns;
        ' any remaining columns keep their current width.
        If Not AnchoColumnas Is Nothing AndAlso AnchoColumnas.Length <= ctrListado.Columns.Count AndAlso Not Datos Is Nothing AndAlso Datos.Rows.Count > 0 Then

            For I As Integer = 0 To AnchoColumnas.Length - 1

                ctrListado.Columns.Item(I).Width.Absolute = AnchoColumnas(I)

            Next

        End If

        Dim X As Integer = 0
        Dim Y As Integer = 0

        ' Converts the parent control's location, which is relative to its container, into screen
        ' coordinates.
        Dim PosicionControlPadre As Point = ParentControl.Parent.PointToScreen(ParentControl.Location)

        ' If the popup would pass the right edge of the primary screen's working area, its right
        ' edge is aligned with the parent's right edge. With the parent at X=1500, width 200, a
        ' 400 px form and a 1800 px screen: 1900 > 1800, so X = 1500+200-400 = 1300.
        If PosicionControlPadre.X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then

            X = PosicionControlPadre.X + ParentControl.Width - Me.Width

        Else

            X = PosicionControlPadre.X

        End If

        ' Placed 1 px below the parent, or 1 px above it when it would pass the bottom of the
        ' working area.
        If PosicionControlPadre.Y + ParentControl.Height + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then

            Y = PosicionControlPadre.Y - Me.Height - 1

        Else

            Y = PosicionControlPadre.Y + ParentControl.Height + 1

        End If

        Me.Location = New Point(X, Y)

        ' Owned by the parent's form. The call returns when a handler sets DialogResult.
        Me.ShowDialog(ParentControl.FindForm)

    End Sub

    ''' <summary>
    ''' Overload for an IList that follows the same steps as the DataTable version, using Count
    ''' instead of Rows.Count.
    ''' </summary>
    Public Sub MostrarResultados(ByVal Datos As IList,
                                 ByVal NombreColumnas() As String,
                                 ByVal AnchoColumnas() As Integer,
                                 ByVal ParentControl As Control,
                                 Optional ByVal AnchoVentana As Integer = 400,
                                 Optional ByVal MaxRowsToShow As Integer = 10)

        Me.UseWaitCursor = True

        ctrListado.DataSource = Datos

        ' An empty or missing list is shown with a placeholder node and a disabled select button,
        ' as in the DataTable overload.
        If Datos Is Nothing OrElse Datos.Count = 0 Then

            ctrListado.DataSource = Nothing
            ctrListado.Columns.Clear()
            ctrListado.Enabled = False

            ctrListado.Nodes.Add(New DevComponents.AdvTree.Node("No se han localizado registros."))
            ctrStatusBar.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.None
            ctrStatusBarMessage.Text = "<b>0</b> registros recuperados"

            ctrSeleccionar.Enabled = False

            Me.Size = New Size(AnchoVentana, ctrListado.NodeStyle.Size.Height * 1.5 + ctrStatusBar.Height)

        ElseIf Datos.Count = 1 Then

            ctrListado.Enabled = True
            ctrStatusBarMessage.Text = "<b>1</b> registro recuperados"

            ctrSeleccionar.Enabled = True

            Me.Size = New Size(AnchoVentana, ctrListado.NodeStyle.Size.Height * 1.5 + ctrStatusBar.Height)

        ElseIf Datos.Count > MaxRowsToShow Then

            ctrListado.Enabled = True
            ctrStatusBarMessage.Text = "<b>" & Datos.Count & "</b> registros localizados..."

            ctrSeleccionar.Enabled = True

            Me.Size = New Size(AnchoVentana, ctrListado.NodeStyle.Size.Height * MaxRowsToShow * 1.2 + ctrStatusBar.Height)

        Else

            ctrListado.Enabled = True
                ctrStatusBarMessage.Text = Datos.Count & " registros recuperados"

                ctrSeleccionar.Enabled = True

            Me.Size = New Size(AnchoVentana, ctrListado.NodeStyle.Size.Height * Datos.Count * 1.25 + ctrStatusBar.Height)

        End If

        If Not NombreColumnas Is Nothing AndAlso NombreColumnas.Length > 0 AndAlso Not Datos Is Nothing AndAlso Datos.Count > 0 Then

            Dim DisplayMembers As String = ""

            For Each ColName As String In NombreColumnas

                DisplayMembers &= IIf(DisplayMembers = "", ColName, "," & ColName)

            Next

            ctrListado.DisplayMembers = DisplayMembers

        End If

        ' Widths are applied only after the binding has produced columns; an empty list skips this
        ' step.
        If Not AnchoColumnas Is Nothing AndAlso AnchoColumnas.Length <= ctrListado.Columns.Count AndAlso Not Datos Is Nothing AndAlso Datos.Count > 0 Then

            For I As Integer = 0 To AnchoColumnas.Length - 1

                ctrListado.Columns.Item(I).Width.Absolute = AnchoColumnas(I)

            Next

        End If

        Dim X As Integer = 0
        Dim Y As Integer = 0

        ' Needs ParentControl.Parent, just as the DataTable overload does.
        Dim PosicionControlPadre As Point = ParentControl.Parent.PointToScreen(ParentControl.Location)

        If PosicionControlPadre.X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then

            X = PosicionControlPadre.X + ParentControl.Width - Me.Width

        Else

            X = PosicionControlPadre.X

        End If

        If PosicionControlPadre.Y + ParentControl.Height + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then

            Y = PosicionControlPadre.Y - Me.Height - 1

        Else

            Y = PosicionControlPadre.Y + ParentControl.Height + 1

        End If

        Me.Location = New Point(X, Y)

        Me.ShowDialog(ParentControl.FindForm)

    End Sub

End Class
End Namespace
