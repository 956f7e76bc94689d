' Builds a list of consecutive serial numbers from a starting serial typed by the user and a
' quantity capped by CantidadMáxima. Load applies the user's privileges and hides or disables
' controls, then Shown puts the form in add mode and resets the fields through SetCampos. Text
' changes decide whether Save is enabled. Save fills objColección by chaining
' Funciones.Folios.GetSiguienteFolio from the starting value and closes with DialogResult.Yes. The
' caller can read the list after that result.
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms.Clases
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Inventarios.Artículo
Public Class NúmerosDeSerieConsecutivos
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Save replaces this list with a new instance, so a reference taken before Save does not see
    ''' the generated serials.
    ''' </summary>
    Public WithEvents objColección As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Serves as both the quantity control's maximum and its starting value. It must be set before
    ''' Load, because Load copies it into MaxValue only once.
    ''' </summary>
    Public CantidadMáxima As Integer = 1
    ''' <summary>
    ''' Stays Nothing when the style has no such attribute. In that case the search icon keeps its
    ''' resized colours.
    ''' </summary>
    Dim objColorFondoEtiquetaCampoTextoControl = Nothing

    Public Sub New()
        InitializeComponent()
        InicializaControles()
        ' The icon is shrunk to 12x12 first. It is recoloured below with the style's label
        ' background colour only when that attribute exists.
        Me.ctrNúmeroDeSerie.ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        objColorFondoEtiquetaCampoTextoControl = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrNúmeroDeSerie), "ColorFondoEtiquetaCampoTextoControl")
        If objColorFondoEtiquetaCampoTextoControl IsNot Nothing Then
            Me.ctrNúmeroDeSerie.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(Me.ctrNúmeroDeSerie.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorFondoEtiquetaCampoTextoControl, Color), True)
        End If
    End Sub

    Private Sub CatalogForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        '/ Toma Privilegios del usuario obtenidos al entrar al sistema
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' Each permission is the negation of Contains, so listing a parameter for this key denies
        ' that action.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        '/ Controles que se bloquean mientras se procesa
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        '/ Oculta controles necesarios
        Me.ctrAyuda.Visible = False
        ' Save starts disabled. Only the TextChanged handler enables it.
        Me.ctrGuardar.Enabled = False
        Me.ctrNúmeroDeSerie.ButtonCustom.Visible = False
        Me.ctrCantidad.MaxValue = CantidadMáxima

        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub CatalogForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Modificado = False
        ChangeProgresoControl(False, True)
        DesbloquearControles(True)
        ' FormularioAcción must be set before SetCampos, because SetCampos branches on it.
        FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Agregar
        SetCampos()
        Cursor = Cursors.Default
        Me.ctrNúmeroDeSerie.Focus()
    End Sub

    ''' <summary>
    ''' Enter is marked handled. From the serial field it moves to the next control in tab order.
    ''' From the quantity it returns to the serial field.
    ''' </summary>
    Private Sub CatalogForm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrNúmeroDeSerie
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrCantidad
                    Me.ctrNúmeroDeSerie.Focus()
            End Select
        End If
    End Sub

    Private Sub CatalogForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused outright while the background worker runs.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If
        ' With unsaved changes, any answer other than Yes keeps the form open.
        If Modificado AndAlso Mensajes.ShowNotSaveMessage(Me, , True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado <> DialogResult.Yes Then e.Cancel = True
    End Sub

    Private Sub SetCampos()
        Select Case FormularioAcción
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Consultar
                HabilitarTipoControles(False, True, False, False, False, False, False)
                Me.ctrNúmeroDeSerie.Enabled = False
                Me.ctrCantidad.Enabled = False
                Me.ctrNúmeroDeSerie.Text = ""
                Me.ctrCantidad.Value = CantidadMáxima
                Me.Modificado = False
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Agregar
                HabilitarTipoControles(False, True, False, False, False, False, False)
                Me.ctrNúmeroDeSerie.Enabled = True
                Me.ctrCantidad.Enabled = True
                Me.ctrNúmeroDeSerie.Text = ""
                ' Clears any record picked in an earlier session so the new serial starts empty.
                Me.ctrNúmeroDeSerie.RegistroSeleccionado = Nothing
                Me.ctrCantidad.Value = CantidadMáxima
        End Select
    End Sub

    Private Sub CatalogForm_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub CatalogForm_ToolBarItemActionChange(Acción As String) Handles Me.ToolBarItemActionChange

    End Sub

    Private Sub HabilitarTipoControles(
        Optional bGrupoPanelControles As Boolean = True, Optional bGrupoCampos As Boolean = True,
        Optional bGrupoCampos2 As Boolean = True, Optional bGrupoPanelDatos As Boolean = True, Optional bGrupoPanelToolBox As Boolean = True,
        Optional bGrupoCampos3 As Boolean = True, Optional bGrupoCampos4 As Boolean = True)

    End Sub

    Private Sub ctrNúmeroDeSerie_EsperandoSelección(sender As Object) Handles ctrNúmeroDeSerie.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    Private Sub ctrNúmeroDeSerie_GotFocus(sender As Object, e As EventArgs) Handles ctrNúmeroDeSerie.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Nuevo.Length, 0) + " de " + FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrNúmeroDeSerie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctrNúmeroDeSerie.KeyPress
    End Sub

    Private Sub ctrNúmeroDeSerie_TextChanged(sender As Object, e As EventArgs) Handles ctrNúmeroDeSerie.TextChanged
        ' Changes that the control does not flag as modified are ignored.
        If Not sender.Modificado Then Exit Sub
        ChangeNotificación(Constantes.MensajeGenerandoNúmerosDeSerieConsecutivos)
        ' Save needs non-blank text and a positive quantity. This handler re-evaluates it only
        ' when the text changes, not when the quantity changes.
        Me.ctrGuardar.Enabled = Me.ctrNúmeroDeSerie.Text.Trim.Length > 0 AndAlso Me.ctrCantidad.Value > 0
    End Sub

    Private Sub Botones_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        ' The click is ignored unless the button reports it is processing.
        If Not sender.Procesando Then Exit Sub
        Select Case True
            Case sender Is Me.ctrGuardar
                objColección = New List(Of String)
                Dim aCadena As String = Me.ctrNúmeroDeSerie.Text.Trim
                ' The starting serial is included, and each later one is the next folio of the
                ' previous. For example, with quantity 3 the list is the start, its next folio,
                ' and that folio's next. The next folio computed after the final entry is
                ' discarded.
                For i As Integer = 1 To Me.ctrCantidad.Value
                    objColección.Add(aCadena)
                    aCadena = Funciones.Folios.GetSiguienteFolio(aCadena, True)
                Next
                ' Modificado is cleared before DialogResult closes the form, so FormClosing does
                ' not show the unsaved-changes prompt.
                Modificado = False
                Me.DialogResult = DialogResult.Yes
            Case sender Is Me.ctrCancelar
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub
End Class
End Namespace
