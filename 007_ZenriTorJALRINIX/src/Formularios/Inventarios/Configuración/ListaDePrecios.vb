' A Windows Forms dialog lists price-list names with their margin and margin type, lets the user
' edit them in a tree grid, and writes the changes back. Load sets permissions and the save
' button, then Shown locks the form and starts the background worker to read the records.
' RunWorkerCompleted turns each record into a node through CargarRegistro. Cell edits are
' validated in CellEditEnding and raise Modificado. The save button rebuilds a collection from the
' nodes into objColección, and the worker writes it. The worker thread and the UI share
' objColección, so it is replaced only while the worker is idle.
Namespace Formularios.Inventarios.Configuración
Public Class ListaDePrecios

    Public Sub New()
        InitializeComponent()
        MyBase.InicializaControles()

    End Sub

#Region " Propiedades del Formulario "
    ''' <summary>
    ''' Filled by the worker during loading and replaced by the save button just before the saving
    ''' run. DoWork and RunWorkerCompleted both read it, so it must hold the right collection when
    ''' the worker starts.
    ''' </summary>
    Public WithEvents objColección As JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección

#End Region


#Region " Métodos del Formulario "

    Private Sub ListaDePrecios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        ' Each permission is granted when the user's action parameters for this form's
        ' authorization key do not contain the matching constant. For example, a list holding the
        ' delete parameter makes CanDelete False.
        MyBase.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(MyBase.ClaveAutorizada)
        MyBase.CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroAgregar)
        MyBase.CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroEditar)
        MyBase.CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroEliminar)

        ' These two containers are what BloquearControles and DesbloquearControles disable and
        ' re-enable around each background run.
        MyBase.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        MyBase.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' The save button's symbol and caption depend on the current action. Any other action
        ' keeps their designer values.
        If MyBase.DatabaseAcción = DatabaseAcciónEnum.Agregando Then
            Me.ctrGuardar.Symbol = ChrW(CInt(DevComponents.DotNetBar.Symbols.SymbolDefinition.Save))
            Me.ctrGuardar.Text = JALRINIX.Módulos.Constantes.MensajeGuardar

        ElseIf MyBase.DatabaseAcción = DatabaseAcciónEnum.Editando Then
            Me.ctrGuardar.Symbol = ChrW(util.globales.símbolosdotnetbar.Eliminar)
            Me.ctrGuardar.Text = "Guardar"

        End If

        ' Showing and repainting here lets the form appear before Shown locks it and starts
        ' loading.
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub ListaDePrecios_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim ArgumentoWorker As JALRINIX.Clases.BackgroundWorker.Argumentos

        ' The form stays locked, with progress showing, until RunWorkerCompleted unlocks it on
        ' success or on error.
        MyBase.BloquearControles()
        MyBase.ChangeProgresoControl(True)
        MyBase.ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeCargandoInformación)
        Me.Refresh()

        ArgumentoWorker = New JALRINIX.Clases.BackgroundWorker.Argumentos With {
            .Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
        }

        ' The load starts only when the worker is idle, because RunWorkerAsync cannot run twice at
        ' once.
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(ArgumentoWorker)

    End Sub

    Private Sub ListaDePrecios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking Enter as handled stops the key from being processed any further by the form.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub ListaDePrecios_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim NotificaciónCierre As Core.Forms.Mensaje.MensajeResultStruct

        ' Closing is refused while a load or save is running, because its result would come back
        ' to a closed form.
        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        ' An open cell edit is ended and this close is cancelled, so the user has to ask to close
        ' again.
        If Me.ctrListado.IsCellEditing Then
            Me.ctrListado.SelectedNode.EndEdit(True)
            e.Cancel = True
            Exit Sub
        End If

        ' With unsaved changes, any answer other than Yes keeps the form open.
        If Me.Modificado Then
            NotificaciónCierre = JALRINIX.Módulos.Mensajes.ShowNotSaveMessage(Me, My.Resources.Textos.MensajeGuardarInformación)
            If NotificaciónCierre.Resultado <> DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ListaDePrecios_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub ListaDePrecios_ControlDoubleClicked(ByVal ClaveControl As String)

    End Sub

    ''' <summary>
    ''' Save and Close also drive the matching buttons on the form. The other items are enabled only
    ''' when visible, so a hidden Delete item stays disabled even when Borrar is True.
    ''' </summary>
    Private Sub ListaDePrecios_ToolBarItemActionChange(ByVal Guardar As Boolean, ByVal Cerrar As Boolean, ByVal Agregar As Boolean, ByVal Modificar As Boolean, ByVal Borrar As Boolean, ByVal Buscar As Boolean, ByVal Imprimir As Boolean)
        ctrToolItemSave.Enabled = Guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, Agregar, False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, Modificar, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, Borrar, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, Buscar, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, Imprimir, False)
    End Sub

    ''' <summary>
    ''' The node text holds the name, and Tag keeps the loaded record so saving can read its code
    ''' and compare names. Cell 1 holds the margin as text, and cell 2 hosts a combo for the margin
    ''' type.
    ''' </summary>
    Public Sub CargarRegistro(ByVal Registro As JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro)
        Dim NuevoRegistro As New DevComponents.AdvTree.Node With {
            .Text = Registro.Nombre,
            .Tag = Registro
        }

        NuevoRegistro.Cells.Add(New DevComponents.AdvTree.Cell With {
            .StyleNormal = Módulos.VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha,
            .Text = CStr(Registro.Margen),
            .TextDisplayFormat = My.Resources.Textos.FormatoDecimal
        })

        ' Matching the width of column 2 makes the hosted combo fill its cell.
        Dim mycomboboxex As New DevComponents.DotNetBar.Controls.ComboBoxEx With {
            .Width = Me.ctrListado.Columns(2).Width.Absolute,
            .DropDownStyle = ComboBoxStyle.DropDownList
        }

        For Each itm As ZenriTor.Core.Funciones.Enumeraciones.ItemStruct In ZenriTor.Core.Funciones.Enumeraciones.GetItems(GetType(JALRINIX.Módulos.Enumeraciones.TipoMargenEnum))
            ' Enum names are shown in upper case with "GENERAL" replaced by "PÚBLICO". Only the
            ' item position matters afterwards.
            mycomboboxex.Items.Add(itm.Nombre.ToUpper.Replace("GENERAL", "PÚBLICO"))
        Next
        ' The combo index and the enum value are treated as the same number, here and when saving.
        ' The items from GetItems must therefore follow the enum's numeric order from zero.
        mycomboboxex.SelectedIndex = CInt(Registro.Tipo)

        mycomboboxex.TabStop = False

        NuevoRegistro.Cells.Add(New DevComponents.AdvTree.Cell())
        NuevoRegistro.Cells(2).HostedControl = mycomboboxex

        Me.ctrListado.Nodes.Add(NuevoRegistro)

    End Sub

    Private Sub ctrListado_PrepareCellEditorControl(ByVal sender As Object, ByVal e As DevComponents.AdvTree.PrepareCellEditorEventArgs) Handles ctrListado.PrepareCellEditorControl
        ' Only the margin column gets the decimal display format on its editor.
        If e.EditedCell.ColumnHeader Is Me.ctrColumnaMargen Then
            Dim editorMargen As DevComponents.Editors.DoubleInput = DirectCast(e.Editor, DevComponents.Editors.DoubleInput)
            If editorMargen IsNot Nothing Then editorMargen.DisplayFormat = My.Resources.Textos.FormatoDecimal
        End If
    End Sub

    Private Sub ctrListado_CellEditEnding(ByVal sender As Object, ByVal e As DevComponents.AdvTree.CellEditEventArgs) Handles ctrListado.CellEditEnding

        ' Every column is upper-cased and trimmed, so " lista a " is stored as "LISTA A".
        e.NewText = e.NewText.ToUpper.Trim

        If e.Cell.ColumnHeader Is Me.ctrColumnaMargen Then
            ' OrElse stops at the first failing test, so CDec only runs on numeric text.
            ' The accepted range is 0 to 99999999.9999: 8 integer digits and 4 decimals.
            If Not IsNumeric(e.NewText) OrElse CDec(e.NewText) < 0 OrElse CDec(e.NewText) > 99999999.9999 Then
                ' Cancelling leaves the old margin in place. For example, "-1" or "abc" is
                ' refused, while "12.5" is accepted.
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Entering the same text again does not mark the form as modified.
        If Not e.Cell.Text = e.NewText Then Me.Modificado = True
        e.Cell.Text = e.NewText

    End Sub


    ''' <summary>
    ''' Four buttons share this handler, and Select Case True picks the branch for the button that
    ''' was pressed.
    ''' </summary>
    Private Sub ToolBarButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click,
                                                                                                ctrGuardar.Click,
                                                                                                ctrToolNombre.Click, ctrToolMargen.Click

        Dim Colección As JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
        Dim HasNameModified As Boolean
        Dim HasMarginModified As Boolean

        ' Symbol is read late-bound from the sender, and a button with no symbol does nothing.
        If sender.Symbol = "" Then Exit Sub

        Select Case True
            Case (sender Is ctrGuardar)

                ' Pressing save during an edit only ends that edit. A second press is needed to
                ' save.
                If Me.ctrListado.IsCellEditing Then
                    Me.ctrListado.SelectedNode.EndEdit(False)
                    Exit Sub
                End If
                MyBase.BloquearControles()
                MyBase.ChangeProgresoControl(True)
                MyBase.ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeGrabandoInformación)
                Me.Refresh()
                Colección = New JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
                HasNameModified = False
                HasMarginModified = False
                ' Each node becomes a new record built from its visible values. The record's code
                ' comes from the record stored in Tag.
                For Each Nodo As DevComponents.AdvTree.Node In Me.ctrListado.Nodes

                    HasNameModified = False
                    HasMarginModified = False
                    Dim Original As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro = DirectCast(Nodo.Tag, JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro)

                    If Original.Nombre <> Nodo.Text Then HasNameModified = True
                    HasMarginModified = True

                    Dim Resultado As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro = Nothing
                    If HasNameModified OrElse HasMarginModified OrElse HasMarginModified Then


                        Resultado = New Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro With {
                            .Código = Original.Código,
                            .Nombre = Nodo.Text,
                            .Margen = CDec(Nodo.Cells.Item(1).Text),
                            .Tipo = CType(DirectCast(Nodo.Cells.Item(2).HostedControl, DevComponents.DotNetBar.Controls.ComboBoxEx).SelectedIndex, JALRINIX.Módulos.Enumeraciones.TipoMargenEnum)
                        }

                        Resultado.InicializaRegistro()
                        Resultado.RegistroOriginal.Nombre = "686"
                        Resultado.RegistroOriginal.Margen = -1D
                        Resultado.RegistroOriginal.Tipo = CType(-1, JALRINIX.Módulos.Enumeraciones.TipoMargenEnum)

                    End If
                    If Resultado IsNot Nothing Then Colección.Add(Resultado)
                Next
                ' If no records were collected, the dialog returns Yes without a worker run.
                If Colección.Count > 0 Then


                    ' The new collection is stored before the worker starts, so DoWork writes
                    ' exactly these records.
                    objColección = Colección

                    Dim Argumento As New JALRINIX.Clases.BackgroundWorker.Argumentos With {
                        .Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    }

                    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumento)
                    Exit Sub
                Else
                    Me.DialogResult = DialogResult.Yes
                    Exit Sub
                End If

            Case (sender Is ctrCancelar)
                Me.DialogResult = DialogResult.Cancel
                Exit Sub

            Case (sender Is ctrToolNombre)
                If Not Me.ctrListado.IsCellEditing Then Me.ctrListado.SelectedNode.BeginEdit(0)
            Case (sender Is ctrToolMargen)
                If Not Me.ctrListado.IsCellEditing Then Me.ctrListado.SelectedNode.BeginEdit(1)
        End Select

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Errors are caught and stored in the arguments instead of thrown,
    ''' so RunWorkerCompleted always gets the arguments back in e.Result.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, JALRINIX.Clases.BackgroundWorker.Argumentos)

        Try

            Select Case Argumentos.Operación

                Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    objColección = New JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
                    objColección.FillRecords()
                Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Records are written only while the form is editing. In any other action the
                    ' run still reports success.
                    If MyBase.DatabaseAcción = DatabaseAcciónEnum.Editando Then objColección.UpdateRecords()

            End Select
            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos


        Catch ex As Exception
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos

        End Try


    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, JALRINIX.Clases.BackgroundWorker.Argumentos)

        ' On success, unsaved changes are cleared and the form is unlocked before the
        ' operation-specific steps.
        If Argumentos.OperaciónCorrecta = True Then
            Modificado = False

            MyBase.ChangeProgresoControl(False)
            MyBase.DesbloquearControles()

            Select Case Argumentos.Operación

                Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' The UI thread builds the nodes only here, after the worker has filled
                    ' objColección.
                    For Each Registro As JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro In Me.objColección
                        CargarRegistro(Registro)

                    Next

                    ' Selecting the first node gives the toolbar's name and margin buttons a node
                    ' to edit.
                    If Me.ctrListado.Nodes.Count > 0 Then
                        Me.ctrListado.SelectedNode = Me.ctrListado.Nodes.Item(0)
                    End If

                    Me.Modificado = False

                    Me.ctrListado.Focus()
                    MyBase.ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default
                    Exit Sub

                Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Setting DialogResult ends the dialog with Yes once the save succeeds.
                    Me.DialogResult = DialogResult.Yes
                    Exit Sub

            End Select

        ElseIf Argumentos.HasExcepción Then

            ' MySQL errors and any other exception unlock the form and show a message.
            If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                MyBase.ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeListo)
                MyBase.ChangeProgresoControl(False)
                MyBase.DesbloquearControles()
                Me.Cursor = Cursors.Default
                JALRINIX.Módulos.Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, JALRINIX.Módulos.Constantes.MensajeErrorInesperado)

            Else

                MyBase.ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeListo)
                MyBase.ChangeProgresoControl(False)
                MyBase.DesbloquearControles()
                Me.Cursor = Cursors.Default
                JALRINIX.Módulos.Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, JALRINIX.Módulos.Constantes.MensajeErrorInesperado)

            End If

        End If


        If Argumentos.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.ProcesandoRegistro Then
            MyBase.DatabaseAcción = DatabaseAcciónEnum.Nada
            Me.Close()
        End If

    End Sub

#End Region
End Class
End Namespace
