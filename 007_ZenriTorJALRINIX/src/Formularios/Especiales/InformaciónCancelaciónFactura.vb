' A dialog that asks for cancellation reasons, chosen with four check boxes, and for a
' substitution UUID text. It returns DialogResult.Yes from the save button or Cancel from the
' cancel button. Load copies the public default into the UUID box and runs the shared change
' handler, so the enabling and Save state match the starting values. That handler enables the UUID
' box only while the first reason is checked. It allows saving unless that reason is checked and
' the trimmed text is not 36 characters. Focus events show and hide a character counter in the
' status bar.
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.My.Resources

Namespace Formularios.Especiales
''' -----------------------------------------------------------------------------
''' <summary>
''' Formulario especial. Solicita al usuario el u.u.i.d. de sustitución 
''' </summary>
''' -----------------------------------------------------------------------------
Partial Public Class InformaciónCancelaciónFactura
    Inherits Core.Forms.Templates.CatalogForm

#Region " Campos "

    ''' <summary>
    ''' Load copies this into the UUID box, so a caller must set it before the form loads for it to
    ''' have any effect.
    ''' </summary>
    Public _UUIDDeSustituciónDefault As String = Valores.val_00_form

#End Region

#Region " Constructores "

    Public Sub New()

        'Llamada necesaria por el Diseñador de Windows Forms.
        InitializeComponent()

        'Inicializa los controles definidos por el usuario
        InicializaControles()

        'Asigna el tamaño del formulario.
        Me.Size = New Size(Me.Width, Me.Height)
        Me.StartPosition = FormStartPosition.CenterScreen

    End Sub

#End Region

#Region " Eventos de Formularios "

    Private Sub InformaciónCancelaciónFactura_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        'Asigna los controles que se deben bloquear en caso de que se procese una operación que requiera recursos importantes y lleve su tiempo.
        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(Me.ctrButtonsBar)

        ctrUUIDDeSustitución.Text = _UUIDDeSustituciónDefault
        ' Applies the enable and Save rules before any user input, but only if the UUID box is
        ' already enabled at this point, because the handler returns early for a disabled sender.
        CheckBox_ValueChanged(ctrUUIDDeSustitución, EventArgs.Empty)

        ' Showing and refreshing inside Load paints the form before Shown runs, while the wait
        ' cursor is still set.
        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub InformaciónCancelaciónFactura_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ChangeNotificación(Mensajes.msg_Cargado_lista)

        ' Restores the cursor that Load switched to the wait cursor.
        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' F6 is marked handled and its key press is suppressed, so it produces no input.
    ''' </summary>
    Private Sub InformaciónCancelaciónFactura_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub InformaciónCancelaciónFactura_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is swallowed for every control, but it moves focus forward only when the UUID box
        ' is active.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            e.Handled = True

            'Funciona como Keys.Tab
            If ActiveControl Is ctrUUIDDeSustitución Then
                ProcessTabKey(True)
            End If
        End If
    End Sub

#End Region

