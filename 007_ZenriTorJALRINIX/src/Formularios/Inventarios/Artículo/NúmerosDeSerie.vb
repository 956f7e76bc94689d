' Collects a fixed number of serial numbers for one inventory item, one per row of a single-column
' capture grid that checks for duplicates. Serials arrive by typing into the search box, by the
' bulk-entry or consecutive-range dialogs, or by a background MySQL lookup. Each serial is first
' checked against SeriesCapturadasPreviamente and skipped with an error tone if it is already
' there. After every grid change the remaining count is recalculated, the entry box is disabled
' once the target is reached, and the save button is clicked automatically. Saving copies the rows
' into objColección and returns DialogResult.Yes, so the caller must set objRegistro,
' TotalSeriesNecesarias and the optional fields before showing the form, because Load reads them.
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.AdvTree
Imports ZenriTor.Core.Forms.Controles.SearchTextBoxX
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos
Namespace Formularios.Inventarios.Artículo
Public Class NúmerosDeSerie

#Region "Variables"

    ''' <summary>
    ''' Item record being serialised. Load reads LongitudDeSeries and the background query reads
    ''' Código, so it must be assigned before the form loads. It is also handed on to the bulk-entry
    ''' dialog.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Inventarios.Artículos.Registro

    ''' <summary>
    ''' Receives the first-cell text of every grid row, in row order, only when save is clicked. It
    ''' is appended to, not cleared, so the caller should read it after a DialogResult.Yes.
    ''' </summary>
    Public WithEvents objColección As New List(Of String)

    ''' <summary>
    ''' Serials that already exist. VieneDeLaDB rejects any exact match. Nothing disables the check.
    ''' </summary>
    Public SeriesCapturadasPreviamente As List(Of String)

    ''' <summary>
    ''' When not empty, titles the list and fills the status bar, cut to 20 characters.
    ''' </summary>
    Public NombreReferencia As String = ctrTextoVacío

    ''' <summary>
    ''' Target serial count. It drives the "Faltan" counter, whether the entry box and the
    ''' consecutive button are enabled, and the automatic save once the grid row count equals it.
    ''' </summary>
    Public TotalSeriesNecesarias As Integer = 0

    ''' <summary>
    ''' Read once at load to show or hide the consecutive-range button.
    ''' </summary>
    Public PermitirConsecutivos As Boolean = False

    ''' <summary>
    ''' SymbolColor attribute of the entry box's style. When it is Nothing, the search icon keeps
    ''' its original colours.
    ''' </summary>
    Dim objIconoCapturar As Object = Nothing

#End Region

#Region "Constructor"

    Public Sub New()

        InitializeComponent()

        InicializaControles()

        'Se ajusta el icono del botón de búsqueda al color del estilo.
        ctrNúmeroDeSerie.ButtonCustom.Image = Imágenes.Resize(My.Resources.Resources.Search, 12, 12)

        ' The resized search icon is recoloured only if the current style defines a symbol colour.
        objIconoCapturar = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrNúmeroDeSerie), "SymbolColor")

        If objIconoCapturar IsNot Nothing Then
            ctrNúmeroDeSerie.ButtonCustom.Image = Imágenes.ChangeColor(ctrNúmeroDeSerie.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objIconoCapturar, True)
        End If

    End Sub

#End Region

#Region "Eventos"
    Private Sub NúmerosDeSerie_Load(sender As Object, e As EventArgs) Handles Me.Load

        ctrAgregarConsecutivos.Visible = PermitirConsecutivos

        Me.Cursor = Cursors.WaitCursor

        'Se asignan los permisos disponibles al formulario.
        AccionesEspeciales = Módulos.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' A right is granted when its parameter is absent from the action's parameter list, hence
        ' each Not.
        CanAddNew = Not Módulos.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not Módulos.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not Módulos.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        If NombreReferencia <> ctrTextoVacío Then
            LabelX3.Text = "Listado de " & NombreReferencia
            ' For example, a 25-character name shows its first 20 characters followed by
            ' ctrTextoPuntos.
            If NombreReferencia.Length > 20 Then
                ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 20) & ctrTextoPuntos
            Else
                ctrStatusBarRegistro.Text = NombreReferencia
            End If
            ctrStatusBarRegistro.Visible = True
            ctrStatusBar.RecalcLayout()
        End If

        Dim objColumnas As New List(Of CaptureGrid.Columna)

        ' ChecarDuplicados makes the grid raise RegistroDuplicado, handled below, when a repeated
        ' serial is added.
        objColumnas.Add(New CaptureGrid.Columna With {
                .Texto = ctrTextoCampoNúmero,
                .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda,
                .Formato = ctrTextoVacío,
                .ChecarDuplicados = True
            })

        ctrCaptureGrid.InicializaColumnas(objColumnas)
        ctrCaptureGrid.Columns(0).StretchToFill = True

        ctrAyuda.Visible = False
        ctrGuardar.Enabled = False

        ' The search button shows only in Edit mode. Its click handler exits when the button is
        ' hidden, so in Add mode neither the bulk dialog nor the database lookup is reachable
        ' through the button.
        ctrNúmeroDeSerie.ButtonCustom.Visible = DatabaseAcción = DatabaseAcciónEnum.Edit

        ' With 5 serials needed and an empty grid this reads "Faltan 5 Serie(s)".
        ctrStatusBarCaracteresDisponibles.Text = "Faltan " & FormatNumber(TotalSeriesNecesarias - ctrCaptureGrid.Nodes.Count, 0) & " Serie(s)"
        ctrStatusBarCaracteresDisponibles.Refresh()
        ctrStatusBarCaracteresDisponibles.Visible = True

        ' NewCapture makes LimpiaInformaciónControles empty the grid and disable input. Shown
        ' later switches to ContinueCapture to enable entry, so these two steps must keep this
        ' order.
        FormularioAcción = FormularioAcciónEnum.NewCapture

        ctrAgregarConsecutivos.Enabled = TotalSeriesNecesarias - ctrCaptureGrid.Nodes.Count > 0

        ' LongitudDeSeries values of 0 or 30 leave the entry box's existing MaxLength unchanged.
        If objRegistro.LongitudDeSeries <> 0 AndAlso objRegistro.LongitudDeSeries <> 30 Then
            ctrNúmeroDeSerie.MaxLength = objRegistro.LongitudDeSeries
        End If

        'Changes EnabledControls.
        LimpiaInformaciónControles()

        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub NúmerosDeSerie_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Clears the modified flag left by load-time clearing so an untouched form closes without
        ' prompting, then unlocks the controls and moves into continuous capture.
        Modificado = False
        ChangeProgresoControl(False, True)
        DesbloquearControles(True)

        FormularioAcción = FormularioAcciónEnum.ContinueCapture

        LimpiaInformaciónControles()

        Me.Cursor = Cursors.Default
        ctrNúmeroDeSerie.Focus()

    End Sub

    Private Sub OnKeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        ' Enter is swallowed everywhere. In the serial box it advances focus instead of being
        ' typed.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            If Me.ActiveControl Is ctrNúmeroDeSerie Then Me.ProcessTabKey(True)
        End If

    End Sub

    Private Sub NúmerosDeSerie_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                ' F6 in the serial box acts as a click on its search button.
                If Me.ActiveControl Is ctrNúmeroDeSerie Then ctrNúmeroDeSerie.PerformButtonCustomClick()
        End Select
    End Sub

    Private Sub NúmerosDeSerie_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is refused while the lookup runs, because RunWorkerCompleted still updates this
        ' form's controls.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        If Modificado Then
            ' Any answer other than Yes keeps the form open with its rows.
            If Módulos.Mensajes.ShowNotSaveMessage(Me).Resultado <> DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub LimpiaInformaciónControles()

        ' NewCapture empties the grid and disables both entry controls. ContinueCapture keeps the
        ' rows and enables the entry box only while fewer than TotalSeriesNecesarias rows exist.
        ' Both modes clear the typed text and the selected record.
        Select Case FormularioAcción

            Case FormularioAcciónEnum.NewCapture

                BloquearControles(False, True, False, False, False, False, False)

                ctrNúmeroDeSerie.Enabled = False
                ctrCaptureGrid.Enabled = False
                ctrNúmeroDeSerie.Text = ctrTextoVacío
                ctrNúmeroDeSerie.RegistroSeleccionado = Nothing
                ctrCaptureGrid.Nodes.Clear()

                Modificado = False

            Case FormularioAcciónEnum.ContinueCapture

                BloquearControles(False, True, False, False, False, False, False)

                ctrNúmeroDeSerie.Enabled = (TotalSeriesNecesarias > ctrCaptureGrid.Nodes.Count)
                ctrCaptureGrid.Enabled = True
                ctrNúmeroDeSerie.Text = ctrTextoVacío
                ctrNúmeroDeSerie.RegistroSeleccionado = Nothing

        End Select

    End Sub

    Private Sub CatálogoForm_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub CatálogoForm_ToolBarItemActionChange(ByVal PropertyName As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    Private Sub BloquearControles(Optional Controles As Boolean = True,
                                  Optional Menú As Boolean = True,
                                  Optional Comandos As Boolean = True,
                                  Optional Teclas As Boolean = True,
                                  Optional Botones As Boolean = True,
                                  Optional Reporte As Boolean = True,
                                  Optional Funciones As Boolean = True)

    End Sub

    Private Sub ctrNúmeroDeSerie_EsperandoSelección(sender As Object) Handles ctrNúmeroDeSerie.EsperandoSelección
        ChangeNotificación(MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Runs when a record is chosen in the serial box, directly or from RunWorkerCompleted. A
    ''' record with a non-empty Número adds the trimmed typed text, not the record's field, unless
    ''' it was captured previously. Focus then returns to the box if more serials are needed;
    ''' otherwise save is clicked, which closes the form.
    ''' </summary>
    Private Sub ctrNúmeroDeSerie_RegistroChanged(ByVal sender As Object, ByVal RegistroAnterior As Object) Handles ctrNúmeroDeSerie.RegistroChanged

        If sender Is ctrNúmeroDeSerie Then

            If Not ctrNúmeroDeSerie.RegistroSeleccionado Is Nothing AndAlso
               ctrNúmeroDeSerie.RegistroSeleccionado.Número <> ctrTextoVacío Then

                Dim objRegistrox As Series.Registro = ctrNúmeroDeSerie.RegistroSeleccionado

                If Not VieneDeLaDB(ctrNúmeroDeSerie.Text.Trim) Then

                    Dim objNode As Node = ctrCaptureGrid.AddNewRow(New Object() {ctrNúmeroDeSerie.Text.Trim})

                    If objNode IsNot Nothing Then
                        ctrCaptureGrid.SelectedNode = objNode
                        ctrCaptureGrid.SelectedNode.EnsureVisible()
                    End If

                    FormularioAcción = FormularioAcciónEnum.ContinueCapture

                    LimpiaInformaciónControles()

                End If

                If ctrNúmeroDeSerie.Enabled Then
                    ctrNúmeroDeSerie.Focus()
                ElseIf ctrGuardar.Enabled Then
                    ctrGuardar.Focus()
                    ctrGuardar.PerformClick()
                End If

            Else

                ' With no usable record the box is only reset, and the same focus or auto-save
                ' choice is made.
                FormularioAcción = FormularioAcciónEnum.ContinueCapture

                LimpiaInformaciónControles()

                If ctrNúmeroDeSerie.Enabled Then
                    ctrNúmeroDeSerie.Focus()
                ElseIf ctrGuardar.Enabled Then
                    ctrGuardar.Focus()
                    ctrGuardar.PerformClick()
                End If

            End If

        End If

        ' Activo is set late-bound on whatever control raised the event. The text-changed handler
        ' is then rerun to refresh the notification.
        sender.Activo = True

        NúmerosDeSerie_CambioSelección(sender, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' Runs on every grid change, including row deletions. With a target of 3 and 2 rows, the box
    ''' stays enabled and shows "Faltan 1". A third row disables it, sets CanSave and clicks save.
    ''' </summary>
    Private Sub ctrAlimentador_ContenidoChanged(sender As Object) Handles ctrCaptureGrid.ContenidoChanged

        Modificado = True

        ctrNúmeroDeSerie.Enabled = TotalSeriesNecesarias > ctrCaptureGrid.Nodes.Count

        ctrAgregarConsecutivos.Enabled = TotalSeriesNecesarias - ctrCaptureGrid.Nodes.Count > 0

        ctrStatusBarCaracteresDisponibles.Text = "Faltan " & FormatNumber(TotalSeriesNecesarias - ctrCaptureGrid.Nodes.Count, 0) & " Serie(s)"
        ctrStatusBarCaracteresDisponibles.Refresh()

        If ctrNúmeroDeSerie.Enabled Then

            FormularioAcción = FormularioAcciónEnum.ContinueCapture

            LimpiaInformaciónControles()

            If ctrNúmeroDeSerie.Enabled Then
                ctrNúmeroDeSerie.Focus()
            ElseIf ctrGuardar.Enabled Then
                ctrGuardar.Focus()
                ctrGuardar.PerformClick()
            End If

        End If

        ' Recomputed after the focus logic so the box is disabled exactly when the row count
        ' equals the target.
        ctrNúmeroDeSerie.Enabled = Not (TotalSeriesNecesarias = ctrCaptureGrid.Nodes.Count)

        ' Requiring ContinueCapture means grid changes made in NewCapture, during load, never
        ' trigger a save.
        CanSave = (FormularioAcción = FormularioAcciónEnum.ContinueCapture AndAlso ctrCaptureGrid.Nodes.Count = TotalSeriesNecesarias)

        ctrGuardar.Enabled = CanSave

        If ctrGuardar.Enabled Then
            ctrGuardar.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' The help hint is visible only while the grid has focus.
    ''' </summary>
    Private Sub AbrirConsecutivo(sender As Object, e As EventArgs) Handles ctrCaptureGrid.GotFocus
        ctrAyuda.Visible = True
    End Sub

    Private Sub CerrarConsecutivo(sender As Object, e As EventArgs) Handles ctrCaptureGrid.LostFocus
        ctrAyuda.Visible = False
    End Sub

    ''' <summary>
    ''' Setting the ByRef flag tells the grid the row is a duplicate. An error tone follows and the
    ''' entry box is reset for the next serial.
    ''' </summary>
    Private Sub ctrCaptureGrid_RegistroDuplicado(ByRef objNode As Node, ByRef Duplicado As Boolean) Handles ctrCaptureGrid.RegistroDuplicado
        Duplicado = True
        Beep(True)
        FormularioAcción = FormularioAcciónEnum.ContinueCapture
        LimpiaInformaciónControles()
    End Sub

    Private Sub ctrNúmeroDeSerie_IniciarBúsqueda(sender As Object) Handles ctrNúmeroDeSerie.IniciarBúsqueda

        If sender Is ctrNúmeroDeSerie Then

            ' In Add mode the typed serial goes straight into the grid with no database lookup. In
            ' Edit mode the search button path runs instead.
            If DatabaseAcción = DatabaseAcciónEnum.Add AndAlso ctrNúmeroDeSerie.Text.Trim <> ctrTextoVacío Then

                If Not VieneDeLaDB(ctrNúmeroDeSerie.Text.Trim) Then

                    ctrCaptureGrid.SelectedNode = ctrCaptureGrid.AddNewRow(New Object() {ctrNúmeroDeSerie.Text.Trim})

                    If ctrCaptureGrid.SelectedNode IsNot Nothing Then
                        ctrCaptureGrid.SelectedNode.EnsureVisible()
                    End If

                    FormularioAcción = FormularioAcciónEnum.ContinueCapture

                    LimpiaInformaciónControles()

                End If

                If ctrNúmeroDeSerie.Enabled Then
                    ctrNúmeroDeSerie.Focus()
                ElseIf ctrGuardar.Enabled Then
                    ctrGuardar.Focus()
                    ctrGuardar.PerformClick()
                End If

            ElseIf DatabaseAcción = DatabaseAcciónEnum.Edit Then

                ctrNúmeroDeSerie.PerformButtonCustomClick()

            End If

        End If

    End Sub

