' Edits one margin amount and one margin type per price list for the record in objRegistro within
' catalog _Catálogo. On Shown a background worker loads every price list and the stored margins
' filtered by catalog and record code. On completion, CargarRegistro builds one row per price list
' and CargarMárgenes overlays the stored values. Saving turns all rows into a new collection in
' objColección, which the worker writes before closing the dialog with Yes. The Modificado flag is
' set by cell edits, cleared after each successful worker run, and checked when closing.
' objRegistro and _Catálogo must be set before the form is shown.
Namespace Formularios.Inventarios
Public Class ListaDeMárgenes

    ''' <summary>
    ''' Late-bound; only its Código member is read, both for the load filter and for every saved
    ''' margin.
    ''' </summary>
    Public WithEvents objRegistro As Object
    Public WithEvents objListasDePrecios As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
    ''' <summary>
    ''' Filled with the stored margins during load, then replaced by the collection built on save
    ''' before the worker writes it.
    ''' </summary>
    Public WithEvents objColección As Database.Módulos.Inventarios.ListaDeMárgenes.Colección

    Public _Catálogo As String = My.Resources.NulString
    ''' <summary>
    ''' Shown in the status bar on load, cut to 20 characters when longer.
    ''' </summary>
    Public NombreReferencia As String = My.Resources.NulString

    Public Sub New()

        InitializeComponent()

        ' Runs after InitializeComponent so the base class finds the designer controls already
        ' created.
        MyBase.InicializaControles()

    End Sub

#Region "Eventos"

    Private Sub ListaDeMárgenes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor = Cursors.WaitCursor

        Me.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Add, edit and delete are each allowed unless the user's action parameters for
        ' ClaveAutorizada contain the matching constant.
        MyBase.CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        MyBase.CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        MyBase.CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)


        MyBase.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        MyBase.ControlesABloquear.Add(Me.ctrButtonsBar)

        If Not Me.NombreReferencia = My.Resources.NulString Then
            ' A 25-character name shows its first 20 characters plus "...", while a 20-character
            ' name shows whole.
            If Me.NombreReferencia.Length > 20 Then
                Me.ctrStatusBarRegistro.Text = Me.NombreReferencia.Substring(0, 20) & "..."
            Else
                Me.ctrStatusBarRegistro.Text = Me.NombreReferencia
            End If
            Me.ctrStatusBarRegistro.Visible = True
            Me.ctrStatusBar.RecalcLayout()
        End If
        ' Only Add and Edit change the save button's symbol; any other action keeps the designer's
        ' settings.
        If DatabaseAcción = DatabaseAcciónEnum.Add Then
            Me.ctrGuardar.Symbol = ChrW(CInt(My.Resources.F2))
            Me.ctrGuardar.Text = My.Resources.GuardarTexto
        ElseIf DatabaseAcción = DatabaseAcciónEnum.Edit Then
            Me.ctrGuardar.Symbol = ChrW(CInt(My.Resources.escape))
            Me.ctrGuardar.Text = My.Resources.GuardarTexto
        End If

        ' Showing and repainting here lets the form appear before the Shown handler locks it and
        ' starts loading.
        Me.Show()
        Me.Refresh()

    End Sub
    Private Sub ListaDeMárgenes_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Locks the form and shows progress before the load runs off the UI thread.
        ' RunWorkerCompleted builds the rows and unlocks the form.
        BloquearControles()
        ChangeProgresoControl(True)
        ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)

        Me.Refresh()

        Dim MyArgumentos As New Clases.BackgroundWorker.Argumentos
        With MyArgumentos
            .Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
        End With
        ' The IsBusy check keeps RunWorkerAsync from being called on a worker that is already
        ' running.
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(MyArgumentos)

    End Sub

    Private Sub ListaDeMárgenes_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Enter (character 13) is marked handled at form level.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Closing is refused while the worker runs. If a cell is being edited, the edit is ended and
    ''' this close is cancelled, so the user must close again. With unsaved changes, any answer but
    ''' Yes keeps the form open.
    ''' </summary>
    Private Sub QueProceso_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If Me.ctrBackgroundWorker.IsBusy() Then
            e.Cancel = True
        Else
            If Me.ctrListado.IsCellEditing Then
                Me.ctrListado.SelectedNode.EndEdit(True)
                e.Cancel = True
            Else
                If MyBase.Modificado Then
                    If Módulos.Mensajes.ShowNotSaveMessage(Me, My.Resources.GuardarCerrarCambiosPregunta, True).Resultado <> System.Windows.Forms.DialogResult.Yes Then
                        e.Cancel = True
                    End If
                End If
            End If
        End If

    End Sub

