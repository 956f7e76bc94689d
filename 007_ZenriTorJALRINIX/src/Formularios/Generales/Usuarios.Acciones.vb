' Lets an administrator view and edit one user's permissions on a catalog form.
' ArmaEstructuraAccionesSistemaTreeView turns the application menu into flat rows in tvwAcciones,
' with optional add/edit/delete check cells per row. The rows' checks record allowed actions.
' Selecting a row fills tvwAccionesEspeciales with that application's special actions, and the
' AccionesDenegadas list records which of them are denied. CambiaFormularioAcción switches the
' form between reset, search, edit and load modes and fills the controls from objRegistro.
' CargaAccionesEnvolventes repeats the load's permission part for any record passed in.
#Region " Imports "

Imports System.ServiceModel
Imports DevComponents.AdvTree
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.FElectronica.Database.Empresa
Imports ZenriTor.Core.FElectronica.Estructuras.CFDI
Imports ZenriTor.Core.FElectronica.Auxiliares.CFDI
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Database

#End Region

Namespace Formularios.Generales

    Partial Public Class Usuarios
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Formulario: Base de datos "

#If False Then ' Usuarios (007): objRegistro repite el de Usuarios.Formulario.vb (se construye una copia: la de .Formulario)
		Public Overridable Property objRegistro As ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro
#End If

#End Region

#Region " Formulario: Inicialización "

		''' <summary>
		''' Holds the tags of denied special actions for the whole user, not just the selected row,
		''' so the same tag listed under two applications is one entry. A special-action node shows
		''' checked exactly when its tag is absent here. It is replaced on reset, on load and in
		''' CargaAccionesEnvolventes, and is also created lazily on first row selection.
		''' </summary>
		Private AccionesDenegadas As List(Of String)

#End Region