#End Region

#Region "Eventos-ButtonX"

    ''' <summary>
    ''' An empty box opens the bulk-entry dialog, whose target is the number of serials still
    ''' missing. A non-empty box starts the background lookup of that exact serial.
    ''' </summary>
    Private Sub btnProcesarOPBuscar_Click(sender As Object, e As EventArgs) Handles ctrNúmeroDeSerie.ButtonCustomClick

        'Obtiene Número de Serie.
        If Not sender.ButtonCustom.Visible Then Exit Sub

        If ctrNúmeroDeSerie.Text.Trim.Length = 0 Then

            Dim objListado As New List(Of String)

            Dim objForm As New NúmerosDeSerieMasivo
            objForm.objRegistro = objRegistro
            objForm.NombreReferencia = NombreReferencia
            objForm.Parámetros = Parámetros
            objForm.ClaveAutorizada = ClaveAutorizada
            objForm.HelpId = HelpId

            objForm.TotalSeriesNecesarias = TotalSeriesNecesarias - ctrCaptureGrid.Nodes.Count

            If objForm.ShowDialog(Me.ParentForm) = DialogResult.Yes Then
                objListado = objForm.objColección
            End If

            objForm.Dispose()
            objForm = Nothing

            ' Returned serials are trimmed and added unless captured previously. Grid changes then
            ' update the counters through ContenidoChanged.
            If objListado IsNot Nothing AndAlso objListado.Count > 0 Then
                For Each regSerie As String In objListado
                    If Not VieneDeLaDB(regSerie.Trim) Then
                        ctrCaptureGrid.AddNewRow(New Object() {regSerie.Trim})
                    End If
                Next
                NúmerosDeSerie_CambioSelección(sender, EventArgs.Empty)
                Exit Sub
            End If

        Else

            ' The base class lock is used here because the local BloquearControles overload has an
            ' empty body.
            MyBase.BloquearControles(True)

            ChangeProgresoControl(True, True)

            ChangeNotificación(MensajeBuscandoInformación)
            Me.Refresh()

            Dim objWorker As BackgroundWorker.Argumentos = Nothing

            If sender Is ctrNúmeroDeSerie Then
                ' Only the serial box creates worker arguments. Without them, no lookup is
                ' started.
                objWorker = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetNúmeroDeSerie}
            End If

            If objWorker IsNot Nothing Then
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objWorker)
            End If

        End If

    End Sub

