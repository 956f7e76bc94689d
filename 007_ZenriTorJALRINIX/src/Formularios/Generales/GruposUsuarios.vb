' Edits user groups through a form with a code, a name and a permission tree. Load reads the
' working user's rights, and Shown picks the starting add, edit or delete mode and starts the
' background worker. When the worker finishes, the tree is built from the main window's menus. A
' flat node list stands for the menu hierarchy, and each node has a view checkbox plus add, edit
' and delete cells. The code box's button looks up, numbers or searches groups through the same
' worker, and the chosen record is drawn into the tree. Saving turns the tree and the shared
' accionesEspecialesExcluidas list into the record's Parámetros string. Each change of
' FormularioAcción must be followed by EstadoControles, which applies that state to the controls.
Imports System.ComponentModel
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.GruposUsuarios
Imports DevComponents.Editors
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Base
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Clases
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.AdvTree
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Generales
''' <summary>
''' Each assignment of FormularioAcción in this class is followed by a call to EstadoControles. The
''' pair Inicio then SelecciónRegistro is the usual way back to an empty form that waits for a code.
''' DatabaseAcción chooses whether a selected record is edited or deleted, and whether saving adds
''' or updates.
''' </summary>
Public Class GruposUsuarios
    Inherits CatalogForm

#Region "Propiedades..."

    ''' <summary>
    ''' Registro de grupo de usuarios en edición
    ''' </summary>
    ''' <remarks></remarks>
    Public WithEvents objRegistro As Database.Módulos.Generales.GruposUsuarios.Registro

    Private WithEvents objSucursales As Database.Módulos.Generales.GruposUsuarios.Colección

    ''' <summary>
    ''' Colección de acciones especiales excluidas del grupo
    ''' </summary>
    ''' <remarks></remarks>
    Dim accionesEspecialesExcluidas As List(Of String)

    ''' <summary>
    ''' Color del estilo del identificador de siguiente folio
    ''' </summary>
    ''' <remarks></remarks>
    Dim estiloSiguientefolio As Object = Nothing

#End Region