#End Region
    Private Sub ListaDeMárgenes_DatabaseActionChanged() Handles Me.DatabaseActionChanged
    End Sub
    Private Sub ListaDeMárgenes_ToolBarItemActionChange(ByVal ItemNombre As String) Handles Me.ToolBarItemActionChange
    End Sub
    ''' <summary>
    ''' Guardar drives both save controls and Cerrar both close controls. The other items are
    ''' enabled only when visible, so a hidden print item stays disabled even when Imprimir is True.
    ''' </summary>
    Private Sub ChangeBotones(Optional Guardar As Boolean = True, Optional Cerrar As Boolean = True, Optional Agregar As Boolean = True, Optional Editar As Boolean = True, Optional Eliminar As Boolean = True, Optional Buscar As Boolean = True, Optional Imprimir As Boolean = True)

        Me.ctrToolItemSave.Enabled = Guardar

        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = Cerrar

        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, Agregar)

        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, Editar)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, Eliminar)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, Buscar)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, Imprimir)

    End Sub

    ''' <summary>
    ''' Tag keeps the price list record, which CargarMárgenes and the save code read back. Cell 1
    ''' starts at 0 in currency format. Cell 2 hosts a combo of the TipoMargenEnum names.
    ''' </summary>
    Public Sub CargarRegistro(ByVal Registro As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro)

        Dim nData As New DevComponents.AdvTree.Node
        With nData
            .Text = Registro.Nombre
            .Tag = Registro
        End With

        nData.Cells.Add(New DevComponents.AdvTree.Cell _
                   With {.StyleNormal = Módulos.VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha,
                         .Text = CStr(0),
                         .TextDisplayFormat = My.Resources.currencyFormat})

        Dim cboTipo As New DevComponents.DotNetBar.Controls.ComboBoxEx
        cboTipo.Width = ctrListado.Columns(2).Width.Absolute
        cboTipo.DropDownStyle = ComboBoxStyle.DropDownList
        For Each item In Core.Funciones.Enumeraciones.GetItems(GetType(JALRINIX.Módulos.Enumeraciones.TipoMargenEnum))
            cboTipo.Items.Add(item.Nombre.ToUpper.Replace(My.Resources.ContenedoresExcpecionTexto, My.Resources.lrEspecialTabulador))
        Next
        ' Uses the enum value as the item position, so item order must match the enum values.
        cboTipo.SelectedIndex = CInt(Registro.Tipo)
        cboTipo.TabStop = False

        nData.Cells.Add(New DevComponents.AdvTree.Cell())
        nData.Cells(2).HostedControl = cboTipo

        ctrListado.Nodes.Add(nData)

    End Sub
    ''' <summary>
    ''' For each row, scans the collection for the margin whose ListaDePrecios equals the row's
    ''' price list Código. The first match sets the amount and type, then Exit For stops the scan.
    ''' Rows without a match keep 0 and their initial type.
    ''' </summary>
    Public Sub CargarMárgenes(ByVal Colección As Database.Módulos.Inventarios.ListaDeMárgenes.Colección)

        For Each mNode As DevComponents.AdvTree.Node In Me.ctrListado.Nodes
            For Each mRegistro As Database.Módulos.Inventarios.ListaDeMárgenes.Registro In Colección
                If DirectCast(mNode.Tag, Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro).Código = mRegistro.ListaDePrecios Then
                    mNode.Cells(1).Text = mRegistro.Margen
                    DirectCast(mNode.Cells(2).HostedControl, DevComponents.DotNetBar.Controls.ComboBoxEx).SelectedIndex = CInt(mRegistro.Tipo)
                    Exit For
                End If
            Next
        Next

    End Sub

    Private Sub ctrListado_PrepareCellEditorControl(sender As Object, e As DevComponents.AdvTree.PrepareCellEditorEventArgs) Handles ctrListado.PrepareCellEditorControl
        ' Only margin cells get a currency display format on their numeric editor.
        If e.EditedCell.ColumnHeader Is ctrColumnaMargen Then
            Dim ctrEditor As DevComponents.Editors.DoubleInput = DirectCast(e.Editor, DevComponents.Editors.DoubleInput)
            If ctrEditor IsNot Nothing Then ctrEditor.DisplayFormat = My.Resources.CurrencyFormat
        End If
    End Sub

    Private Sub ctrListado_CellEditEnding(sender As Object, e As DevComponents.AdvTree.CellEditEventArgs) Handles ctrListado.CellEditEnding

        ' Text is uppercased and trimmed before it is validated and stored.
        e.NewText = e.NewText.ToUpper.Trim

        If e.Cell.ColumnHeader Is ctrColumnaMargen Then
            ' A margin must be numeric and between 0 and 99999999.9999. For example, "-1" or "abc"
            ' cancels the edit and keeps the old text.
            If Not IsNumeric(e.NewText) OrElse CDec(e.NewText) < 0 OrElse CDec(e.NewText) > 99999999.9999 Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Modificado is set only when the text really changes, so re-entering the same value does
        ' not prompt on close.
        If e.Cell.Text <> e.NewText Then Modificado = True
        e.Cell.Text = e.NewText

    End Sub

    Private Sub Botones_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrGuardar.Click, ctrToolMargen.Click, ctrCancelar.Click

        ' sender is late-bound; hidden buttons do nothing even if their Click is raised.
        If Not sender.Visible Then Exit Sub

        Select Case True
            Case sender Is Me.ctrGuardar

                ' While a cell is being edited, the first click only ends the edit, and a second
                ' click saves.
                If Me.ctrListado.IsCellEditing Then
                    Me.ctrListado.SelectedNode.EndEdit(False)
                Else
                    BloquearControles()
                    ChangeProgresoControl(True)
                    ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)

                    Me.Refresh()

                    ' Each row becomes a new margin record keyed by its price list Código,
                    ' _Catálogo and objRegistro.Código. The amount comes from cell 1 through CDec
                    ' and the type from the combo's SelectedIndex.
                    Dim NewCollection As New Database.Módulos.Inventarios.ListaDeMárgenes.Colección
                    For Each nData As DevComponents.AdvTree.Node In ctrListado.Nodes
                        Dim objLista As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro = nData.Tag
                        Dim ItemData As Integer = 1
                        Dim Registro As Database.Módulos.Inventarios.ListaDeMárgenes.Registro = Nothing
                        If ItemData Then
                            Registro = New Database.Módulos.Inventarios.ListaDeMárgenes.Registro With {.ListaDePrecios = objLista.Código, .Catálogo = _Catálogo, .CódigoRegistro = Me.objRegistro.Código, .Margen = CDec(nData.Cells(1).Text), .Tipo = CInt(DirectCast(nData.Cells(2).HostedControl, DevComponents.DotNetBar.Controls.ComboBoxEx).SelectedIndex)}
                            Registro.InicializaRegistro()
                            ' After InicializaRegistro, the original amount and type are set to
                            ' -1, which differs from any margin the cell editor accepts (0 or
                            ' more).
                            Registro.RegistroOriginal.Margen = -1
                            Registro.RegistroOriginal.Tipo = -1
                        End If
                        If Not Registro Is Nothing Then NewCollection.Add(Registro)
                    Next

                    ' With no rows, nothing is written and the dialog closes with Yes at once.
                    If NewCollection.Count > 0 Then

                        Me.objColección = NewCollection

                        Dim Valores As New Clases.BackgroundWorker.Argumentos
                        With Valores
                            .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        End With

                        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Valores)
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                    End If

                End If

            Case sender Is Me.ctrCancelar
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case sender Is Me.ctrToolMargen
                ' Opens editing on the margin column (cell 1) of the selected row, but only when
                ' no edit is in progress.
                If Not Me.ctrListado.IsCellEditing AndAlso Me.ctrListado.SelectedNode IsNot Nothing Then
                    Me.ctrListado.SelectedNode.BeginEdit(1)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string before MySqlHelper.EscapeString escapes it for use inside
    ''' the quoted Where text.
    ''' </summary>
    Private Shared Function EscaparValor(ByVal Valor As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(CStr(Valor), String.Empty))
    End Function

    ''' <summary>
    ''' Runs off the UI thread and touches only the collections. Exceptions are caught and returned
    ''' in Datos as e.Result, so RunWorkerCompleted decides what the user sees.
    ''' </summary>
    Private Sub WorkerZenriTor_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim Datos As Clases.BackgroundWorker.Argumentos = e.Argument

        Try

            Select Case Datos.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Me.objListasDePrecios = New Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
                    Me.objColección = New Database.Módulos.Inventarios.ListaDeMárgenes.Colección
                    Me.objListasDePrecios.FillRecords()
                    ' Builds the Where clause from resource fragments around the escaped catalog
                    ' and record code. Both collections are recreated, so reloading never keeps
                    ' old rows.
                    Me.objColección.FillRecords(New Core.Database.Parámetros With {.Where = My.Resources.lrCatalogoIgual & EscaparValor(_Catálogo) & My.Resources.lrYRegistrosIguales & EscaparValor(Me.objRegistro.Código) & My.Resources.lrComillaParéntesisCierra})

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Me.objColección.UpdateRecords()

            End Select

            Datos.OperaciónCorrecta = True
            e.Result = Datos

        Catch ex As Exception

            Datos.Excepción = ex
            Datos.HasExcepción = True
            Datos.OperaciónCorrecta = False
            e.Result = Datos

        End Try

    End Sub

    ''' <summary>
    ''' On success, clears Modificado and unlocks the form. A load then builds the rows, and a save
    ''' closes the dialog with Yes.
    ''' </summary>
    Private Sub WorkerZenriTor_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim Datos As Clases.BackgroundWorker.Argumentos = e.Result

        If Datos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False)
            DesbloquearControles()

            Select Case Datos.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    For Each ItemRegistro As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro In Me.objListasDePrecios
                        CargarRegistro(ItemRegistro)
                    Next

                    CargarMárgenes(Me.objColección)

                    ' Selects the first row when there is one, so the margin button and keyboard
                    ' have a target.
                    If Me.ctrListado.Nodes.Count > 0 Then Me.ctrListado.SelectedNode = Me.ctrListado.Nodes(0)

                    Modificado = False
                    Me.ctrListado.Focus()

                    ChangeNotificación(My.Resources.LugoListo)

                    Cursor = Cursors.Default

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Me.DialogResult = System.Windows.Forms.DialogResult.Yes

            End Select
        ElseIf Datos.HasExcepción Then
            ' MySQL errors show the error dialog. Other failures unlock the form, restore the
            ' cursor and show the exception message.
            If TypeOf (Datos.Excepción) Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación(My.Resources.LugoListo)
                ChangeProgresoControl(False)
                DesbloquearControles()
                Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(CType(Datos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado)
            Else
                ChangeNotificación(My.Resources.LugoListo)
                ChangeProgresoControl(False)
                DesbloquearControles()
                Cursor = Cursors.Default
                MessageBox.Show(Me, Datos.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        ' An ActualizaciónHarvester operation resets DatabaseAcción to None and closes the form,
        ' whether or not it succeeded.
        If Datos.Operación = Clases.BackgroundWorker.OperacionesEnum.ActualizaciónHarvester Then
            DatabaseAcción = DatabaseAcciónEnum.None
            Me.Close()
        End If

    End Sub

End Class
End Namespace
