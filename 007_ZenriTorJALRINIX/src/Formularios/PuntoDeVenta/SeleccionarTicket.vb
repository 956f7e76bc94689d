' Shows a modal list of temporary ticket records and returns the one the user picks. The caller
' adds each record with CargarTicket before showing the form, and each record is kept in its
' node's Tag. When the form is shown, the first node is selected. Letter keys jump between
' entries, and Enter or a double-click runs Aceptar. Aceptar copies the selected record into
' _Ticket and closes with DialogResult.Yes, while Cancelar closes with DialogResult.Cancel.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.PuntoDeVenta
Public Class SeleccionarTicket

#Region "Variables"
    Private strNombreAplicacion As String
    ''' <summary>
    ''' Filled only when Aceptar is clicked. If the form was cancelled, callers should read this
    ''' only after checking for DialogResult.Yes.
    ''' </summary>
    Public _Ticket As Temporales.Registro
#End Region

#Region "Constructor"
    Public Sub New()
        strNombreAplicacion = My.Resources.Recursos.SeleccionarTicket03

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InicializaControles()
    End Sub
#End Region

#Region "Eventos de la forma"
    Private Sub Frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        'Establece los privilegios de seguridad 
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Each flag is True when the action's parameter list does not contain the matching
        ' constant, so a listed parameter denies that action.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' Registers the work area and the button bar, the controls that BloquearControles acts on
        ' when Aceptar locks the form.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ChangeNotificación(Constantes.MensajeCargandoInformación)

        ' With no tickets loaded, nothing is selected, so SelectedIndexChanged does not fire and
        ' Aceptar keeps its designer state.
        If ctrListado.Nodes.Count > 0 Then
            ctrListado.SelectedNode = ctrListado.Nodes(0)
        End If

        ctrListado.Focus()

        ChangeNotificación(Constantes.MensajeEsperandoSelecciónTicket)
        Me.Cursor = Cursors.Default

        ctrListado.Focus()
    End Sub

    Private Sub Frm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            ctrAceptar.PerformClick()
        End If
    End Sub

    Private Sub Frm_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Select Case True
            ' Only these uppercase letters start a search. ChrW of the key code gives the letter
            ' because the Keys values for letters match their uppercase character codes.
            Case "ABCEFILMNOPVU".Contains(CStr(ChrW(e.KeyCode)))
                Dim blnBuscando As Boolean = False
                Dim strBuscar As String = CStr(ChrW(e.KeyCode))
                Dim iWhile As Integer = ctrListado.Nodes.Count - 1
                ' The search starts just after the current selection and then wraps to the top.
                ' For example, with five nodes, index 2 selected and B pressed, indexes 3 and 4
                ' are checked, then 0, 1 and 2.
                Dim inicio As Integer = 0
                If Not ctrListado.SelectedNode Is Nothing Then
                    inicio = ctrListado.SelectedIndex + 1
                End If
                For i = inicio To iWhile
                    If ctrListado.Nodes(i).Text.Trim.StartsWith(strBuscar) Then
                        blnBuscando = True
                        ctrListado.SelectedIndex = i
                        Exit For
                    End If
                Next

                ' The wrap-around pass ends at the current node, so it is only reselected when no
                ' other node matches.
                If Not blnBuscando Then
                    For i = 0 To inicio - 1
                        If ctrListado.Nodes(i).Text.Trim.StartsWith(strBuscar) Then
                            blnBuscando = True
                            ctrListado.SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If
        End Select
    End Sub

#End Region

#Region "Eventos y métodos de la plantilla"
    Private Sub Frm_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub
    Private Sub Frm_ToolBarItemActionChange(strTexto As String) Handles MyBase.ToolBarItemActionChange
    End Sub
    Private Sub ControlesDeBarraHabilitar(Optional ByVal grabar As System.Boolean = True, Optional ByVal abandonar As System.Boolean = True, Optional ByVal agregar As System.Boolean = True, Optional ByVal editar As System.Boolean = True, Optional ByVal eliminar As System.Boolean = True, Optional ByVal buscar As System.Boolean = True, Optional ByVal imprimir As System.Boolean = True)
        ctrToolItemSave.Enabled = grabar
        ctrAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = abandonar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ' A hidden toolbar item is always disabled, whatever argument is passed. Aceptar and
        ' Cancelar simply mirror the save and close items.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, agregar)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, imprimir)
    End Sub
#End Region


#Region "Métodos propios"

    ''' <summary>
    ''' The record is stored in the node's Tag, which is where Aceptar reads it back. Entries appear
    ''' in the order they are added.
    ''' </summary>
    Public Sub CargarTicket(Ticket As Temporales.Registro)
        Dim x As New Node
        x.Text = My.Resources.Recursos.SeleccionarTicket04 & Ticket.Nombre.ToUpper
        x.Image = My.Resources.ListDocuments
        x.Tag = Ticket

        ctrListado.Nodes.Add(x)
    End Sub

#End Region


#Region "Eventos de Listado"
    Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
        ' Aceptar is enabled only while a node is selected, which guards the Tag read in the click
        ' handler.
        ctrAceptar.Enabled = (Not ctrListado.SelectedNode Is Nothing)
    End Sub

    Private Sub ctrListado_NodeDoubleClick(sender As Object, e As TreeNodeMouseEventArgs) Handles ctrListado.NodeDoubleClick
        ctrAceptar.PerformClick()
    End Sub

    Private Sub ctrButtonsBar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click
        ' The sender is late-bound, so this checks the button's own Enabled state and ignores
        ' clicks on a disabled button.
        If Not sender.Enabled Then Exit Sub
        Select Case True
            Case sender Is ctrAceptar
                BloquearControles(True)
                ChangeProgresoControl(True, True)

                'Se ha seleccionado un ticket
                ChangeNotificación(My.Resources.Recursos.SeleccionarTicket05)
                Me.Refresh()

                ' This relies on a selected node. The enabled check above, together with the rule
                ' in SelectedIndexChanged, ensures that one exists.
                _Ticket = ctrListado.SelectedNode.Tag

                ' Setting DialogResult on a form shown with ShowDialog closes it and returns this
                ' value to the caller.
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Case sender Is ctrCancelar
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

#End Region

End Class

End Namespace
