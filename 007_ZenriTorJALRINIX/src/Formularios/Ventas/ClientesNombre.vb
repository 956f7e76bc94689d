' A dialog that collects a customer name and hands it back through the public Nombre field with
' DialogResult.Yes. On load it applies the working user's permissions to the toolbar and starts in
' add mode. Text and selection changes mark the form modified and choose between ctrPanelMoral and
' ctrPanelFísica from ctrTipoCliente. They also enable ctrGuardar only when that panel's required
' fields are filled. Focus events drive a character counter in the status bar, and Enter moves
' focus through the fields in a fixed order.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports DevComponents.Tree
Imports DevComponents.WinForms.DataGridView
Imports DevComponents.WinForms.DataGridView.Columns
Imports DevComponents.WinForms.DataVisualization
Imports DevComponents.WinForms.Drawing.Html
Imports DevComponents.WinForms.Drawing.Html.CssStyle
Imports DevComponents.WinForms.Drawing.Html.Dom
Imports DevComponents.WinForms.Drawing.Html.StylesheetSelector
Imports ZenriTor.Core
Imports ZenriTor.Core.Common
Imports ZenriTor.Core.Core
Imports ZenriTor.Core.FElectronica
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.ClientesServer
Imports ZenriTor.JALRINIX.Módulos.ProveedoresServer.Catálogo
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports server = ZenriTor.JALRINIX.Módulos.ClientesServer
Imports ZenriTor.JALRINIX.Controles
Imports ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.Ventas
Public Class ClientesNombre
    Inherits CatalogForm
    ''' <summary>
    ''' Filled only by the ctrGuardar click, so callers should read it only after DialogResult.Yes.
    ''' </summary>
    Public Nombre As String

    Public Sub New()
        InitializeComponent()
        Me.InicializaControles()
    End Sub

    Private Sub ClientesDirección_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' The check is inverted: having the add parameter among the user's action params for
        ' ClaveAutorizada removes the right to add, and the same holds for edit and delete below.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete

        Me.ControlesABloquear.Add(Me.ctrToolBar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Agregar

        ' Index 0 is the ctrPanelFísica layout, where ctrNombre and ctrAP are required and ctrAM
        ' is optional.
        Me.ctrTipoCliente.SelectedIndex = 0

        ' Showing and refreshing inside Load paints the form while the wait cursor is still set;
        ' Shown restores the default cursor afterwards.
        Me.Show()
        Me.Refresh()

    End Sub
    Private Sub ClientesNombre_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ClientesNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is swallowed so it never reaches a default button, and focus is moved by hand
        ' instead.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is Me.ctrTipoCliente
                    ' From ctrTipoCliente, focus goes to the first field of whichever panel the
                    ' current index shows.
                    If Me.ctrTipoCliente.SelectedIndex = 0 Then
                        Me.ctrNombre.Focus()
                    Else
                        Me.ctrNombreMoral.Focus()
                    End If
                ' On ctrNombreMoral, Enter is consumed and focus stays put.
                Case Me.ActiveControl Is Me.ctrNombreMoral

                Case Me.ActiveControl Is Me.ctrNombre
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrAP
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrAM
                    ' Enter on ctrAM wraps back to ctrNombre, closing the ctrNombre, ctrAP, ctrAM
                    ' loop.
                    Me.ctrNombre.Focus()
            End Select
        End If

    End Sub
    Private Sub ClientesNombre_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

    End Sub
    Private Sub ClientesDirección_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub ClientesNombre_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub
    Private Sub ClientesNombre_NotificaciónChanged(mensaje As String)

    End Sub
    ''' <summary>
    ''' Hidden toolbar items stay disabled whatever argument arrives; save and close are mirrored
    ''' onto the ctrGuardar and ctrCancelar buttons.
    ''' </summary>
    Private Sub ClientesNombre_ToolBarItemActionChange(Optional ByVal salvar As Boolean = True, Optional ByVal cerrar As Boolean = True, Optional ByVal nuevo As Boolean = True, Optional ByVal editar As Boolean = True, Optional ByVal eliminar As Boolean = True, Optional ByVal buscar As Boolean = True, Optional ByVal imprimir As Boolean = True) Handles Me.ToolBarItemActionChange
        Me.ctrToolItemSave.Enabled = salvar
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = cerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        ' For example, nuevo True with ctrToolItemNew hidden still yields Enabled False.
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, nuevo)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, editar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, eliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, buscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, imprimir)
    End Sub

    Private Sub Control_GotFocus(sender As Object, e As EventArgs) Handles ctrNombre.GotFocus, ctrNombreMoral.GotFocus, ctrAP.GotFocus, ctrAM.GotFocus, ctrTipoCliente.GotFocus
        ' ctrTipoCliente is routed here too, but it is not a text box, so the counter is left
        ' unchanged for it.
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ' Shows used against allowed length; 12 characters with MaxLength 50 give "12 de 50".
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                ' The status bar must recalculate its layout after an item's visibility changes,
                ' or the remaining items keep their old positions.
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles ctrNombre.LostFocus, ctrNombreMoral.LostFocus, ctrAP.LostFocus, ctrAM.LostFocus, ctrTipoCliente.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub Control_TextChanged(sender As Object, e As EventArgs) Handles ctrNombre.TextChanged, ctrNombreMoral.TextChanged, ctrAP.TextChanged, ctrAM.TextChanged, ctrTipoCliente.SelectedIndexChanged
        ' The double negation reduces to sender.Enabled, read late-bound on Object, so changes
        ' made while a control is disabled do not mark the form modified.
        If Not CBool(Not sender.Enabled) Then
            Me.Modificado = True

            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            End If

            Me.ChangeNotificación(String.Empty)

            ' Index 1 needs only a non-blank ctrNombreMoral; any other index needs both ctrNombre
            ' and ctrAP non-blank after trimming.
            If Me.ctrTipoCliente.SelectedIndex = 1 Then
                Me.ctrPanelFísica.Visible = False
                Me.ctrPanelMoral.Visible = True
                Me.CanSave = ctrNombreMoral.Text.Trim.Length > 0
            Else
                Me.ctrPanelMoral.Visible = False
                Me.ctrPanelFísica.Visible = True
                Me.CanSave = ctrNombre.Text.Trim.Length > 0 AndAlso ctrAP.Text.Trim.Length > 0
            End If

            Me.ctrGuardar.Enabled = Me.CanSave

        End If
    End Sub

    Private Sub Control_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        ' The double negation reduces to CausesValidation, so a button with it set to False does
        ' nothing here.
        If Not CBool(Not sender.CausesValidation) Then

            Select Case True
                Case sender Is Me.ctrGuardar
                    Me.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Me.Refresh()

                    If Me.ctrTipoCliente.SelectedIndex = 1 Then
                        Me.Nombre = Me.ctrNombreMoral.Text.Trim
                    Else
                        ' The name is built as ctrAP, then ctrAM, then ctrNombre. For ctrAP "X",
                        ' ctrAM "Y" and ctrNombre "Z", the result is X & MUESTRA_ESPACIO & Y &
                        ' MUESTRA_ESPACIO & Z. When ctrAM trims to NO_EXISTE, that middle part and
                        ' its separator are replaced by NO_EXISTE.
                        Me.Nombre = Me.ctrAP.Text.Trim & IIf(Me.ctrAM.Text.Trim <> NO_EXISTE, MUESTRA_ESPACIO & Me.ctrAM.Text.Trim, NO_EXISTE) & MUESTRA_ESPACIO & Me.ctrNombre.Text.Trim
                    End If


                    ' On a form shown with ShowDialog, setting DialogResult closes it and returns
                    ' Yes to the caller, which then reads Nombre.
                    Me.DialogResult = DialogResult.Yes

                Case sender Is Me.ctrCancelar
                    Me.DialogResult = DialogResult.Cancel
            End Select

        End If
    End Sub
End Class
End Namespace