#Region " Formulario: Métodos de inicialización "

        ''' <summary>
        ''' Walks a menu button's sub-items depth-first and adds one row per known, visible
        ''' application to tvwAcciones, with nivel as the nesting depth used for indentation. Rows are
        ''' added flat, in menu order; nesting is shown only by the text prefix.
        ''' </summary>
        Private Sub ArmaEstructuraAccionesSistemaTreeView(ByVal botónMenú As DevComponents.DotNetBar.ButtonItem, ByVal nivel As Integer)

            ' Recursion depth gives the indent level. For example, a top-level sub-item is built
            ' at nivel 0, its children at 1, and their children at 2.
            For Each obj As DevComponents.DotNetBar.ButtonItem In botónMenú.SubItems

                ' Items with blank text or a tag starting with the category prefix are skipped
                ' entirely, their children included, so categories never become rows.
                If obj.Text <> My.Resources.Cadenas.Cadena_Vacía AndAlso Not CType(obj, DevComponents.DotNetBar.BaseItem).Tag.ToString.StartsWith(My.Resources.Cadenas.NP_CATEGORÍA) Then

                    Dim objApp As ZenriTor.JALRINIX.Módulos.Aplicaciones.Aplicación = Nothing
                    ' Only tags registered in the global application dictionary can produce a row.
                    ' Unknown tags leave objApp as Nothing.
                    If ZenriTor.JALRINIX.Módulos.VariablesGlobales.Aplicaciones.ContainsKey(CType(obj, DevComponents.DotNetBar.BaseItem).Tag) Then objApp = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Aplicaciones.Item(CType(obj, DevComponents.DotNetBar.BaseItem).Tag)
                    If Not objApp Is Nothing AndAlso objApp.Visible Then

                        ' PadLeft pads the Tab resource on the left to a total width of nivel * 4, so
                        ' each level gets a longer prefix. At nivel = 0 the resource is used
                        ' unchanged.
                        Dim oNode As New DevComponents.AdvTree.Node(My.Resources.Cadenas.Tab.PadLeft(nivel * 4) & obj.Text.Replace(My.Resources.Cadenas.Footer, My.Resources.Cadenas.Cadena_Vacía))
                        ' Column 0 is the view permission, shown through the node's own check box.
                        oNode.CheckBoxVisible = True
                        ' Each extra column shows a check box only if the application supports
                        ' that action. Later loops test CheckBoxVisible before touching a cell, so
                        ' a hidden column is never set.
                        oNode.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objApp.Acciones.AddNew})
                        oNode.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objApp.Acciones.Edit})
                        oNode.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objApp.Acciones.Delete})
                        ' The row's tag is the application key. Selection and loading use it to
                        ' look the application up again and to read its parameters from the
                        ' record.
                        oNode.Tag = CType(obj, DevComponents.DotNetBar.BaseItem).Tag

                        tvwAcciones.Nodes.Add(oNode)
                    End If

                    ' Recursion runs even when this item produced no row, because it was unknown
                    ' or not visible. Its visible descendants are still listed, indented one level
                    ' deeper than this item.
                    ArmaEstructuraAccionesSistemaTreeView(obj, nivel + 1)
                End If

            Next

        End Sub

#End Region

#Region " Formulario: Eventos de los controles "

        Private Sub tvwAcciones_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

            If e.Button = System.Windows.Forms.MouseButtons.Right Then

                If sender Is tvwAcciones Then

                    ' The context menu opens at the tree's top-left corner in screen coordinates,
                    ' not at the mouse position. The location is converted through the parent
                    ' because Location is relative to it.
                    mnuPropiedades.Popup(tvwAcciones.Parent.PointToScreen(tvwAcciones.Location))

                ElseIf sender Is tvwAccionesEspeciales AndAlso tvwAccionesEspeciales.Nodes.Count > 0 Then

                    ' The special-actions menu is offered only when the selected application has
                    ' at least one special action listed.
                    mnuAA.Popup(tvwAccionesEspeciales.Parent.PointToScreen(tvwAccionesEspeciales.Location))

                End If

            End If

        End Sub

        Private Sub tvwAcciones_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            ' Clearing first means that a selection with no matching application, or no selection
            ' at all, leaves the special-action tree empty.
            tvwAccionesEspeciales.Nodes.Clear()
            If Not tvwAcciones.SelectedNode Is Nothing Then

                Dim objApp As ZenriTor.JALRINIX.Módulos.Aplicaciones.Aplicación = Nothing
                If ZenriTor.JALRINIX.Módulos.VariablesGlobales.Aplicaciones.ContainsKey(tvwAcciones.SelectedNode.Tag) Then objApp = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Aplicaciones.Item(tvwAcciones.SelectedNode.Tag)
                If Not objApp Is Nothing Then

                    For Each Accion In objApp.Acciones.Especiales

                        ' Each entry in Especiales is a tag. Its display title comes from the
                        ' shared description lookup, while the tag itself is kept on the node for
                        ' the denial list.
                        Dim objAcción = ZenriTor.JALRINIX.Módulos.Aplicaciones.GetAcciónEspecialDescripción(Accion)
                        Dim oNode As New DevComponents.AdvTree.Node(objAcción.Título)
                        oNode.CheckBoxVisible = True
                        ' AccionesDenegadas can still be Nothing if a row is selected before any mode change or
                        ' load has created it.
                        If AccionesDenegadas Is Nothing Then AccionesDenegadas = New List(Of String)
                        ' The check is the negation of membership. For example, if
                        ' AccionesDenegadas holds the tag "X", the node for "X" appears unchecked
                        ' and all others appear checked.
                        oNode.Checked = Not AccionesDenegadas.Contains(Accion)
                        oNode.Tag = Accion

                        tvwAccionesEspeciales.Nodes.Add(oNode)
                    Next

                End If

            End If

        End Sub

        Private Sub tvwAccionesEspeciales_CellCheckChanged(ByVal sender As Object, ByVal e As DevComponents.AdvTree.AdvTreeCellEventArgs)

            ' This is set before the Code test, so checks made by code also mark the form as
            ' modified. The mode switches that set check states in code clear the flag again at
            ' their end.
            Modificado = True

            ' Changes raised from code return here and leave AccionesDenegadas untouched. Code that checks nodes
            ' must update AccionesDenegadas itself.
            If e.Action = DevComponents.AdvTree.eTreeAction.Code Then Exit Sub
            If sender Is tvwAccionesEspeciales Then

                ' This acts on the node that owns the cell in the event args. If there is no such
                ' node, nothing is recorded.
                Dim oNode = If(e.Cell Is Nothing, Nothing, e.Cell.Parent)
                If oNode Is Nothing Then Exit Sub

                ' A user check removes the tag from the denial list and an uncheck adds it. The
                ' Contains tests keep the list free of duplicates.
                If oNode.Checked Then

                    If AccionesDenegadas.Contains(oNode.Tag) Then AccionesDenegadas.Remove(oNode.Tag)

                Else

                    If Not AccionesDenegadas.Contains(oNode.Tag) Then AccionesDenegadas.Add(oNode.Tag)

                End If

            End If

        End Sub

#End Region

#Region " Formulario: Acciones de los Controles "

        ''' <summary>
        ''' One handler serves six menu items and picks its action by comparing the sender. The
        ''' first four act on tvwAcciones cells, and the last two act on special actions.
        ''' </summary>
        Private Sub mnuSeleccionarTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs)

            If sender Is mnuSeleccionarTodosPropiedades Then

                For Each oNode As DevComponents.AdvTree.Node In tvwAcciones.Nodes
                    For Each oCell As DevComponents.AdvTree.Cell In oNode.Cells
                        ' Cells without a visible check box are skipped, so select-all never
                        ' grants an action the application does not support.
                        If oCell.CheckBoxVisible Then oCell.Checked = True
                    Next
                Next

            ElseIf sender Is mnuSeleccionarQuitarTodosPropiedades Then

                For Each oNode As DevComponents.AdvTree.Node In tvwAcciones.Nodes
                    For Each oCell As DevComponents.AdvTree.Cell In oNode.Cells
                        If oCell.CheckBoxVisible Then oCell.Checked = False
                    Next
                Next

            ElseIf sender Is mnuSeleccionarPropiedades Then

                ' The single-row commands do nothing when no row is selected.
                If Not tvwAcciones.SelectedNode Is Nothing Then
                    For Each oCell As DevComponents.AdvTree.Cell In tvwAcciones.SelectedNode.Cells
                        If oCell.CheckBoxVisible Then oCell.Checked = True
                    Next
                End If

            ElseIf sender Is mnuQuitarPropiedades Then

                If Not tvwAcciones.SelectedNode Is Nothing Then
                    For Each oCell As DevComponents.AdvTree.Cell In tvwAcciones.SelectedNode.Cells
                        If oCell.CheckBoxVisible Then oCell.Checked = False
                    Next
                End If

            ElseIf sender Is mnuSeleccionarTodosAA Then

                ' AccionesDenegadas is kept in step here by hand, because the check handler ignores changes with
                ' eTreeAction.Code.
                For Each oNode As DevComponents.AdvTree.Node In tvwAccionesEspeciales.Nodes
                    oNode.Checked = True
                    If AccionesDenegadas.Contains(oNode.Tag) Then AccionesDenegadas.Remove(oNode.Tag)
                Next

            ElseIf sender Is mnuSeleccionarQuitarTodosAA Then

                ' The opposite of the branch above: every listed special action is unchecked and
                ' added to the denial list, with no duplicate entries.
                For Each oNode As DevComponents.AdvTree.Node In tvwAccionesEspeciales.Nodes
                    oNode.Checked = False
                    If Not AccionesDenegadas.Contains(oNode.Tag) Then AccionesDenegadas.Add(oNode.Tag)
                Next

            End If

        End Sub

#End Region

#Region " Formulario: Acciones del Formulario "

        ''' <summary>
        ''' Reads the inherited FormularioAcción and sets how the controls are enabled, what they
        ''' hold and the toolbar state for that mode. Each branch ends by setting Modificado to
        ''' False, so control changes made here never count as user edits.
        ''' </summary>
        Private Sub CambiaFormularioAcción()

            Select Case FormularioAcción

                Case CatalogForm.FormularioAcciónEnum.ResetearDatos

                    ArmaMenuHerramientas(False, True, False, False, False, False, False)

                    objRegistro = Nothing
                    ' A fresh empty list means no special action is denied until a record is
                    ' loaded.
                    AccionesDenegadas = New List(Of String)

                    txtCódigo.Enabled = False
                    txtNombre.Enabled = False
                    tvwSucursales.Enabled = False
                    ckeSucursalesTodas.Enabled = False
                    cboSucursalInicial.Enabled = False
                    cboGrupoUsuarios.Enabled = False
                    tvwAcciones.Enabled = False
                    tvwAccionesEspeciales.Enabled = False
                    pnlPassword.Visible = False
                    tabDatos.Enabled = False

                    txtCódigo.Text = My.Resources.Cadenas.Cadena_Vacía
                    txtNombre.Text = My.Resources.Cadenas.Cadena_Vacía

                    For Each oNode As DevComponents.AdvTree.Node In tvwSucursales.Nodes
                        oNode.Checked = False
                    Next
                    ckeSucursalesTodas.Value = False

                    If tvwSucursales.Nodes.Count > 0 Then
                        tvwSucursales.SelectedNode = tvwSucursales.Nodes(0)
                        tvwSucursales.SelectedNode.EnsureVisible()
                    End If

                    For Each oNode As DevComponents.AdvTree.Node In tvwAcciones.Nodes
                        oNode.Checked = False
                        ' The loop starts at 1 because cell 0 is the row's own text and view
                        ' check. Only the add, edit and delete cells are cleared of checks and
                        ' text.
                        For c = 1 To oNode.Cells.Count - 1
                            If oNode.Cells(c).CheckBoxVisible Then oNode.Cells(c).Checked = False
                            oNode.Cells(c).Text = My.Resources.Cadenas.Cadena_Vacía
                        Next
                    Next
                    If cboGrupoUsuarios.Items.Count > 0 Then cboGrupoUsuarios.SelectedIndex = 0

                    If tvwAcciones.Nodes.Count > 0 Then
                        tvwAcciones.SelectedNode = tvwAcciones.Nodes(0)
                        tvwAcciones.SelectedNode.EnsureVisible()
                    End If

                    tvwAccionesEspeciales.Nodes.Clear()

                    ' The code box's text-changed handler is called directly after the fields
                    ' change. The edit mode below passes txtNombre as the sender instead.
                    txtCódigo_TextChanged(txtCódigo, System.EventArgs.Empty)

                    Modificado = False

                Case CatalogForm.FormularioAcciónEnum.BuscarMostrar

                    ' Search is offered only while the database action is Mostrar or Editar.
                    ArmaMenuHerramientas(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Mostrar OrElse DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Editar), False)

                    txtCódigo.Enabled = True
                    txtNombre.Enabled = False
                    tvwSucursales.Enabled = False
                    ckeSucursalesTodas.Enabled = False
                    cboSucursalInicial.Enabled = False
                    cboGrupoUsuarios.Enabled = False
                    tvwAcciones.Enabled = False
                    pnlPassword.Visible = False
                    tabDatos.Enabled = False

                    txtCódigo_TextChanged(txtCódigo, System.EventArgs.Empty)

                    Modificado = False

                Case CatalogForm.FormularioAcciónEnum.MostrarEditar

                    ' Saving is enabled only when CanSave holds and the name is not blank after
                    ' trimming. For example, "  " trims to length 0, so saving stays disabled.
                    ArmaMenuHerramientas(CanSave AndAlso txtNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                    txtCódigo.Enabled = False
                    txtNombre.Enabled = True
                    tvwSucursales.Enabled = True
                    ckeSucursalesTodas.Enabled = True
                    cboSucursalInicial.Enabled = True
                    cboGrupoUsuarios.Enabled = True
                    tvwAcciones.Enabled = True
                    tvwAccionesEspeciales.Enabled = True
                    tabDatos.Enabled = True

                    If Not objRegistro Is Nothing Then
                        Dim cadena As String = objRegistro.GetAcciónParams(ZenriTor.JALRINIX.Módulos.Constantes.AcciónSucursalInicial)
                        ' VB evaluates the comparison left to right as (cadena = empty) = False,
                        ' so the block runs only for a non-empty parameter. The loop then selects
                        ' the first item whose Valor matches, and leaves the selection unchanged
                        ' if none matches.
                        If cadena = My.Resources.Cadenas.Cadena_Vacía = False Then
                            For Each objItem In cboSucursalInicial.Items
                                If objItem.Valor = cadena Then
                                    cboSucursalInicial.SelectedItem = objItem
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    If Not objRegistro Is Nothing Then
                        Dim cadena As String = objRegistro.GetAcciónParams(ZenriTor.JALRINIX.Módulos.Constantes.AcciónGrupoUsuarios)
                        If cadena = My.Resources.Cadenas.Cadena_Vacía = False Then
                            For Each objItem In cboGrupoUsuarios.Items
                                If objItem.Valor = cadena Then
                                    cboGrupoUsuarios.SelectedItem = objItem
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    txtCódigo_TextChanged(txtNombre, System.EventArgs.Empty)

                    Modificado = False

                Case CatalogForm.FormularioAcciónEnum.Cargar

                    ArmaMenuHerramientas(False, True, False, False, False, False, False)

                    txtCódigo.Enabled = False
                    txtNombre.Enabled = False
                    tvwSucursales.Enabled = False
                    ckeSucursalesTodas.Enabled = False
                    cboSucursalInicial.Enabled = False
                    cboGrupoUsuarios.Enabled = False
                    tvwAcciones.Enabled = False
                    tabDatos.Enabled = False

                    ' A non-Nothing objRegistro is required here. Reading .Código through the With
                    ' block on Nothing throws before any control is filled.
                    With objRegistro

                        txtCódigo.Text = .Código
                        txtNombre.Text = .Nombre

                        Dim cadena = .GetAcciónParams(ZenriTor.JALRINIX.Módulos.Constantes.AcciónSucursalesDeAcceso)

                        ' The marker anywhere in the branch parameter selects "all branches". For
                        ' example, a string containing NP_ALL checks every node, while "A,,B" is
                        ' split into "A", "", "B", the empty part is skipped, and the first node
                        ' whose Tag.Valor matches each code is checked.
                        ckeSucursalesTodas.Value = cadena.Contains(ZenriTor.JALRINIX.Módulos.Constantes.NP_ALL)
                        If cadena <> My.Resources.Cadenas.Cadena_Vacía Or ckeSucursalesTodas.Value Then
                            If ckeSucursalesTodas.Value Then

                                ' Nodes are only ever checked here, never unchecked. Without a
                                ' prior reset, branches checked from an earlier state stay
                                ' checked.
                                For Each obj As DevComponents.AdvTree.Node In tvwSucursales.Nodes
                                    obj.Checked = True
                                Next

                            Else

                                Dim sucursales() = cadena.Split(",")
                                For Each sk In sucursales
                                    If sk <> My.Resources.Cadenas.Cadena_Vacía Then
                                        For Each obj As DevComponents.AdvTree.Node In tvwSucursales.Nodes
                                            If obj.Tag.Valor = sk Then
                                                obj.Checked = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                Next

                            End If
                        End If

                        ' Passes a Code action and no cell. This is the same shape the
                        ' special-action handler ignores on its first test.
                        tabAcciones_CellCheckChanged(cboSucursalInicial, New DevComponents.AdvTree.AdvTreeCellEventArgs(DevComponents.AdvTree.eTreeAction.Code, Nothing))

                        Dim cadena1 = .GetAcciónParams(ZenriTor.JALRINIX.Módulos.Constantes.AcciónGrupoUsuarios)
                        ' This parses as (cadena1 <> empty) = True, which means a non-empty group
                        ' parameter. It is then matched against the items' Valor as in the edit
                        ' mode.
                        If cadena1 <> My.Resources.Cadenas.Cadena_Vacía = True Then
                            For Each objItem In cboGrupoUsuarios.Items
                                If objItem.Valor = cadena1 Then
                                    cboGrupoUsuarios.SelectedItem = objItem
                                    Exit For
                                End If
                            Next
                        End If

                        ' AccionesDenegadas is rebuilt from scratch, so denials from a previously loaded user do
                        ' not carry over.
                        AccionesDenegadas = New List(Of String)
                        For Each tvwNode As DevComponents.AdvTree.Node In tvwAcciones.Nodes

                            ' The tag stored when the row was built is the application key under
                            ' which the record keeps its parameters.
                            Dim AcciónServicio As String = tvwNode.Tag

                            ' The record's parameters list denials. For example, if the string
                            ' contains ParámetroVer the row is unchecked, and if it lacks
                            ' ParámetroAgregar the add cell (column 1) is checked.
                            tvwNode.Checked = Not .GetAcciónParams(AcciónServicio).Contains(ZenriTor.JALRINIX.Módulos.Constantes.ParámetroVer)
                            If tvwNode.Cells(1).CheckBoxVisible Then tvwNode.Cells(1).Checked = Not .GetAcciónParams(AcciónServicio).Contains(ZenriTor.JALRINIX.Módulos.Constantes.ParámetroAgregar)
                            If tvwNode.Cells(2).CheckBoxVisible Then tvwNode.Cells(2).Checked = Not .GetAcciónParams(AcciónServicio).Contains(ZenriTor.JALRINIX.Módulos.Constantes.ParámetroEditar)
                            If tvwNode.Cells(3).CheckBoxVisible Then tvwNode.Cells(3).Checked = Not .GetAcciónParams(AcciónServicio).Contains(ZenriTor.JALRINIX.Módulos.Constantes.ParámetroEliminar)

                            ' Special denials are "|"-separated. RemoveEmptyEntries drops the gaps
                            ' in "A||B", and the Trim test also drops entries made only of spaces.
                            ' Kept entries are added untrimmed, so " A" and "A" are different
                            ' tags.
                            Dim Accions = .GetAcciónEspecialParams(AcciónServicio).Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
                            For Each Ak In Accions
                                If Ak.Trim() <> My.Resources.Cadenas.Cadena_Vacía Then
                                    AccionesDenegadas.Add(Ak)
                                End If
                            Next

                        Next

                    End With

                    txtCódigo_TextChanged(txtCódigo, System.EventArgs.Empty)

                    Modificado = False

            End Select

        End Sub

        ''' <summary>
        ''' Loads only the permission rows and special-action denials from the given record into the
        ''' tree and AccionesDenegadas. Code, name, branches and group are left as they are. AccionesDenegadas is replaced, not
        ''' merged.
        ''' </summary>
        Private Sub CargaAccionesEnvolventes(ByVal e As ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro)

            ' Starting from a new list discards any denials from the previous user or from earlier
            ' edits before the record's denials are gathered.
            AccionesDenegadas = New List(Of String)
            For Each tvwNode As DevComponents.AdvTree.Node In tvwAcciones.Nodes

                Dim AcciónServicio As String = tvwNode.Tag

                ' Uses the same rule as the load mode: a parameter present for the row's
                ' application means that action is denied, so the check is set to its negation,
                ' and columns 1 to 3 are touched only where a check box is visible.
                tvwNode.Checked = Not e.GetAcciónParams(AcciónServicio).Contains(ZenriTor.JALRINIX.Módulos.Constantes.ParámetroVer)
                If tvwNode.Cells(1).CheckBoxVisible Then tvwNode.Cells(1).Checked = Not e.GetAcciónParams(AcciónServicio).Contains(ZenriTor.JALRINIX.Módulos.Constantes.ParámetroAgregar)
                If tvwNode.Cells(2).CheckBoxVisible Then tvwNode.Cells(2).Checked = Not e.GetAcciónParams(AcciónServicio).Contains(ZenriTor.JALRINIX.Módulos.Constantes.ParámetroEditar)
                If tvwNode.Cells(3).CheckBoxVisible Then tvwNode.Cells(3).Checked = Not e.GetAcciónParams(AcciónServicio).Contains(ZenriTor.JALRINIX.Módulos.Constantes.ParámetroEliminar)

                ' Denials from every row are merged into the one shared list, filtered as in the
                ' load mode.
                Dim Accions = e.GetAcciónEspecialParams(AcciónServicio).Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
                For Each Ak In Accions
                    If Ak.Trim() <> My.Resources.Cadenas.Cadena_Vacía Then
                        AccionesDenegadas.Add(Ak)
                    End If
                Next

            Next

        End Sub

#End Region

    End Class

End Namespace