#Region "Métodos..."

    ''' <summary>
    ''' Constructor sobrecargado de la clase
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()

        ' Add cualquier inicialización después de la llamada a InitializeComponent().
        InicializaControles()

        'Cambiar imágenes de botones incrustados en cajas de texto
        DirectCast(ctrCódigo.ButtonCustom, InputButtonSettings).Image = Core.Funciones.Imágenes.Resize(My.Resources.Agregar_16_16, 12, 12)
        ' The add, edit and delete column header images are shrunk to 10 by 10 pixels. The
        ' recolouring below works on these resized bitmaps, not on the originals.
        ctrColumnaAddNew.Image = Core.Funciones.Imágenes.Resize(ctrColumnaAddNew.Image, 10, 10)
        ctrColumnaEdit.Image = Core.Funciones.Imágenes.Resize(ctrColumnaEdit.Image, 10, 10)
        ctrColumnaDelete.Image = Core.Funciones.Imágenes.Resize(ctrColumnaDelete.Image, 10, 10)

        'Cambiar color de iconos a gris y su selección a blanco
        estiloSiguientefolio = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), ctEstiloidentificadorSiguienteFolio)
        ' When the code box's style has no such attribute, estiloSiguientefolio stays Nothing and
        ' all four images keep their own colours.
        If estiloSiguientefolio IsNot Nothing Then
            ' Each image is recoloured with the colour taken from the code box's style. The two
            ' fixed colours passed are fully transparent black and opaque white.
            DirectCast(ctrCódigo.ButtonCustom, InputButtonSettings).Image = Core.Funciones.Imágenes.ChangeColor(DirectCast(ctrCódigo.ButtonCustom, InputButtonSettings).Image, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(estiloSiguientefolio, System.Drawing.Color), True)
            ctrColumnaAddNew.Image = Core.Funciones.Imágenes.ChangeColor(ctrColumnaAddNew.Image, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(estiloSiguientefolio, System.Drawing.Color), True)
            ctrColumnaEdit.Image = Core.Funciones.Imágenes.ChangeColor(ctrColumnaEdit.Image, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(estiloSiguientefolio, System.Drawing.Color), True)
            ctrColumnaDelete.Image = Core.Funciones.Imágenes.ChangeColor(ctrColumnaDelete.Image, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(estiloSiguientefolio, System.Drawing.Color), True)
        End If

        'Ajustar la altura al 90% del área de trabajo de la pantalla
        Dim height As Integer = CInt(Screen.FromControl(My.Application.MainForm).WorkingArea.Height * 0.9)
        ' Only the height changes. For a working area 1040 pixels tall, height is CInt(936.0) =
        ' 936, and the width keeps its designer value.
        Me.Size = New Size(Me.Width, height)
        ' The form is centred after it is resized, so the centring uses the new height.
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>
    ''' Poblar menú de selección de permisos según las aplicaciones existentes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PoblarMenúAplicaciones()
        'Recorrer y agregar menú principal
        For Each itemMenú As ButtonItem In CObj(My.Application.MainForm).ctrMenúParámetros.Items
            ' Items with empty text are skipped, and so are items whose tag starts with the
            ' foreign menu identifier. Every other item must have a Tag, because ToString is
            ' called on it.
            If itemMenú.Text <> Constantes.ctCampoVacío AndAlso Not itemMenú.Tag.ToString.StartsWith(Constantes.MenúForaneoIdentificador) Then
                ' A Nothing result means the user has no access, so the item and its whole submenu
                ' tree are left out of the permission list.
                Dim objAplicación As Aplicaciones.Aplicación = Aplicaciones.TieneAcceso(itemMenú.Tag)

                ' Submenus are only walked for a main item that is present and visible. A hidden
                ' main item therefore hides all of its descendants.
                If objAplicación IsNot Nothing AndAlso objAplicación.Visible Then
                    ' The node text joins a check prefix, the item text without the popup suffix,
                    ' and a closing constant. The indentation of submenu nodes is the only sign of
                    ' the hierarchy, since all nodes sit at the root of ctrParámetros.
                    Dim nodo As New Node(Constantes.MenúConCheck & itemMenú.Text.Replace(Constantes.MenúEmergenteSufijo, Constantes.ctCampoVacío) & Constantes.ArrayNode)
                    ' The node's own checkbox is the view permission. Checked means allowed, and
                    ' unchecked is saved as ParámetroVer.
                    nodo.CheckBoxVisible = True

                    ' Cells 1, 2 and 3 are the add, edit and delete columns. EstadoControles and
                    ' the save code read them by these positions. A checkbox appears only if the
                    ' application supports that action, and hidden ones are neither loaded nor
                    ' saved.
                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.AddNew})
                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.Edit})
                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.Delete})
                    ' The menu tag is the key into VariablesGlobales.Aplicaciones and the option
                    ' key written into the permission string.
                    nodo.Tag = itemMenú.Tag
                    ctrParámetros.Nodes.Add(nodo)

                    'Agregar menú secundario
                    AgregarMenúSecundario(itemMenú, 1)
                End If
            End If
        Next

        'Recorrer y agregar menú principal 2
        For Each itemMenú As ButtonItem In CObj(My.Application.MainForm).ctrMenúParámetros2.Items
            ' Same as the first loop, for the second parameters menu. The only difference is the
            ' MenúForaneoConCheck prefix in the node text.
            If itemMenú.Text <> Constantes.ctCampoVacío AndAlso Not itemMenú.Tag.ToString.StartsWith(Constantes.MenúForaneoIdentificador) Then
                ' Main items go through TieneAcceso. Submenus below are looked up straight in
                ' VariablesGlobales.Aplicaciones.
                Dim objAplicación As Aplicaciones.Aplicación = Aplicaciones.TieneAcceso(itemMenú.Tag)

                If objAplicación IsNot Nothing AndAlso objAplicación.Visible Then
                    Dim nodo As New Node(Constantes.MenúForaneoConCheck & itemMenú.Text.Replace(Constantes.MenúEmergenteSufijo, Constantes.ctCampoVacío) & Constantes.ArrayNode)
                    nodo.CheckBoxVisible = True

                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.AddNew})
                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.Edit})
                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.Delete})
                    nodo.Tag = itemMenú.Tag
                    ctrParámetros.Nodes.Add(nodo)

                    'Agregar menú secundario
                    AgregarMenúSecundario(itemMenú, 1)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Función recurrente de poblado del menú de forma recurrente y jerárquica
    ''' </summary>
    ''' <param name="menúPadre">Contiene el menú que invocó una nueva búsqueda</param>
    ''' <remarks></remarks>
    Private Sub AgregarMenúSecundario(ByVal menúPadre As ButtonItem, ByVal nivelRecurrencia As Integer)
        ' The recursion level sets how far each node is indented: level 1 for children of a main
        ' item, one more per nested submenu.
        For Each submenú As ButtonItem In menúPadre.SubItems
            ' Recursion continues past a submenu that has no application or is hidden. Its visible
            ' descendants still get nodes, one level deeper. Empty or foreign items stop the walk
            ' for their whole subtree.
            If submenú.Text <> Constantes.ctCampoVacío AndAlso Not submenú.Tag.ToString.StartsWith(Constantes.MenúForaneoIdentificador) Then
                Dim objAplicación As Aplicaciones.Aplicación = Nothing
                ' A tag missing from the dictionary leaves objAplicación as Nothing, so no node is
                ' added for it. Its children are still visited.
                If VariablesGlobales.Aplicaciones.ContainsKey(CStr(submenú.Tag)) Then
                    objAplicación = VariablesGlobales.Aplicaciones(CStr(submenú.Tag))
                End If

                If objAplicación IsNot Nothing AndAlso objAplicación.Visible Then
                    ' PadLeft pads the indent constant to a total width of nivelRecurrencia*4. A
                    ' constant of length L gets 4 - L leading spaces at level 1 and 8 - L at level
                    ' 2, which sets nested items further right.
                    Dim nodo As New Node(Constantes.SufijoSubmenúIdent.PadLeft(nivelRecurrencia * 4) & submenú.Text.Replace(Constantes.MenúEmergenteSufijo, Constantes.ctCampoVacío))
                    nodo.CheckBoxVisible = True

                    ' Same cell layout as the main menu nodes: columns 1 to 3 for add, edit and
                    ' delete.
                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.AddNew})
                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.Edit})
                    nodo.Cells.Add(New Cell() With {.CheckBoxVisible = objAplicación.Acciones.Delete})
                    nodo.Tag = submenú.Tag
                    ctrParámetros.Nodes.Add(nodo)
                End If

                'Agregar Menúes recurrentemente
                AgregarMenúSecundario(submenú, nivelRecurrencia + 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cargar todos los objetos necesarios para que el formulario
    ''' tenga la apariencia deseada
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub GruposUsuarios_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        ' The working user's own rights on this catalog decide what it may do here. Only the
        ' special action parameters are kept for the base form.
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' GetAcciónParams holds restrictions. A flag that is present denies the action, so each
        ' Can* flag is the negation of Contains. The save code writes the same form for the groups
        ' edited here.
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' The toolbar items follow the user's rights at once. HabilitarBotonesBarraHerramientas
        ' later refines them for each state.
        ctrToolItemNew.Enabled = CanAddNew
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete

        ' These three containers are added to the base form's ControlesABloquear list.
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' At this point the permission tree is still empty, because PoblarMenúAplicaciones runs
        ' only when the loading worker completes. Inicio here just clears the fields and disables
        ' the inputs.
        FormularioAcción = FormularioAcciónEnum.Inicio
        EstadoControles()


        '--Mostrar formulario, no dejar que se congele y refrescar
        Show()
        ' Show and Refresh inside Load paint the form before the Shown handler starts its work.
        Refresh()
    End Sub

    ''' <summary>
    ''' Renderizar controles del formulario
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub GruposUsuarios_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Cursor = Cursors.WaitCursor
        ' A loading notice is shown and painted before the worker starts.
        ' FinTrabajadorSegundoPlano replaces it with the start message.
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        ' Select Case True takes the first permission that holds. From Inicio or Agregar the order
        ' is add, edit, delete. Editar keeps edit, then tries delete, then add. Eliminar keeps
        ' delete, then tries add, then edit. Example: a requested Editar with CanEdit False and
        ' CanDelete True ends as Eliminar. With no rights, DatabaseAcción ends as Inicio and the
        ' code box is later disabled.
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Inicio
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
            Case DatabaseAcciónEnum.Agregar
                ' Resetting to Inicio first makes the outcome Inicio when none of the three
                ' permissions is granted.
                DatabaseAcción = DatabaseAcciónEnum.Inicio
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
            Case DatabaseAcciónEnum.Editar
                DatabaseAcción = DatabaseAcciónEnum.Inicio
                Select Case True
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregar
                End Select
            Case DatabaseAcciónEnum.Eliminar
                DatabaseAcción = DatabaseAcciónEnum.Inicio
                Select Case True
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                End Select
        End Select

        ' CargandoInformación does no work in DoWork. It only brings control back to the UI thread
        ' through RunWorkerCompleted, where the tree is built.
        Dim arg As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        ' If the worker is already busy, the load request is dropped.
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(arg)
    End Sub

    ''' <summary>
    ''' Evento disparado al presionar una tecla en ésta ventana
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub GruposUsuarios_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is consumed on the whole form. In the code box it does nothing, because the
        ' ctrCódigo case is empty. In the name box it moves focus to the next control.
        Select Case e.KeyChar
            Case Convert.ToChar(Keys.Return)
                e.Handled = True

                Select Case True
                    ' This empty case keeps Enter in the code box from falling through to the tab
                    ' case.
                    Case Me.ActiveControl Is ctrCódigo
                    Case Me.ActiveControl Is ctrNombre
                        Me.ProcessTabKey(True)
                End Select
        End Select
    End Sub

    Private Sub GruposUsuarios_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
        End Select
    End Sub

    ''' <summary>
    ''' Evento disparado al cerrar la ventana
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub GruposUsuarios_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'Bloquear el cierre de la ventana si existe un background worker trabajando
        If ctrBackgroundWorker.IsBusy Then
            'No permitir que se cierre la ventana
            e.Cancel = True
        Else
            ' In Inicio mode, reached when the user had no rights or after a delete, the window
            ' closes without any prompt.
            Select Case DatabaseAcción
                Case DatabaseAcciónEnum.Inicio
                    Exit Sub
                Case Else
                    ' Only when there are unsaved changes outside record selection does the user
                    ' get a Yes/No question, with No as the default. Any answer except Yes cancels
                    ' the close and keeps the edit.
                    If Modificado AndAlso FormularioAcción <> FormularioAcciónEnum.SelecciónRegistro AndAlso Mensajes.ShowNotSaveMessage(Me, ctMensajeGuardarInformación, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, FormatoCatálogoFormularioTítulo, True, Nothing, 0).Resultado <> DialogResult.Yes Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        ' Closing from editing does not close the window. It discards the record,
                        ' returns to record selection and cancels the close. Closing again from
                        ' that state lets the window close. Example: in edit mode with changes,
                        ' Yes leads back to the empty code box.
                        If FormularioAcción <> FormularioAcciónEnum.SelecciónRegistro Then
                            FormularioAcción = FormularioAcciónEnum.Inicio
                            EstadoControles()
                            FormularioAcción = FormularioAcciónEnum.SelecciónRegistro
                            EstadoControles()

                            ctrCódigo.Focus()

                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Permitir marcar o desmarcar la totalidad ó ninguna de las opciones
    ''' al hacer clic derecho sobre el control de opciones
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrParámetros_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ctrParámetros.MouseUp, ctrAccionesEspeciales.MouseUp
        ' Only the right button opens a menu. The menu appears at the tree's top-left corner in
        ' screen coordinates, not at the mouse position.
        If e.Button = MouseButtons.Right Then
            Select Case True
                Case sender Is ctrParámetros
                    CType(ctrMenúContextualParámetros, PopupItem).Popup(ctrParámetros.Parent.PointToScreen(ctrParámetros.Location))
                Case sender Is ctrAccionesEspeciales
                    ' The special actions menu is offered only when the selected option has at
                    ' least one special action listed.
                    If ctrAccionesEspeciales.Nodes.Count > 0 Then CType(ctrMenúContextualAcciones, PopupItem).Popup(ctrAccionesEspeciales.Parent.PointToScreen(ctrAccionesEspeciales.Location))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Cargar las acciones especiales dependiendo el menú seleccionado
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrParámetros_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrParámetros.SelectedIndexChanged
        ' The special action list always shows only the options of the selected permission node.
        ' It is rebuilt on each selection change.
        ctrAccionesEspeciales.Nodes.Clear()

        If ctrParámetros.SelectedNode IsNot Nothing Then
            Dim objAplicación As Aplicaciones.Aplicación = Nothing
            ' The node tag is the application key. Nodes whose tag is not in the dictionary show
            ' an empty list.
            If VariablesGlobales.Aplicaciones.ContainsKey(CStr(ctrParámetros.SelectedNode.Tag)) Then objAplicación = VariablesGlobales.Aplicaciones(CStr(ctrParámetros.SelectedNode.Tag))

            If objAplicación IsNot Nothing Then
                ' The action keys come from the application's Especiales, in their own order. The
                ' title shown comes from GetAcciónEspecialDescripción.
                For Each accFrm As String In objAplicación.Acciones.Especiales
                    Dim acciónEspecial As Aplicaciones.AccionEspecialInformaciónStruct = GetAcciónEspecialDescripción(accFrm)
                    Dim nodo As New Node(acciónEspecial.Título)
                    nodo.CheckBoxVisible = True
                    ' The exclusion list is created on demand in case this runs before
                    ' EstadoControles has set it.
                    If accionesEspecialesExcluidas Is Nothing Then accionesEspecialesExcluidas = New List(Of String)
                    ' Checked means the group keeps the action. There is one exclusion list for
                    ' all options, so an action key excluded under one option shows unchecked
                    ' under any other option that lists the same key.
                    nodo.Checked = Not accionesEspecialesExcluidas.Contains(accFrm)
                    ' The tag keeps the raw action key that the exclusion list and the saved
                    ' string use.
                    nodo.Tag = accFrm

                    ctrAccionesEspeciales.Nodes.Add(nodo)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Evento disparado al cambiar la selección (check) de algún permiso o de alguna acción especial
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrParámetros_AfterCheck(ByVal sender As Object, ByVal e As AdvTreeCellEventArgs) Handles ctrParámetros.AfterCheck, ctrAccionesEspeciales.AfterCheck
        ' Any check change marks the form as modified, including changes made in code.
        ' EstadoControles clears Modificado again at the end of each state it applies.
        Modificado = True

        ' Checks reported with the Expand action are ignored apart from setting Modificado.
        If e.Action = DevComponents.AdvTree.eTreeAction.Expand Then Exit Sub

        ' Only the special action tree updates shared state here. Checks in ctrParámetros are read
        ' straight from the cells when saving.
        Select Case True
            Case sender Is ctrAccionesEspeciales
                ' The list follows the check state of the node whose box changed.
                If e.Cell.Parent IsNot Nothing Then
                    With e.Cell.Parent
                        If .Checked = True Then
                            ' The Contains checks keep the list free of duplicates whichever way
                            ' the check changes.
                            If accionesEspecialesExcluidas.Contains(CStr(.Tag)) Then
                                accionesEspecialesExcluidas.Remove(CStr(.Tag))
                            End If
                        Else
                            If Not accionesEspecialesExcluidas.Contains(CStr(.Tag)) Then
                                accionesEspecialesExcluidas.Add(CStr(.Tag))
                            End If
                        End If
                    End With
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Seleccionar todas o ninguna de las opciones del menú
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrMenúContextualParámetrosTodosLista_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrMenúContextualParámetrosTodasLista.Click, ctrMenúContextualParámetrosNingunaLista.Click, ctrMenúContextualParámetrosTodasNodo.Click, ctrMenúContextualParámetrosNingunaNodo.Click, ctrMenúContextualAccionesTodasLista.Click, ctrMenúContextualAccionesNingunaLista.Click
        ' The two "lista" entries act on every node and the two "nodo" entries act only on the
        ' selected node. Cells whose checkbox is hidden are never changed, so unsupported actions
        ' are never granted or denied.
        Select Case True
            Case sender Is ctrMenúContextualParámetrosTodasLista
                For Each nodo As Node In ctrParámetros.Nodes
                    For Each itemCelda As Cell In nodo.Cells
                        If itemCelda.CheckBoxVisible Then itemCelda.Checked = True
                    Next
                Next
            Case sender Is ctrMenúContextualParámetrosNingunaLista
                For Each nodo As Node In ctrParámetros.Nodes
                    For Each itemCelda As Cell In nodo.Cells
                        If itemCelda.CheckBoxVisible Then itemCelda.Checked = False
                    Next
                Next

            Case sender Is ctrMenúContextualParámetrosTodasNodo
                ' With no node selected, the node-level entries do nothing.
                If ctrParámetros.SelectedNode IsNot Nothing Then
                    For Each itemCelda As Cell In ctrParámetros.SelectedNode.Cells
                        If itemCelda.CheckBoxVisible Then itemCelda.Checked = True
                    Next
                End If

            Case sender Is ctrMenúContextualParámetrosNingunaNodo
                If ctrParámetros.SelectedNode IsNot Nothing Then
                    For Each itemCelda As Cell In ctrParámetros.SelectedNode.Cells
                        If itemCelda.CheckBoxVisible Then itemCelda.Checked = False
                    Next
                End If

            ' The exclusion list is updated here for each node instead of being left to
            ' AfterCheck.
            Case sender Is ctrMenúContextualAccionesTodasLista
                ' Checking all special actions removes each listed key from the exclusions. Keys
                ' of actions that belong to other options stay as they are.
                For Each nodo As Node In ctrAccionesEspeciales.Nodes
                    nodo.Checked = True
                    If accionesEspecialesExcluidas.Contains(CStr(nodo.Tag)) Then
                        accionesEspecialesExcluidas.Remove(CStr(nodo.Tag))
                    End If
                Next

            Case sender Is ctrMenúContextualAccionesNingunaLista
                ' Unchecking all adds each listed key once. The Contains test stops a repeated use
                ' from adding duplicates.
                For Each nodo As Node In ctrAccionesEspeciales.Nodes
                    nodo.Checked = False
                    If Not accionesEspecialesExcluidas.Contains(CStr(nodo.Tag)) Then
                        accionesEspecialesExcluidas.Add(CStr(nodo.Tag))
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Renderizar los controles del formulario según el estado asignado
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EstadoControles()
        ' The HabilitarBotonesBarraHerramientas arguments are, in order: save, close, add, edit,
        ' delete, search, print. Each state then sets which inputs are enabled and ends with
        ' Modificado = False.
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Inicio
                ' Inicio drops the current record and the exclusion list, so a following save
                ' creates a new Registro.
                HabilitarBotonesBarraHerramientas(False, True, False, False, False, False, False)

                objRegistro = Nothing
                accionesEspecialesExcluidas = New List(Of String)

                'Controles...
                ctrCódigo.Enabled = False
                ' Nothing can be typed in Inicio. The form waits for SelecciónRegistro or another
                ' state to enable inputs.
                ctrNombre.Enabled = False
                ctrParámetros.Enabled = False
                ctrAccionesEspeciales.Enabled = False

                ctrCódigo.Text = Constantes.ctCampoVacío
                ctrNombre.Text = Constantes.ctCampoVacío

                ' Every node is reset to view denied and every supported action to denied. Cell
                ' text from index 1 is cleared, and cell 0, which holds the option name, is left
                ' alone.
                For Each nodo As Node In ctrParámetros.Nodes
                    nodo.Checked = False

                    For i As Integer = 1 To nodo.Cells.Count - 1
                        If nodo.Cells(i).CheckBoxVisible Then nodo.Cells(i).Checked = False
                        nodo.Cells(i).Text = Constantes.ctCampoVacío
                    Next
                Next
                ' Selecting the first node keeps the later special action display tied to a real
                ' option. With no nodes, nothing is selected.
                If ctrParámetros.Nodes.Count > 0 Then
                    ctrParámetros.SelectedNode = ctrParámetros.Nodes(0)
                    ctrParámetros.SelectedNode.EnsureVisible()
                End If
                ctrAccionesEspeciales.Nodes.Clear()

                ' Calling the TextChanged handler directly recomputes CanSave and the save button
                ' for the new state. Passing ctrCódigo makes it update the character counter for
                ' the code box.
                ctrNombre_TextChanged(ctrCódigo, EventArgs.Empty)

                Modificado = False
            Case FormularioAcciónEnum.SelecciónRegistro
                ' Search is offered only in edit or delete mode, since adding needs no existing
                ' record. Add, edit and delete follow the user's rights.
                HabilitarBotonesBarraHerramientas(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Editar OrElse DatabaseAcción = DatabaseAcciónEnum.Eliminar), False)

                ctrCódigo.Enabled = True
                ctrNombre.Enabled = False
                ctrParámetros.Enabled = False

                ctrNombre_TextChanged(ctrCódigo, EventArgs.Empty)

                Modificado = False
            Case FormularioAcciónEnum.Edición
                ' Save starts enabled only if CanSave already holds and the name is not blank. The
                ' TextChanged call below then sets ctrGuardar again by the same rule.
                HabilitarBotonesBarraHerramientas(CanSave AndAlso ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                ' The code is locked while editing, so the record being saved keeps the code it
                ' was loaded or numbered with.
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = True
                ctrParámetros.Enabled = True
                ctrAccionesEspeciales.Enabled = True

                ctrNombre_TextChanged(ctrNombre, EventArgs.Empty)

                Modificado = False
            ' This state copies objRegistro into the fields and the tree. It needs a non-Nothing
            ' objRegistro and is followed by Edición or a delete prompt.
            Case FormularioAcciónEnum.RenderizarInformación
                HabilitarBotonesBarraHerramientas(False, True, False, False, False, False, False)
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                With objRegistro
                    ' Setting the texts fires TextChanged and sets Modificado. The Modificado =
                    ' False at the end of this case undoes that.
                    ctrCódigo.Text = .Código
                    ctrNombre.Text = .Nombre

                    'Renderizar permisos predeterminados
                    accionesEspecialesExcluidas = New List(Of String)
                    For Each itemObjeto As Node In ctrParámetros.Nodes
                        Dim clave As String = CStr(itemObjeto.Tag)

                        ' A flag that is present means the right is denied, so each checkbox is
                        ' the negation of Contains. Example: if the option's parameters hold
                        ' ParámetroEditar only, view, add and delete are checked and edit is not.
                        itemObjeto.Checked = Not .GetAcciónParams(clave).Contains(Constantes.ParámetroVer)
                        If itemObjeto.Cells(1).CheckBoxVisible Then itemObjeto.Cells(1).Checked = Not .GetAcciónParams(clave).Contains(Constantes.ParámetroAgregar)
                        If itemObjeto.Cells(2).CheckBoxVisible Then itemObjeto.Cells(2).Checked = Not .GetAcciónParams(clave).Contains(Constantes.ParámetroEditar)
                        If itemObjeto.Cells(3).CheckBoxVisible Then itemObjeto.Cells(3).Checked = Not .GetAcciónParams(clave).Contains(Constantes.ParámetroEliminar)

                        'renderizar opciones especiales
                        For Each funcionEspecial As String In .GetAcciónEspecialParams(clave).Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
                            If funcionEspecial.Trim <> Constantes.ctCampoVacío Then accionesEspecialesExcluidas.Add(funcionEspecial)
                        Next
                    Next
                End With

                ctrNombre_TextChanged(ctrCódigo, EventArgs.Empty)
                Modificado = False
            Case Else
                'No es necesario hacer nada, de momento :P
        End Select
    End Sub

    ''' <summary>
    ''' Renderizar nodos con información de objeto registro especificado
    ''' </summary>
    ''' <param name="objRegistro">Contiene la instancia de objeto de registro a cargar</param>
    ''' <remarks></remarks>
    Private Sub RenderizarInformación(ByVal objRegistro As Database.Módulos.Generales.GruposUsuarios.Registro)
        'Renderizar permisos predeterminados
        accionesEspecialesExcluidas = New List(Of String)
        ' The same mapping as the RenderizarInformación state, applied to the record passed in.
        ' Code, name and buttons are not touched. The parameter hides the objRegistro field, so
        ' only the given record is read.
        For Each itemObjeto As Node In ctrParámetros.Nodes
            Dim clave As String = CStr(itemObjeto.Tag)

            ' As in EstadoControles, a present flag means the right is denied.
            itemObjeto.Checked = Not objRegistro.GetAcciónParams(clave).Contains(Constantes.ParámetroVer)
            If itemObjeto.Cells(1).CheckBoxVisible Then itemObjeto.Cells(1).Checked = Not objRegistro.GetAcciónParams(clave).Contains(Constantes.ParámetroAgregar)
            If itemObjeto.Cells(2).CheckBoxVisible Then itemObjeto.Cells(2).Checked = Not objRegistro.GetAcciónParams(clave).Contains(Constantes.ParámetroEditar)
            If itemObjeto.Cells(3).CheckBoxVisible Then itemObjeto.Cells(3).Checked = Not objRegistro.GetAcciónParams(clave).Contains(Constantes.ParámetroEliminar)

            'renderizar opciones especiales
            For Each funcionEspecial As String In objRegistro.GetAcciónEspecialParams(clave).Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
                If funcionEspecial.Trim <> Constantes.ctCampoVacío Then accionesEspecialesExcluidas.Add(funcionEspecial)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Cambiar la representación gráfica del cajón de texto de búsqueda
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EstadoBúsqueda() Handles MyBase.DatabaseActionChanged
        ' This handler runs when the base form changes DatabaseAcción. In add mode the code box
        ' button shows the add icon, used to request the next code. Edit and delete show the
        ' search icon. Inicio leaves the icon as it is.
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Agregar
                ' The icon is rebuilt from the resource at 12 by 12 and recoloured the same way as
                ' in the constructor.
                DirectCast(ctrCódigo.ButtonCustom, InputButtonSettings).Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Agregar_16_16, 12, 12), System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(estiloSiguientefolio, System.Drawing.Color), True)
            Case DatabaseAcciónEnum.Editar
                DirectCast(ctrCódigo.ButtonCustom, InputButtonSettings).Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Buscar_16_16, 12, 12), System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(estiloSiguientefolio, System.Drawing.Color), True)
            Case DatabaseAcciónEnum.Eliminar
                DirectCast(ctrCódigo.ButtonCustom, InputButtonSettings).Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Buscar_16_16, 12, 12), System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(estiloSiguientefolio, System.Drawing.Color), True)
        End Select
    End Sub

    ''' <summary>
    ''' Cambiar la leyenda que es visualizada en la barra de herramientas
    ''' cuando se genera un evento
    ''' </summary>
    ''' <param name="mensaje">Contiene el aviso que será mostrado al usuario</param>
    ''' <remarks></remarks>
    Private Sub ChangeLeyendaMenú(ByVal mensaje As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Activar o desactivar opciones existentes de acuerdo a los argumentos brindados por el usuario
    ''' </summary>
    ''' <param name="guardar"></param>
    ''' <param name="cerrar"></param>
    ''' <param name="agregar"></param>
    ''' <param name="editar"></param>
    ''' <param name="eliminar"></param>
    ''' <param name="buscar"></param>
    ''' <param name="imprimir"></param>
    ''' <remarks></remarks>
    Private Sub HabilitarBotonesBarraHerramientas(Optional ByVal guardar As Boolean = True,
                                                  Optional ByVal cerrar As Boolean = True,
                                                  Optional ByVal agregar As Boolean = True,
                                                  Optional ByVal editar As Boolean = True,
                                                  Optional ByVal eliminar As Boolean = True,
                                                  Optional ByVal buscar As Boolean = True,
                                                  Optional ByVal imprimir As Boolean = True)
        ' The save and close states are copied to the ctrGuardar and ctrCancelar buttons, so the
        ' toolbar and the button bar always match.
        ctrToolItemSave.Enabled = guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' A hidden toolbar item is always disabled, whatever is passed. Example: an invisible
        ' print item stays disabled even with imprimir = True.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, agregar)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, imprimir)
    End Sub

    ''' <summary>
    ''' Mostrar la descripción de la acción especial seleccionada
    ''' </summary>
    ''' <param name="objAcciónEspecialInformación">Contiene la información de la acción especial</param>
    ''' <remarks></remarks>
    Private Sub RenderizarInformación(ByVal objAcciónEspecialInformación As AccionEspecialInformaciónStruct)
        ' The information text is cleared first, so an empty title leaves the box blank.
        ctrInformación.Text = Constantes.ctCampoVacío

        If objAcciónEspecialInformación.Título <> Constantes.ctCampoVacío Then
            ' A non-empty title must be at least six characters long: the first three form the
            ' prefix and text starts at index 6. Example: for a ten character title, characters 0
            ' to 2 are the prefix, 6 to 9 are the name, and 3 to 5 are dropped.
            Dim prefijo As String = objAcciónEspecialInformación.Título.Substring(0, 3)
            Dim título As String = objAcciónEspecialInformación.Título.Substring(6)
            Dim descripción As String = objAcciónEspecialInformación.ToolTip

            ' Known prefixes are replaced by their X form for the sentence. An unknown prefix is
            ' used as it is.
            Select Case True
                Case prefijo = Constantes.PrefijoMenú
                    prefijo = Constantes.PrefijoMenúX
                Case prefijo = Constantes.PrefijoAcciónEspecial
                    prefijo = Constantes.PrefijoAcciónEspecialX
                Case prefijo = Constantes.PrefijoFormulario
                    prefijo = Constantes.PrefijoFormularioX
            End Select

            ' The tooltip of the action is placed after the colon as its description.
            ctrInformación.Text = "Adicionar la opción " & título & " del " & prefijo & " a la selección de este grupo de usuarios" & ": " & descripción
        End If
    End Sub

    ''' <summary>
    ''' Cargar información en la barra de información
    ''' cuando se seleccione una acción especial del menú
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrAccionesEspeciales_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrAccionesEspeciales.SelectedIndexChanged
        ' The default struct has an empty title, so with no node selected the information box is
        ' cleared.
        Dim acciónEspecial As New Aplicaciones.AccionEspecialInformaciónStruct With {.Título = Constantes.ctCampoVacío}
        If ctrAccionesEspeciales.SelectedNode IsNot Nothing Then acciónEspecial = Aplicaciones.GetAcciónEspecialDescripción(CStr(ctrAccionesEspeciales.SelectedNode.Tag))
        RenderizarInformación(acciónEspecial)
    End Sub


#Region "BÚSQUEDA DE REGISTROS..."

    ''' <summary>
    ''' Permitir seleccionar un registro
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrCódigo_EsperandoSelección(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección
        ' The notice tells the user that the code box is waiting for a choice from its selection
        ' list.
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Renderizar información del objeto seleccionado
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="objRegistroSeleccionado">Contiene la instancia del objeto a renderizar</param>
    ''' <remarks></remarks>
    Private Sub ctrCódigo_RegistroChanged(ByVal sender As Object, ByVal objRegistroSeleccionado As Object) Handles ctrCódigo.RegistroChanged
        ' The code box passes the selected object, which may be Nothing when a selection is
        ' cleared.
        objRegistro = CType(objRegistroSeleccionado, Database.Módulos.Generales.GruposUsuarios.Registro)

        ' A cleared selection only resets the notice. The form state stays as it was.
        If objRegistro Is Nothing Then
            ChangeNotificación(Constantes.ctMensajeInicio)
            If ctrCódigo.Enabled Then ctrCódigo.Focus()
        Else
            Select Case DatabaseAcción
                Case DatabaseAcciónEnum.Editar
                    ' The record is first drawn in the RenderizarInformación state, then the form
                    ' switches to Edición, which unlocks the name and the tree.
                    FormularioAcción = FormularioAcciónEnum.RenderizarInformación
                    EstadoControles()
                    objRegistro = CType(objRegistroSeleccionado, Database.Módulos.Generales.GruposUsuarios.Registro)

                    FormularioAcción = FormularioAcciónEnum.Edición
                    EstadoControles()
                    ' The direct TextChanged call recomputes CanSave for the loaded name. Because
                    ' it sets Modificado, Modificado is reset afterwards so a record that was only
                    ' loaded does not count as changed.
                    ctrNombre_TextChanged(ctrNombre, EventArgs.Empty)
                    Modificado = False

                    ctrNombre.Focus()
                Case DatabaseAcciónEnum.Eliminar
                    ' The record is shown before the prompt, so the user sees what will be
                    ' deleted.
                    FormularioAcción = FormularioAcciónEnum.RenderizarInformación
                    EstadoControles()
                    objRegistro = CType(objRegistroSeleccionado, Database.Módulos.Generales.GruposUsuarios.Registro)

                    ' Only Yes deletes. The work runs on the worker, and FinTrabajadorSegundoPlano
                    ' closes the window once the delete ends.
                    If Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Refresh()

                        Dim arg As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}
                        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(arg)
                    Else
                        ' Declining clears the selection and returns to the empty code box in
                        ' delete mode.
                        ctrCódigo.RegistroSeleccionado = Nothing
                        FormularioAcción = FormularioAcciónEnum.Inicio
                        EstadoControles()
                        FormularioAcción = FormularioAcciónEnum.SelecciónRegistro
                        EstadoControles()

                        ctrCódigo.Focus()
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Iniciar el proceso de búsqueda
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrCódigo_IniciarBúsqueda(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda
        ' Starting a search from the code box goes through the same path as clicking its button.
        ctrCódigo.PerformButtonCustomClick()
    End Sub

#End Region

#Region "PROPIEDADES MODIFICADAS..."
    ''' <summary>
    ''' Buscar un registro o validar el código capturado al pulsar el botón del cajón de texto
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrCódigo_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.ButtonCustomClick
        ' A disabled button does nothing, even when the click comes from
        ' ctrCódigo_IniciarBúsqueda.
        If CType(ctrCódigo.ButtonCustom, InputButtonSettings).Enabled Then
            ' In edit or delete mode with a blank code, the modal search dialog opens. A chosen
            ' record goes through ctrCódigo_RegistroChanged just as a pick from the code box's own
            ' list does.
            If DatabaseAcción <> DatabaseAcciónEnum.Agregar AndAlso ctrCódigo.Text.Trim.Length = 0 Then
                'Búsqueda
                objRegistro = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.GENGPOUSU, Core.Database.Enumeraciones.ModificadoresSqlEnum.Like, "Grupos de usuarios", 0, Constantes.ctCampoVacío, False), Database.Módulos.Generales.GruposUsuarios.Registro)
                If objRegistro IsNot Nothing Then
                    ctrCódigo.RegistroSeleccionado = objRegistro
                    ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                End If
            Else
                'Buscar
                BloquearControles(True)
                ' The controls are locked and progress is shown until FinTrabajadorSegundoPlano
                ' unlocks them.
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeBuscandoInformación)
                Refresh()

                Dim arg As Clases.BackgroundWorker.Argumentos
                ' Add mode with an empty code asks for the next code. Any other case looks the
                ' code up. Examples: add with "" gives GetSiguienteFolio. Add with "12" gives an
                ' exact lookup. Edit with "ab" gives a prefix search. Edit with "  " fails the
                ' trimmed test above and opens the dialog, but add with "  " has length 2 and is
                ' looked up.
                If DatabaseAcción = DatabaseAcciónEnum.Agregar AndAlso ctrCódigo.Text.Length = 0 Then
                    'Comprobar si es Nuevo Folio
                    arg = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                Else
                    'Comprobar si ya existe
                    arg = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                End If
                ' The request is silently dropped while the worker is busy. The controls stay
                ' locked until the running job completes.
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(arg)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Quitar estilos a los controles modificados y mostrar información
    ''' que está obteniendo en el sistema
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrNombre_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNombre.GotFocus, ctrCódigo.GotFocus
        ' The counter reads the text length, then ctDatosStatusBar, then MaxLength, with no
        ' decimals. Example: five characters in a 50 character box show 5, then the separator,
        ' then 50.
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ctDatosStatusBar & FormatNumber(sender.MaxLength, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            ' The status bar is laid out again only when the counter's visibility actually
            ' changes.
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Anexar estilos a los controles modificados y no mostrar información nuevamente
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrNombre_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNombre.LostFocus, ctrCódigo.LostFocus
        ' Leaving either box hides the counter. GotFocus on the next box shows it again.
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Evaluar si algún campo ha sido modificado y puede ser guardado en concecuencia
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrNombre_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNombre.TextChanged, ctrCódigo.TextChanged
        ' Text set while the sender's SuppressTextChanged is True causes no change to Modificado,
        ' the counter or CanSave.
        If Not sender.SuppressTextChanged Then
            Modificado = True

            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ctDatosStatusBar & FormatNumber(sender.MaxLength, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            ' Each edit puts the start message back, replacing messages such as those left by a
            ' search.
            ChangeNotificación(Constantes.ctMensajeInicio)
            ' Saving a new group needs the add permission; saving an existing one, the edit permission.
            CanSave = If(DatabaseAcción = DatabaseAcciónEnum.Agregar, CanAddNew, CanEdit) AndAlso FormularioAcción = FormularioAcciónEnum.Edición
            ' A blank name blocks saving. Example: add mode, CanAddNew True, Edición, name "   "
            ' gives a trimmed length of 0, so CanSave is False and ctrGuardar is disabled.
            CanSave = CanSave AndAlso ctrNombre.Text.Trim.Length > 0
            ctrGuardar.Enabled = CanSave
        End If
    End Sub

    ''' <summary>
    ''' Guardar la información del grupo o cancelar la edición
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub ctrGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        ' Clicks are ignored while the sender's RadioChecked is True.
        If Not sender.RadioChecked Then
            Select Case True
                Case sender Is ctrGuardar
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Refresh()

                    ' objRegistro is Nothing only for a new group, because Inicio clears it and
                    ' only a selected record sets it. The code is trimmed when it is stored.
                    If objRegistro Is Nothing Then
                        objRegistro = New Database.Módulos.Generales.GruposUsuarios.Registro()
                        objRegistro.Código = ctrCódigo.Text.Trim
                    End If

                    With objRegistro
                        ' The name is stored untrimmed, even though only its trimmed length
                        ' decides whether saving is allowed.
                        .Nombre = ctrNombre.Text

                        'Armar la cadena de permisos por cada opción del menú
                        Dim cadenaParámetros As String = Constantes.ctCampoVacío
                        For Each nodo As Node In ctrParámetros.Nodes
                            Dim acciones As String = Constantes.ctCampoVacío
                            ' Only denied rights are recorded. An unchecked node starts the string
                            ' with ParámetroVer, and a checked node starts it empty.
                            If Not nodo.Checked Then acciones = Constantes.ParámetroVer

                            ' Each further denied flag replaces the last character of the text
                            ' built so far. With view and delete denied, the result is
                            ' ParámetroVer without its final character followed by
                            ' ParámetroEliminar. Columns with a hidden checkbox add nothing.
                            If nodo.Cells(1).CheckBoxVisible AndAlso Not nodo.Cells(1).Checked Then
                                If acciones = Constantes.ctCampoVacío Then
                                    acciones = Constantes.ParámetroAgregar
                                Else
                                    acciones = acciones.Substring(0, acciones.Length - 1) & Constantes.ParámetroAgregar
                                End If
                            End If
                            If nodo.Cells(2).CheckBoxVisible AndAlso Not nodo.Cells(2).Checked Then
                                If acciones = Constantes.ctCampoVacío Then
                                    acciones = Constantes.ParámetroEditar
                                Else
                                    acciones = acciones.Substring(0, acciones.Length - 1) & Constantes.ParámetroEditar
                                End If
                            End If
                            If nodo.Cells(3).CheckBoxVisible AndAlso Not nodo.Cells(3).Checked Then
                                If acciones = Constantes.ctCampoVacío Then
                                    acciones = Constantes.ParámetroEliminar
                                Else
                                    acciones = acciones.Substring(0, acciones.Length - 1) & Constantes.ParámetroEliminar
                                End If
                            End If

                            'Acciones especiales excluidas de esta opción
                            Dim especiales As String = Constantes.ctCampoVacío
                            Dim objAplicación As Aplicaciones.Aplicación = Nothing
                            ' Options whose tag is not an application key cannot carry special
                            ' exclusions.
                            If VariablesGlobales.Aplicaciones.ContainsKey(CStr(nodo.Tag)) Then objAplicación = VariablesGlobales.Aplicaciones(CStr(nodo.Tag))

                            If objAplicación IsNot Nothing Then
                                ' Only actions that belong to this option's application are
                                ' written, in that application's order. Keys in the shared list
                                ' that belong to no listed option are dropped when saving.
                                For Each acciónEspecial As String In objAplicación.Acciones.Especiales
                                    If accionesEspecialesExcluidas.Contains(acciónEspecial) Then
                                        If especiales = Constantes.ctCampoVacío Then
                                            ' Each excluded key is followed by "|". Example:
                                            ' excluding "A" and "B" gives "A|B|", which the
                                            ' loading code splits back into two entries.
                                            especiales = acciónEspecial & "|"
                                        Else
                                            especiales = especiales & acciónEspecial & "|"
                                        End If
                                    End If
                                Next
                            End If

                            ' Options with every permission granted and no excluded special action
                            ' write nothing, so the string holds only restrictions. An entry is
                            ' ";", the tag, "=", the flags, ":", then each excluded action
                            ' followed by "|", then ";": the separators GetAcciónParams reads.
                            If acciones <> Constantes.ctCampoVacío OrElse especiales <> Constantes.ctCampoVacío Then
                                ' Entries are appended in tree order, and options with nothing to
                                ' record add no text at all.
                                cadenaParámetros = cadenaParámetros & Constantes.Caracteres.SeparadorAcciones & nodo.Tag & Constantes.Caracteres.SeparadorNombreParams & acciones & Constantes.Caracteres.SeparadorEspeciales & especiales & Constantes.Caracteres.SeparadorAcciones
                            End If
                        Next

                        ' The whole parameter string is replaced, so options missing from the tree
                        ' lose any earlier restrictions.
                        .Parámetros = cadenaParámetros
                    End With

                    ' DoWork adds the record in add mode and updates it in edit mode, both using
                    ' objRegistro as prepared here.
                    Dim arg As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(arg)
                Case sender Is ctrCancelar
                    ' Cancelar only sets DialogResult. If the form then closes, FormClosing still
                    ' decides whether unsaved changes block it.
                    Me.DialogResult = DialogResult.Cancel
            End Select
        End If
    End Sub

#End Region

#End Region

#Region "Procedimientos..."

    Private Sub FinTrabajadorSegundoPlano(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' DoWork sets Result in both its success and failure paths, so the cast here gets the same
        ' Argumentos object that was sent.
        Dim argumento As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        ' Every successful operation first clears Modificado, hides the progress display and
        ' unlocks the controls. Each case then sets the next state.
        If argumento.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case argumento.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' The tree is built here on the UI thread, because the loading operation does
                    ' no work in DoWork.
                    PoblarMenúAplicaciones()

                    ' With no rights the mode stays Inicio and the code box is disabled, so the
                    ' form can only be closed.
                    If DatabaseAcción <> DatabaseAcciónEnum.Inicio Then
                        FormularioAcción = FormularioAcciónEnum.Inicio
                        EstadoControles()
                        ' The button icon is set for the mode chosen in the Shown handler.
                        EstadoBúsqueda()

                        FormularioAcción = FormularioAcciónEnum.SelecciónRegistro
                        EstadoControles()
                    Else
                        ctrCódigo.Enabled = False
                    End If
                    ChangeNotificación(Constantes.ctMensajeInicio)
                    Cursor = Cursors.Default
                    If ctrCódigo.Enabled Then ctrCódigo.Focus()

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' After saving, the form clears and waits for the next code in the same mode.
                    FormularioAcción = FormularioAcciónEnum.Inicio
                    EstadoControles()
                    FormularioAcción = FormularioAcciónEnum.SelecciónRegistro
                    EstadoControles()
                    ChangeNotificación(Constantes.ctMensajeInicio)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    ' The form is reset here, but the check after this Select closes the window
                    ' anyway.
                    FormularioAcción = FormularioAcciónEnum.Inicio
                    EstadoControles()
                    FormularioAcción = FormularioAcciónEnum.SelecciónRegistro
                    EstadoControles()
                    ChangeNotificación(Constantes.ctMensajeInicio)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()

                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' A non-empty result becomes the new code. Setting the text marks the form
                    ' modified, and the Edición state clears that again.
                    If argumento.Resultado.ToString.Length > 0 Then
                        ctrCódigo.Text = argumento.Resultado.ToString
                        ctrCódigo.Focus()

                        FormularioAcción = FormularioAcciónEnum.Edición
                        EstadoControles()
                        ChangeNotificación(Constantes.ctMensajeInicio)
                        Cursor = Cursors.Default
                        ctrNombre.Focus()
                    Else
                        'Borrar la selección y notificar...
                        ctrCódigo.Text = New String("0"c, ctrCódigo.MaxLength - 1) & Constantes.ctFolioInicial
                        ctrCódigo.Focus()

                        FormularioAcción = FormularioAcciónEnum.Edición
                        EstadoControles()
                        ChangeNotificación(Constantes.ctMensajeInicio)
                        Cursor = Cursors.Default
                        ctrNombre.Focus()
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            ' In add mode any match counts as a duplicate. A Nothing or empty
                            ' result lets editing of the new group begin.
                            If argumento.Resultado Is Nothing OrElse argumento.Resultado.Count = 0 Then
                                'Continuar, no existe
                                FormularioAcción = FormularioAcciónEnum.Edición
                                EstadoControles()
                                ChangeNotificación(Constantes.ctMensajeInicio)
                                Cursor = Cursors.Default
                                ctrNombre.Focus()
                            Else
                                'Mostrar mensaje indicando que ya existe
                                Mensajes.ShowRegistroYaExiste(Constantes.MensajeRegistroExistente, Me, True, 0)
                                ' On a duplicate the typed code is discarded and the form goes
                                ' back to waiting for a code.
                                FormularioAcción = FormularioAcciónEnum.Inicio
                                EstadoControles()
                                FormularioAcción = FormularioAcciónEnum.SelecciónRegistro
                                EstadoControles()
                                ChangeNotificación(Constantes.ctMensajeInicio)
                                Cursor = Cursors.Default
                                ctrCódigo.Focus()
                            End If

                        Case DatabaseAcciónEnum.Editar
                            ' With a typed code, a single result whose code equals the text
                            ' exactly is taken directly. Anything else, including several prefix
                            ' matches, opens the selection list with columns 100 and 300 pixels
                            ' wide.
                            If ctrCódigo.Text.Length > 0 Then
                                If argumento.Resultado Is Nothing OrElse argumento.Resultado.Count = 0 Then
                                    'Mostrar mensaje indicando que no existe & cargar primer registro
                                    Mensajes.ShowRegistroNoExiste(Constantes.MensajeRegistroExistente, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Inicio
                                    EstadoControles()
                                    FormularioAcción = FormularioAcciónEnum.SelecciónRegistro
                                    EstadoControles()
                                    ChangeNotificación(Constantes.ctMensajeInicio)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                Else
                                    If argumento.Resultado IsNot Nothing AndAlso argumento.Resultado.Count = 1 AndAlso argumento.Resultado(0).Código = ctrCódigo.Text Then
                                        'Obtener primer item y anexarlo a la colección...
                                        ctrCódigo.RegistroSeleccionado = argumento.Resultado(0)
                                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                    Else
                                        'Obtener selección de datasets
                                        ctrCódigo.MostrarSelección(argumento.Resultado, {Constantes.MensajeRegistroExistente, Constantes.MensajeDescripciónRegistroExistente}, {100, 300})
                                    End If
                                End If
                            Else
                                ' With an empty code the list is shown only when a result exists.
                                If argumento.Resultado IsNot Nothing Then
                                    'Obtener selección de datasets
                                    ctrCódigo.MostrarSelección(argumento.Resultado, {Constantes.MensajeRegistroExistente, Constantes.MensajeDescripciónRegistroExistente}, {100, 300})
                                End If
                            End If

                        Case DatabaseAcciónEnum.Eliminar
                            ' Delete follows the same rules as edit. A direct pick goes to
                            ' ctrCódigo_RegistroChanged, which asks for confirmation.
                            If ctrCódigo.Text.Length > 0 Then
                                If argumento.Resultado Is Nothing OrElse argumento.Resultado.Count = 0 Then
                                    'Mostrar mensaje indicando que no existe & cargar primer registro
                                    Mensajes.ShowRegistroNoExiste(Constantes.MensajeRegistroExistente, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Inicio
                                    EstadoControles()
                                    FormularioAcción = FormularioAcciónEnum.SelecciónRegistro
                                    EstadoControles()
                                    ChangeNotificación(Constantes.ctMensajeInicio)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                Else
                                    If argumento.Resultado IsNot Nothing AndAlso argumento.Resultado.Count = 1 AndAlso argumento.Resultado(0).Código = ctrCódigo.Text Then
                                        'Obtener primer item y anexarlo a la colección...
                                        ctrCódigo.RegistroSeleccionado = argumento.Resultado(0)
                                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                    Else
                                        'Obtener selección de datasets
                                        ctrCódigo.MostrarSelección(argumento.Resultado, {Constantes.MensajeRegistroExistente, Constantes.MensajeDescripciónRegistroExistente}, {100, 300})
                                    End If
                                End If
                            Else
                                'Obtener selección de datasets
                                ctrCódigo.MostrarSelección(argumento.Resultado, {Constantes.MensajeRegistroExistente, Constantes.MensajeDescripciónRegistroExistente}, {100, 300})
                            End If
                    End Select
            End Select
        Else
            'OperaciónIncorrecta
            If argumento.HasExcepción Then
                ' Both error paths stop the progress display, unlock the controls and restore the
                ' cursor before showing the message. Database errors use the longer message call
                ' with the catalog title.
                If TypeOf argumento.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(Constantes.ctMensajeInicio)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(DirectCast(argumento.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, FormatoCatálogoFormularioTítulo, True, Nothing, 0)
                Else
                    ' Exceptions that are not MySqlException restore the controls and show the
                    ' exception's message.
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ChangeNotificación(Constantes.ctMensajeInicio)
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(argumento.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If
        End If

        ' This runs after a delete whether it succeeded or failed. Setting DatabaseAcción to
        ' Inicio makes FormClosing let the window close without a prompt.
        If argumento.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación Then
            'Cerrar la ventana ya que de otra manera no tendría sentido :P
            DatabaseAcción = DatabaseAcciónEnum.Inicio
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Instanciar el proceso recolector de información
    ''' </summary>
    ''' <param name="sender">Proviene del control que desencadenó el evento</param>
    ''' <param name="e">Contiene los argumentos reportados por el evento</param>
    ''' <remarks></remarks>
    Private Sub TrabajadorSegundoPlano(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' This runs on the worker thread. Any result or exception travels back only through the
        ' Argumentos object.
        Dim argumentoEntrada As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            Select Case argumentoEntrada.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    argumentoEntrada.Resultado = Database.Módulos.Generales.GruposUsuarios.Registro.GetSiguienteCódigo()
                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' With an empty code the Colección is filled through Add() with no parameters.
                    If ctrCódigo.Text.Length = 0 Then
                        argumentoEntrada.Resultado = New Database.Módulos.Generales.GruposUsuarios.Colección()
                        argumentoEntrada.Resultado.Add()
                    Else
                        If DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                            argumentoEntrada.Resultado = New Database.Módulos.Generales.GruposUsuarios.Colección()
                            ' Add mode checks for an exact code. The text is passed through
                            ' MySqlHelper.EscapeString before it is put inside the quotes.
                            argumentoEntrada.Resultado.Add(New Core.Database.Parámetros With {.Where = "ggus_cod = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & "'"})
                        Else
                            argumentoEntrada.Resultado = New Database.Módulos.Generales.GruposUsuarios.Colección()
                            ' Edit and delete search codes or names that begin with the text,
                            ' codes in descending order and then names in ascending order.
                            ' Example: "AD" matches a code "AD01" or a name starting with "AD".
                            argumentoEntrada.Resultado.Add(New Core.Database.Parámetros With {.Where = "ggus_cod LIKE '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & "%' OR ggus_nom LIKE '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & "%'", .OrderBy = "ggus_cod DESC, ggus_nom ASC"})
                        End If
                    End If
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Saving in any mode other than add or edit runs no database call but still
                    ' reports success.
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            objRegistro.AddRecord()
                        Case DatabaseAcciónEnum.Editar
                            objRegistro.UpdateRecord()
                    End Select
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()
                ' The loading and notification operations have no background work and complete at
                ' once.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

            End Select

            ' Success is marked only after the whole Select has run without an exception.
            argumentoEntrada.OperaciónCorrecta = True
            e.Result = argumentoEntrada
        Catch ex As Exception
            ' Every exception is caught and returned in Result. The completion handler therefore
            ' reads errors from HasExcepción and Excepción, not from e.Error.
            argumentoEntrada.Excepción = ex
            argumentoEntrada.HasExcepción = True
            argumentoEntrada.OperaciónCorrecta = False
            e.Result = argumentoEntrada
        End Try
    End Sub
#End Region

End Class
End Namespace