#Region " Eventos de la Base de Datos y Barra de Herramientas "

    Private Sub Form_DatabaseActionChanged() Handles Me.DatabaseActionChanged




    End Sub

    Private Sub Form_ToolBarItemActionChange(ByVal Name As String) Handles Me.ToolBarItemActionChange



    End Sub

    ''' <summary>
    ''' Each toolbar item for Save and Close is mirrored onto its button. A hidden toolbar item
    ''' stays disabled whatever argument is passed; for example, an invisible print item with
    ''' printEnabled True still gets False.
    ''' </summary>
    Private Sub Form_ToolBarItemsSetEnabled(Optional ByVal saveEnabled As Boolean = True, Optional ByVal closeEnabled As Boolean = True, Optional newEnabled As Boolean = True, Optional ByVal editEnabled As Boolean = True, Optional ByVal deleteEnabled As Boolean = True, Optional ByVal searchEnabled As Boolean = True, Optional ByVal printEnabled As Boolean = True)

        ctrToolItemSave.Enabled = saveEnabled
        ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = closeEnabled
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, newEnabled)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, editEnabled)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, deleteEnabled)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, searchEnabled)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, printEnabled)

    End Sub

#End Region

#Region " Eventos y Métodos de Controles "

#Region " Método Change - using (x) "

    Private Sub StatusBar(sender As Object, e As EventArgs) Handles _
            ctrUUIDDeSustitución.GotFocus

        If TypeOf (sender) Is TextBoxX OrElse
          TypeOf (sender) Is PasswordTextBoxX Then

            ' The text shows current length, message, then maximum; for example, 10 typed
            ' characters with MaxLength 36 show "10", the message, then "36".
            ctrStatusBarCaracteresDisponibles.Text = _
              FormatNumber(sender.Text.Length, 0) &
              Mensajes.msg_CharsAvailable &
              FormatNumber(sender.MaxLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ' The status bar is recalculated after its visibility changes so the remaining
                ' items lay out again.
                ctrStatusBar.RecalcLayout()
            End If

        End If

    End Sub

    Private Sub ctrUUIDDeSustitución_LostFocus(sender As Object, e As EventArgs) Handles ctrUUIDDeSustitución.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

#End Region

#Region " Método Validated - using (x) "


    Private Sub CheckBox_ValueChanged(CheckBox As Object, e As EventArgs) Handles ctrMotivo01.CheckValueChanged, ctrMotivo02.CheckValueChanged, ctrMotivo03.CheckValueChanged, ctrMotivo04.CheckValueChanged, ctrUUIDDeSustitución.TextChanged
        ' Enabled is read late bound, so any sender exposing it works. Text changes from a
        ' disabled UUID box are ignored and do not recompute the Save state.
        If Not CheckBox.enabled Then Exit Sub

        'Este método procesa todos los cambios CheckValueChanged y TextChanged...
        'dentro del formulario.
        'Su funcionalidad actual es:
        ' > Marcar el formulario como modificado.
        ' > Desplegar en la barra de estado la cantidad de carácteres disponibles
        '   en el control.
        ' > Activar / desactivar el botón de guardar si es que amerita.

        Me.ctrUUIDDeSustitución.Enabled = ctrMotivo01.Checked
        ' Every change that passes the enabled check marks the form modified, including the call
        ' made during Load.
        Modificado = True

        If TypeOf (CheckBox) Is TextBoxX OrElse
           TypeOf (CheckBox) Is PasswordTextBoxX Then

            'Si la liga que causó este evento es un TextBox entonces...
            'Identificar la cantidad de carácteres disponibles.
            ctrStatusBarCaracteresDisponibles.Text =
              FormatNumber(CheckBox.Text.Length, 0) &
              Mensajes.msg_CharsAvailable &
              FormatNumber(CheckBox.MaxLength, 0)

        End If

        ChangeNotificación(Mensajes.msg_Cargado_lista)

        CanSave = True
        If ctrMotivo01.Checked Then
            ' Only length is checked: a 36-character value with surrounding spaces passes after
            ' Trim, while 35 characters disables Save.
            CanSave = ctrUUIDDeSustitución.Text.Trim.Length = 36
        End If

        ctrGuardar.Enabled = CanSave

    End Sub

    Private Sub ctrSave_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        ' Enabled is read late bound, so a click from a disabled button leaves DialogResult unset.
        If Not sender.enabled Then Exit Sub

        ' Select Case True picks whichever button raised the click; the result it sets is what the
        ' caller reads when the dialog closes.
        Select Case True
            Case sender Is ctrGuardar
                Me.DialogResult = DialogResult.Yes
            Case sender Is ctrCancelar
                Me.DialogResult = DialogResult.Cancel
        End Select

    End Sub

#End Region

#End Region

End Class
End Namespace
