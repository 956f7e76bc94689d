' Dialog that asks for a name or number identifying the current order and hands it back through
' Referencia. When shown, it queries temporary records for the working branch and the register in
' Caja, and if any exist, the name box's custom button opens SeleccionarTicket so one can be
' picked instead of typed. Saving stores either the picked record or the typed text in Referencia
' and closes with DialogResult.Yes. The Modificado flag is set by typing and cleared by saving,
' and it decides whether closing asks for confirmation.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.FuncionesTa
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Formularios
Imports ZenriTor.JALRINIX.Formularios.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.PuntoDeVenta
Public Class NombreTicket

#Region " VARIABLES PRIVADAS "


#End Region

#Region " CONSTRUCTOR "

    Sub New()

        ' Llamada necesaria para el diseñador.
        Referencia = Nothing
        ' Caja is the register filter in both temporary-record queries, so a caller assigns it
        ' before showing the form; otherwise they filter on this placeholder text.
        Caja = "Sin descripción."

        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        InicializaControles()
        ' The custom button's icon is scaled to 12 by 12 pixels to fit inside the text box.
        ctrNombre.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.delete_, 12, 12)
    End Sub

#End Region

#Region " ZONA DE DECLARACIONES DE FUNCIONES Y PROCEDIMIENTOS "

#End Region

