' Shows a list of colonias as a selection dialog and returns the one the user picks. Nodes added
' through CargarColonia keep the colonia value in Tag. On Load the catalog permissions and
' lockable panels are set, and on Shown the first node is selected and focused. Enter or a
' double-click accepts, and a letter or digit key jumps to a matching node. Accepting copies the
' selected node's Tag into _Colonia and ends the dialog with DialogResult.Yes, while cancelling
' ends it with Cancel.
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports DevComponents.AdvTree
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Especiales
Public Class SeleccionarColonia
    Inherits CatalogForm

    ''' <summary>
    ''' Holds the Tag of the chosen node, the raw colonia string from CargarColonia, once the dialog
    ''' ends with DialogResult.Yes.
    ''' </summary>
    Public _Colonia As Object

    Dim Metodo As String = My.AppResources.CargarInformacionDeColonias

#Region "Init"

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        InicializaControles()


    End Sub
#End Region

#Region "Load"

    Private Sub Load_Normal(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The wait cursor stays on until the end of Shown_Normal, which restores the default
        ' cursor.
        Me.Cursor = Cursors.WaitCursor

        'Obtener las acciones especiales que tiene acceso el usuario para esta pantalla
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        ' Definir Permisos de Catalogo de Colonias
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' Each permission is granted only when the user's action parameters for ClaveAutorizada do
        ' not contain the matching constant.
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)


        ' These are registered before BloquearControles(True) is called when a colonia is
        ' accepted.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        Me.Show()
        Me.Refresh()

    End Sub

#End Region

#Region "Shown"

    Private Sub Shown_Normal(sender As Object, e As EventArgs) Handles MyBase.Shown

        ChangeNotificación(Constantes.MensajeCargandoInformación)

        ' The selection is guarded because the list can be empty.
        If Me.ctrListado.Nodes.Count > 0 Then
            Me.ctrListado.SelectedNode = Me.ctrListado.Nodes(0)
        End If

        Me.ctrListado.Focus()

        ChangeNotificación(Constantes.MensajeEsperandoSelecciónColonia)

        Me.Cursor = Cursors.Default

        Me.ctrListado.Focus()

    End Sub


#End Region

#Region "Eventos de Teclado"

    Private Sub CatalogForm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Character 13 is Enter, so Enter behaves like pressing Aceptar.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Me.ctrAceptar.PerformClick()
        End If
    End Sub
    Private Sub CatalogForm_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

        ' ChrW(KeyCode) gives the uppercase letter or the top-row digit. StartsWith is
        ' case-sensitive, so only node texts that begin with that exact character match.
        If "ABCDEFGHIJKLMNÑOPQRSTUVWXYZ1234567890".Contains(ChrW(e.KeyCode)) Then

            Dim ENC As Boolean = False
            Dim LetraPresionada As String = ChrW(e.KeyCode)
            Dim FinNodos As Integer = Me.ctrListado.Nodes.Count - 1
            Dim InicioBusqueda As Integer = 0

            If Not Me.ctrListado.SelectedNode Is Nothing Then
                ' The search starts after the current node, so pressing the same key again cycles
                ' through the matches.
                InicioBusqueda = Me.ctrListado.SelectedIndex + 1
            End If

            'Buscar hasta el final
            For I As Integer = InicioBusqueda To FinNodos
                ' Text includes the NombreColonia prefix added in CargarColonia, so the match is
                ' made against the prefixed text.
                If Me.ctrListado.Nodes(I).Text.Trim.StartsWith(LetraPresionada) Then
                    ENC = True
                    Me.ctrListado.SelectedIndex = I
                    Exit For
                End If
            Next

            'Buscar desde el inicio
            If Not ENC Then
                ' Wraps around to the start. With 5 nodes and index 2 selected, the first pass
                ' checks 3 to 4 and this pass checks 0 to 3, so the current node is chosen again
                ' if it is the only match. With an empty list both ranges run from 0 to -1 and
                ' nothing happens.
                For I As Integer = 0 To Math.Min(InicioBusqueda, FinNodos)
                    If Me.ctrListado.Nodes(I).Text.Trim.StartsWith(LetraPresionada) Then
                        ENC = True
                        Me.ctrListado.SelectedIndex = I
                        Exit For
                    End If
                Next
            End If

        End If
    End Sub


#End Region

#Region "Eventos del Módulo"

    Private Sub DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub ToolBarItemActionChange(ByVal accion As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    Private Sub ChangeEstadoControles(Optional ByVal Salvar As Boolean = True,
                                    Optional ByVal Cancelar As Boolean = True,
                                    Optional ByVal Agregar As Boolean = True,
                                    Optional ByVal Editar As Boolean = True,
                                    Optional ByVal Eliminar As Boolean = True,
                                    Optional ByVal Buscar As Boolean = True,
                                    Optional ByVal Imprimir As Boolean = True)

        Me.ctrToolItemSave.Enabled = Salvar
        Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = Cancelar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, Agregar)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, Editar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, Eliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, Buscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, Imprimir)


    End Sub

    Sub CargarColonia(ByVal Colonia As String)

        ' The display text is prefixed, but Tag keeps the plain colonia, and _Colonia is later
        ' read from Tag.
        Dim nodo As New Node With {.Text = My.Resources.NombreColonia & Colonia, .Image = My.Resources.Instagram, .Tag = Colonia}

        ctrListado.Nodes.Add(nodo)

    End Sub

#End Region

#Region "Eventos de Control"

    Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
        ' Aceptar is enabled only while a node is selected, and the accept branch relies on this
        ' when it reads SelectedNode.Tag.
        ctrAceptar.Enabled = (Not Me.ctrListado.SelectedNode Is Nothing)
    End Sub

    Private Sub ctrListado_NodeDoubleClick(sender As Object, e As TreeNodeMouseEventArgs) Handles ctrListado.NodeDoubleClick
        ctrAceptar.PerformClick()
    End Sub

    Private Sub ctrBarraBotones_CommandClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        ' The check is late-bound. A disabled button does nothing.
        If Not sender.enabled Then Exit Sub

        Select Case True
            Case sender Is Me.ctrAceptar

                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(My.Resources.Mensaje_ObteniendoInformación)

                ' Repaints so that the lock, the progress and the message appear before the dialog
                ' closes.
                Me.Refresh()

                'Obtener Id de Colonia
                Me._Colonia = Me.ctrListado.SelectedNode.Tag

                ' Setting DialogResult closes a modal form. The caller should read _Colonia only
                ' when the result is Yes.
                Me.DialogResult = DialogResult.Yes

            Case sender Is Me.ctrCancelar
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub

#End Region

End Class
End Namespace