#End Region

#Region "Eventos-ControlText"

    Private Sub NúmerosDeSerie_CambioFoco(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNúmeroDeSerie.GotFocus

        ' Refreshes the remaining-serial counter whenever the entry box gains focus.
        ctrStatusBarCaracteresDisponibles.Text = "Faltan " & FormatNumber(TotalSeriesNecesarias - ctrCaptureGrid.Nodes.Count, 0) & " Serie(s)"
        ctrStatusBarCaracteresDisponibles.Refresh()

    End Sub

    Private Sub NúmerosDeSerie_ContenidoChanged(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ctrNúmeroDeSerie.KeyPress

    End Sub

    Private Sub NúmerosDeSerie_CambioSelección(sender As Object, e As EventArgs) Handles ctrNúmeroDeSerie.TextChanged

        ' Nuevo is read late-bound from the sender. When it is False, the notification is left
        ' unchanged.
        If Not sender.Nuevo Then Exit Sub

        ChangeNotificación(ctrTextoNotificaciónError)

    End Sub

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Linear search of SeriesCapturadasPreviamente for an exact match. It beeps on a hit so each
    ''' caller skips the serial without its own feedback, and returns False when the list is
    ''' Nothing.
    ''' </summary>
    Private Function VieneDeLaDB(ByVal objString As String) As Boolean

        VieneDeLaDB = False

        If SeriesCapturadasPreviamente IsNot Nothing Then
            For Each obj As String In SeriesCapturadasPreviamente
                If obj = objString Then
                    Beep(True)
                    VieneDeLaDB = True
                    Exit For
                End If
            Next
        End If

    End Function

    ''' <summary>
    ''' Shared handler for save, cancel and the consecutive button. A disabled sender is ignored,
    ''' which also covers the programmatic PerformClick calls made elsewhere.
    ''' </summary>
    Private Sub ctrGuardar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click, ctrAgregarConsecutivos.Click

        If Not sender.Enabled Then Exit Sub

        Select Case True

            Case sender Is ctrGuardar

                For Each objSerie As Node In ctrCaptureGrid.Nodes
                    objColección.Add(objSerie.Cells(0).Text)
                Next
                ' Clearing Modificado before setting DialogResult keeps FormClosing from asking to
                ' discard the serials that were just saved.
                Modificado = False
                ctrCaptureGrid.Nodes.Clear()
                DialogResult = DialogResult.Yes

            Case sender Is ctrCancelar

                ' Cancel still passes through FormClosing, which asks for confirmation when rows
                ' were modified.
                DialogResult = DialogResult.Cancel

            Case sender Is ctrAgregarConsecutivos

                Dim objListado As New List(Of String)

                Dim objForm As New NúmerosDeSerieConsecutivos
                objForm.Parámetros = Parámetros
                objForm.ClaveAutorizada = ClaveAutorizada
                objForm.HelpId = HelpId

                ' The consecutive dialog may generate at most the missing count, with the same
                ' maximum length as manual entry. For example, a target of 10 with 4 rows allows
                ' 6.
                objForm.CantidadMáxima = TotalSeriesNecesarias - ctrCaptureGrid.Nodes.Count
                objForm.ctrNúmeroDeSerie.MaxLength = ctrNúmeroDeSerie.MaxLength

                If objForm.ShowDialog(Me.ParentForm) = DialogResult.Yes Then
                    objListado = objForm.objColección
                End If

                objForm.Dispose()
                objForm = Nothing

                If objListado IsNot Nothing AndAlso objListado.Count > 0 Then
                    For Each regSerie As String In objListado
                        If Not VieneDeLaDB(regSerie.Trim) Then
                            ctrCaptureGrid.AddNewRow(New Object() {regSerie.Trim})
                        End If
                    Next
                End If

                ' The last row is selected and scrolled into view so the newest serials are
                ' visible.
                If ctrCaptureGrid.Nodes.Count > 0 Then
                    ctrCaptureGrid.SelectedNode = ctrCaptureGrid.Nodes(ctrCaptureGrid.Nodes.Count - 1)
                    ctrCaptureGrid.SelectedNode.EnsureVisible()
                End If

                FormularioAcción = FormularioAcciónEnum.ContinueCapture

                LimpiaInformaciónControles()

                If ctrNúmeroDeSerie.Enabled Then
                    ctrNúmeroDeSerie.Focus()
                ElseIf ctrGuardar.Enabled Then
                    ctrGuardar.Focus()
                    ctrGuardar.PerformClick()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' The error tone is 800 Hz for one second, otherwise 1200 Hz for half a second. Console.Beep
    ''' blocks the calling thread for that time.
    ''' </summary>
    Private Sub Beep(Optional Err As Boolean = False)
        If Err Then
            Console.Beep(800, 1000)
        Else
            Console.Beep(1200, 500)
        End If
    End Sub

    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        ' Runs on a worker thread. The same Argumentos object carries the operation in and the
        ' result, success flag and any exception back out.
        Dim SpecialWorkerArgs As BackgroundWorker.Argumentos = e.Argument

        Try

            Select Case SpecialWorkerArgs.Operación

                Case BackgroundWorker.OperacionesEnum.GetNúmeroDeSerie

                    SpecialWorkerArgs.Resultado = New Database.Módulos.Inventarios.Series.Colección()
                    ' Looks up the typed number for the current item and working branch. The text
                    ' is escaped with MySqlHelper.EscapeString before being placed in the quoted
                    ' literal.
                    SpecialWorkerArgs.Resultado.MostrarRegistros(New ZenriTor.Core.Database.Parámetros With {
                                                                        .Where = "Artículo = " & objRegistro.Código & " And Número = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrNúmeroDeSerie.Text) & "' And Sucursal = " & Módulos.EstructuraGlobal.SucursalDeTrabajo.Código,
                                                                        .OrderBy = ctrOrdenarNombreAsc
                                                                        })

            End Select

            SpecialWorkerArgs.OperaciónCorrecta = True

            e.Result = SpecialWorkerArgs

        Catch ex As Exception

            ' Exceptions are stored rather than thrown so RunWorkerCompleted always receives an
            ' Argumentos in e.Result.
            SpecialWorkerArgs.Excepción = ex

            SpecialWorkerArgs.HasExcepción = True

            SpecialWorkerArgs.OperaciónCorrecta = False

            e.Result = SpecialWorkerArgs

        End Try

    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim SpecialWorkerArgs As BackgroundWorker.Argumentos = e.Result

        If SpecialWorkerArgs.OperaciónCorrecta Then

            Modificado = False

            ChangeProgresoControl(False, True)

            DesbloquearControles(True)

            Select Case SpecialWorkerArgs.Operación

                Case BackgroundWorker.OperacionesEnum.GetNúmeroDeSerie

                    If ctrNúmeroDeSerie.Text.Length > 0 Then

                        ' Only a single row whose Número equals the typed text counts as a match.
                        ' It is selected and passed to RegistroChanged, which adds it. Zero or
                        ' several rows sound the error tone and show the results in the box's
                        ' drop-down.
                        If SpecialWorkerArgs.Resultado IsNot Nothing AndAlso SpecialWorkerArgs.Resultado.TotalRegistros = 1 AndAlso
                           SpecialWorkerArgs.Resultado(0).Número = ctrNúmeroDeSerie.Text Then

                            ctrNúmeroDeSerie.RegistroSeleccionado = SpecialWorkerArgs.Resultado(0)
                            ctrNúmeroDeSerie_RegistroChanged(ctrNúmeroDeSerie, SpecialWorkerArgs.Resultado(0))

                        Else

                            Beep(True)

                            ctrNúmeroDeSerie.MostrarResultados(SpecialWorkerArgs.Resultado, {ctrTextoCampoNúmero}, {300}, ctrNúmeroDeSerie.Width, 10, ctrTextoCampoNúmero, True, True)

                        End If

                    Else

                        ' With an empty box, any returned collection is shown for picking.
                        If SpecialWorkerArgs.Resultado IsNot Nothing Then

                            Beep(True)
                            ctrNúmeroDeSerie.MostrarResultados(SpecialWorkerArgs.Resultado, {ctrTextoCampoNúmero}, {300}, ctrNúmeroDeSerie.Width, 10, ctrTextoCampoNúmero, True, True)

                        End If

                    End If

            End Select

        Else

            ' Both exception kinds reset the notification, stop the progress indicator, unlock the
            ' controls, restore the cursor and show the error message.
            If SpecialWorkerArgs.HasExcepción Then

                ' Database errors and any other exception show a message box.
                If TypeOf SpecialWorkerArgs.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    ChangeNotificación(ctrTextoNotificaciónError)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(SpecialWorkerArgs.Excepción, Me, MensajeErrorInesperado)

                Else

                    ChangeNotificación(ctrTextoNotificaciónError)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(SpecialWorkerArgs.Excepción, Me, MensajeErrorInesperado)

                End If

            End If

        End If

        ' A DeleteData operation clears the database action and closes the form, whatever its
        ' outcome.
        If SpecialWorkerArgs.Operación = BackgroundWorker.OperacionesEnum.DeleteData Then

            DatabaseAcción = DatabaseAcciónEnum.None

            Me.Close()

        End If

    End Sub

#End Region

End Class
End Namespace