#Region " ZONA DE COMPORTAMIENTO DE LA CLASE "

    Private Sub NombreTicket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' Company and branch names are read from the Windows registry, with "Empresa" and
        ' "Sucursal" used when nothing is stored.
        Dim EmpresaNombre As String = CType(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RutaDeRegistroEmisoresYReceptores & EstructuraGlobal.DirectorioRegEdit, ValorRegistroEmpresaNombre, "Empresa"), String)
        Dim NombreSucursal As String = CType(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RutaDeRegistroEmisoresYReceptores & EstructuraGlobal.DirectorioRegEdit, ValorRegistroSucursalDeTrabajoNombre, "Sucursal"), String)

        ctrInformationItemTítulo.Text = "Datos del ticket  para la empresa " & EmpresaNombre & ".   "
        ctrToolItemDescription.Text = "Ingrese el número de ticket para identificar este pedido  en  " & NombreSucursal & ". Verifica no exista ya en la misma fecha de tu comercio."
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' A permission is granted when its parameter is absent from the user's action parameters
        ' for ClaveAutorizada; for example, if the list holds ParámetroEditar, CanEdit becomes
        ' False.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' Starts unmodified so that closing straight away does not prompt.
        Modificado = False
        Show()
        Refresh()
    End Sub

    Private Sub NombreTicket_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' The count of temporary records for this branch and register only decides whether the
        ' ticket-picking button is shown.
        Dim Aux As New Temporales.Colección
        Try
            Aux.FillRecords(New Core.Database.Parámetros With {.Where = "pvtem_suc = '" & EstructuraGlobal.SucursalDeTrabajo.Código &
                       "' AND pvtem_caj = '" & Caja & "'"})
        Catch ex As Exception
            ' On a failed query the error is shown and the handler returns early, leaving the
            ' custom button's visibility and the focus untouched.
            Me.Cursor = Cursors.Default
            Mensajes.Show(ex.Message, Me, SinInformaciToolStripMenuItem, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, ConsultaTicket, True, Nothing, 0)
            Exit Sub
        End Try

        ctrNombre.ButtonCustom.Visible = Aux.Count > 0
        Aux = Nothing

        ChangeNotificación(MensajeEsperandoNombreReferencia)

        Me.Cursor = Cursors.Default

        ' Puts the caret after any preset text so typing appends to it.
        ctrNombre.SelectionStart = ctrNombre.Text.Length
        ctrNombre.Focus()
    End Sub

    Private Sub NombreTicket_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is always swallowed, but it saves only when the name box has focus and holds
        ' non-blank text; PerformClick routes it through the same enabled check as a real click.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            If ActiveControl Is ctrNombre AndAlso ctrNombre.Text.Trim.Length > 0 Then
                ctrGuardar.PerformClick()
            End If
        End If
    End Sub

    Private Sub NombreTicket_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Closing is refused outright while the background worker runs; otherwise unsaved changes
        ' need an explicit Yes, and any other answer, including the default No, keeps the form
        ' open.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        Else
            If Modificado Then
                If Mensajes.ShowNotSaveMessage(Me, MensajeSalirSinGuardar, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, ConsultaTicket, True, Nothing, 0).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        End If

    End Sub

    Private Sub InicializaVariablesLocales() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub NombreTicket_ToolBarItemActionChange(ByVal ActionText As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Each flag enables its toolbar item, but a hidden item stays disabled whatever is passed, and
    ''' the Guardar button follows the toolbar save item.
    ''' </summary>
    Private Overloads Sub ActualizaHabilitacionDeElementos(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True,
                                                           Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True,
                                                           Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True,
                                                           Optional ByVal Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub

#Region " Zona de validación automática de datos "

    Private Sub ctrNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.GotFocus

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ' Shows used versus maximum characters, so 7 characters in a box limited to 50 gives
            ' "7/50"; the status bar lays out again only when the label's visibility actually
            ' changes.
            ctrStatusBarCaracteresDisponibles.Text = CStr(FormatNumber(sender.Text.Length, 0) & "/" & FormatNumber(sender.MaxLength, 0))
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If


    End Sub

    Private Sub ctrNombre_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.LostFocus

        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If

    End Sub

    Private Sub ctrNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.TextChanged

        ' Changes not flagged by the control's IsChangingValue property, read late-bound on
        ' sender, are ignored.
        If Not sender.IsChangingValue Then Exit Sub

        Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = CStr(FormatNumber(sender.Text.Length, 0) & "/" & FormatNumber(sender.MaxLength, 0))
        End If
        ChangeNotificación(MensajeNoGuardadoPorqueFaltaInformación)
        ' Saving is allowed only for non-blank text: "  " trims to length 0 and disables
        ' ctrGuardar, while " A1 " enables it.
        CanSave = ctrNombre.Text.Trim.Length > 0
        ctrGuardar.Enabled = CanSave
    End Sub

#End Region

    Private Sub ctrParaLabelX11_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelX11.SizeChanged
        LabelX11.Refresh()
        ' Places the name box 20 pixels right of the label and stretches it to leave the label's
        ' left margin plus 10 pixels on the right; with a 500-pixel panel and a label at Left 10
        ' with Width 80, the box gets Left 110 and Width 500-110-10-10 = 370.
        ctrNombre.Left = LabelX11.Left + LabelX11.Width + 20

        ctrNombre.Width = ctrShadowPanel.Width - ctrNombre.Left - LabelX11.Left - 10

        ' Centres the label vertically and aligns the box with it; a 40-pixel panel and a 20-pixel
        ' label give Top 10.
        LabelX11.Top = CInt((ctrShadowPanel.Height - LabelX11.Height) / 2)
        ctrNombre.Top = LabelX11.Top
    End Sub

    Private Sub ctrNombre_ButtonCustomClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrNombre.ButtonCustomClick
        ChangeNotificación(MensajeEsperandoSelecciónTicket)

        ' Runs the same query as the Shown handler, so the list reflects the records at the moment
        ' of the click.
        Dim Aux As New Temporales.Colección
        Try
            Aux.FillRecords(New Core.Database.Parámetros With {.Where = "pvtem_suc = '" & EstructuraGlobal.SucursalDeTrabajo.Código &
                            "' AND pvtem_caj = '" & Caja & "'"})
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Mensajes.Show(ex.Message, Me, SinInformaciToolStripMenuItem, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, ConsultaTicket, True, Nothing, 0)
            Exit Sub
        End Try
        ChangeNotificación(MensajeEsperandoSelecciónTicket)
        Dim fForm As New SeleccionarTicket With {.HelpId = HelpId}
        ' Each temporary record becomes one choosable entry in the selection dialog.
        For Each Registro As Temporales.Registro In Aux
            fForm.CargarTicket(Registro)
        Next

        Dim TicketElegido As Boolean = fForm.ShowDialog(Me) = DialogResult.Yes
        If TicketElegido Then
            ' The chosen record is kept in Tag so that saving returns the record itself rather
            ' than its displayed name.
            ctrNombre.Tag = fForm._Ticket
            ctrNombre.Text = fForm._Ticket.Nombre.ToUpper
        End If

        fForm.Dispose()
        fForm = Nothing

        ' After a ticket is picked, the dialog saves straight away unless the name still equals the
        ' placeholder text.
        If TicketElegido AndAlso ctrNombre.Text.Trim <> "Sin descripción." Then ctrGuardar.PerformClick()

    End Sub

    ''' <summary>
    ''' Result of the dialog: Nothing until saved, then the picked record or the typed text.
    ''' </summary>
    Public Referencia As Object
    Public Caja As String

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        ' Both buttons share this handler, and a disabled sender is ignored, which also covers the
        ' PerformClick calls elsewhere in this form.
        If Not sender.Enabled Then Exit Sub

        Dim ActivarGuardar As Boolean = True

        ' ActivarGuardar is always True, so these tests reduce to which button raised the event.
        If ActivarGuardar = (sender Is ctrGuardar) Then
            If ctrNombre.Tag IsNot Nothing Then
                ' A picked record in Tag takes precedence over whatever text is in the box.
                Referencia = ctrNombre.Tag
            Else
                Referencia = ctrNombre.Text
            End If
            ' Modificado is cleared before DialogResult is set so that the resulting close skips
            ' the unsaved-changes prompt in FormClosing.
            Modificado = False
            Me.Cursor = Cursors.Default
            DialogResult = DialogResult.Yes
        ElseIf ActivarGuardar = (sender Is ctrCancelar) Then

            ' Cancel leaves Modificado as it is, so after an edit the FormClosing prompt still
            ' asks before the form closes.
            DialogResult = DialogResult.Cancel
        End If
    End Sub

#End Region

End Class
End Namespace
