' Shows an editable grid of exchange rates (code, name, rate) and saves the rows through a
' background worker. When the form is shown, the worker fills a new collection on its own thread,
' and the completion handler turns each record into a grid row. Cell edits are validated and set
' the Modificado flag. On save, every row is rebuilt into a new collection that replaces
' objColección, and the worker runs the update. Both the load and the save lock the controls and
' show progress until RunWorkerCompleted either unlocks them or closes the form.
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.TiposDeCambio
Imports DevComponents.AdvTree
Imports ZenriTor.JALRINIX.Módulos
Imports DevComponents.Editors
Imports ZenriTor.JALRINIX.Database

Namespace Formularios.Generales
Public Class TiposDeCambio : Inherits Core.Forms.Templates.CatalogForm
    ''' <summary>
    ''' Holds the loaded records after the load and is replaced by the rows to be written before the
    ''' save, so the worker reads whichever collection was set last.
    ''' </summary>
    Public WithEvents objColección As Database.Módulos.Generales.TiposDeCambio.Colección
#Region "Eventos del formulario"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InicializaControles()
    End Sub
    Private Sub FormulaciónEscalas_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        ' Each of the three permission flags is true unless the user's action parameters contain
        ' the matching constant, so a listed parameter turns that action off.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        Me.ControlesABloquear.Add(ctrPanelWorkArea)
        Me.ControlesABloquear.Add(ctrButtonsBar)
        ' Only the Agregar and Actualizar modes relabel the save button; any other mode keeps its
        ' designer text and symbol.
        If Me.DatabaseAcción = DatabaseAcciónEnum.Agregar Then
            ctrGuardar.Symbol = ChrW(My.Resources.Imágenes.Íconos.Reemplazar)
            ctrGuardar.Text = My.Resources.Recursos.Reemplazar
        ElseIf Me.DatabaseAcción = DatabaseAcciónEnum.Actualizar Then
            ctrGuardar.Symbol = ChrW(My.Resources.Imágenes.Íconos.Eliminar)
            ctrGuardar.Text = "Guardar"
        End If
        ' Shows and repaints the form before Shown fires, so the window is visible while the
        ' worker loads; the wait cursor set above is reset only by the completion handler.
        Show()
        Refresh()                                                                   '<-- Refrescamos el formulario
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Controls stay locked until RunWorkerCompleted unlocks them, whether the load succeeds or
        ' fails.
        BloquearControles(True)
        ChangeProgresoControl(True, True)                                           '<-- Mostramos el progreso
        ChangeNotificación(Constantes.MensajeCargandoInformación)                   '<-- Cambiamos la notificación
        Refresh()
        Dim argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        ' If the worker is already busy, the load is skipped, and the controls stay locked with
        ' the progress shown.
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(argumentos)
    End Sub
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled, so pressing it does not trigger any default form behaviour.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, so a load or save cannot finish against a
        ' closed form.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        ElseIf ctrListado.IsCellEditing Then
            ' An open cell edit is ended and this close is cancelled, so the user must close again
            ' once the edit is closed.
            ctrListado.SelectedNode.EndEdit(True)
            e.Cancel = True
        Else
            If Modificado Then
                Dim respuesta = ShowNotSaveMessage(Me, "Existen cambios sin guardar. ¿Desea salir sin guardar los cambios?", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, My.Resources.Recursos.TitleMessageValidateForm, True, Nothing, 0)
                If Not respuesta.Resultado = Windows.Forms.DialogResult.Yes Then e.Cancel = True
            End If
        End If
    End Sub
#End Region
#Region "Eventos personalizados"
    Private Sub Me_CatalogDatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub
    Private Sub Me_CatalogToolbarItemActionChange(valor As String) Handles Me.ToolBarItemActionChange

    End Sub
    ''' <summary>
    ''' Buttons that are hidden are always disabled whatever argument is passed; the grid's save and
    ''' cancel buttons copy the enabled state of their toolbar items.
    ''' </summary>
    Private Sub Me_CatalogToolbarNormalValidation(Optional Guardar As Boolean = True, Optional Abrir As Boolean = True, Optional Nuevo As Boolean = True, Optional Editar As Boolean = True, Optional Eliminar As Boolean = True, Optional Buscar As Boolean = True, Optional Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        DirectCast(Me.ctrGuardar, Windows.Forms.Control).Enabled = Me.ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Abrir
        DirectCast(Me.ctrCancelar, Windows.Forms.Control).Enabled = Me.ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub
#End Region
#Region "Métodos publicos"
    ''' <summary>
    ''' Permite cargar el area de trabajo con la información obtenida
    ''' </summary>
    ''' <param name="Registro">Registro que deseamos agregar al area de trabajo</param>
    Public Sub CargarRegistro(ByVal Registro As Registro)
        ' The node text is the code and the Tag keeps the source record; the save loop reads
        ' Cells(1) as the name and Cells(2) as the rate, and the toolbar opens edits on columns 1
        ' and 2, so this column order must stay.
        Dim Fila As New Node With {.Style = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda, .Text = Registro.Código, .Tag = Registro}
        Fila.Cells.Add(New Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda, .Text = Registro.Nombre})
        Fila.Cells.Add(New Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = Registro.TipoDeCambio, .TextDisplayFormat = My.Resources.Recursos.FormatoTipoCambio})
        ctrListado.Nodes.Add(Fila)
    End Sub
#End Region
#Region "Eventos del control ctrListado"
    Private Sub ctrListado_PrepareCellEditorControl(sender As Object, e As PrepareCellEditorEventArgs) Handles ctrListado.PrepareCellEditorControl
        If e.EditedCell.ColumnHeader Is ctrColumnaTipoDeCambio Then                                  '<-- Ponemos formato de numero decimal
            Dim editor As DoubleInput = DirectCast(e.Editor, DoubleInput)
            ' The same resource format is used when the grid displays a rate, so the editor and
            ' the grid show the value alike.
            If editor IsNot Nothing Then editor.DisplayFormat = My.Resources.Recursos.FormatoTipoCambio
        End If
    End Sub
    Private Sub ctrListado_CellEditEnding(ByVal sender As Object, ByVal e As DevComponents.AdvTree.CellEditEventArgs) Handles ctrListado.CellEditEnding
        ' Trims and uppercases every edited value, names included, before it is validated or
        ' stored.
        e.NewText = e.NewText.ToUpper.Trim                                                          '<-- Convertimos en mayúsculas
        If e.Cell.ColumnHeader Is ctrColumnaTipoDeCambio Then
            ' Only numbers from 0 to 9999.99 are accepted: "1250.5" is kept, while "-3", "10000"
            ' or "ABC" cancel the edit and leave the old text.
            If Not IsNumeric(e.NewText) OrElse CDec(e.NewText) < 0 OrElse CDec(e.NewText) > 9999.99 Then e.Cancel = True : Exit Sub         '<-- Checamos si el valor a guardar es negativo
        End If
        ' The flag is set only when the text really changes, so an edit that confirms the same
        ' value does not trigger the unsaved-changes prompt.
        If Not e.Cell.Text = e.NewText Then Modificado = True                                       '<-- Ponemos la bandera de modificado
        ' Writes the cleaned text into the cell directly, so the trimmed, uppercased value is what
        ' the save loop reads.
        e.Cell.Text = e.NewText
    End Sub
    Private Sub ctrBotonesCuadrícula_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrToolMargen.Click, ctrToolNombre.Click
        ' Hidden buttons are ignored; sender is late-bound here, so every wired control must
        ' expose Hidden.
        If Not sender.Hidden Then
            Select Case True
                Case sender Is ctrGuardar
                    ' If a cell is still being edited, the edit is ended and the save stops, so
                    ' the user must click save again once the value is in the cell.
                    If ctrListado.IsCellEditing Then ctrListado.SelectedNode.EndEdit(False) : Exit Sub
                    BloquearControles(True)                                                                         '<-- Deshabilitamos los controles
                    ChangeProgresoControl(True, True)                                                               '<-- Mostramos el progreso
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)                                       '<-- Cambiamos la notificación
                    Refresh()
                    Dim Nuevos As New Database.Módulos.Generales.TiposDeCambio.Colección
                    Dim Cambiós As Boolean = False
                    Dim ConDatos As Boolean = False
                    For Each fila As Node In ctrListado.Nodes
                        Cambiós = False
                        ConDatos = False
                        If Not DirectCast(fila.Tag, Registro).Nombre = fila.Cells(1).Text Then Cambiós = True
                        ' ConDatos is set for every row, so every node is rebuilt into a record
                        ' and added to Nuevos, whatever the result of the name comparison.
                        ConDatos = True
                        Dim Elemento As Registro = Nothing
                        If Cambiós OrElse ConDatos Then                                                             '<-- Si es un registro por grabar
                            Elemento = New Registro() With {.Código = fila.Text, .Nombre = fila.Cells(1).Text, .TipoDeCambio = fila.Cells(2).Text}
                            Elemento.InicializaRegistro()                                                           '<-- Guardamos la información original
                            ' Overwrites the saved original with a fixed name and a rate of -1;
                            ' because edits reject negative rates, the original rate never equals
                            ' a row's current rate.
                            Elemento.RegistroOriginal.Nombre = "TIPOS DE MONEDA EXTRANJERA"
                            Elemento.RegistroOriginal.TipoDeCambio = -1
                        End If
                        If Elemento IsNot Nothing Then Nuevos.Add(Elemento)                                         '<-- Solo si es un registro por grabar
                    Next
                    If Nuevos.Count > 0 Then
                        ' Replaces the loaded collection with the rebuilt rows, which the worker
                        ' reads when it saves.
                        objColección = Nuevos                                                                       '<-- Agregamos los registros
                        Dim argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(argumentos)
                    Else
                        ' With no rows in the grid, nothing is written and the form returns Yes at
                        ' once.
                        DialogResult = Windows.Forms.DialogResult.Yes
                    End If

                Case sender Is ctrCancelar
                    DialogResult = Windows.Forms.DialogResult.Cancel
                Case sender Is ctrToolNombre
                    ' Opens the name column for editing; the rate button below opens column 2,
                    ' matching the cell order set in CargarRegistro.
                    If Not ctrListado.IsCellEditing AndAlso ctrListado.SelectedNode IsNot Nothing Then ctrListado.SelectedNode.BeginEdit(1) : Exit Sub
                Case sender Is ctrToolMargen
                    If Not ctrListado.IsCellEditing AndAlso ctrListado.SelectedNode IsNot Nothing Then ctrListado.SelectedNode.BeginEdit(2) : Exit Sub
            End Select
        End If
    End Sub
#End Region
#Region "Eventos del control ctrBackgroundWorker"
    ''' <summary>
    ''' Runs on the worker thread and catches every exception into the arguments object, so the
    ''' completion handler reads the outcome from e.Result rather than from e.Error.
    ''' </summary>
    Private Sub objBackgroundWorker_ctrBackgroundWorker(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumento As Clases.BackgroundWorker.Argumentos = e.Argument
        Try
            Select Case Argumento.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Each load builds a new collection and fills it with no filter argument,
                    ' replacing whatever was held before.
                    objColección = New Database.Módulos.Generales.TiposDeCambio.Colección
                    objColección.FillRecords(Nothing)
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' The save writes records only when the form is in Actualizar mode; in any
                    ' other mode the operation still reports success and the form returns Yes.
                    If Me.DatabaseAcción = DatabaseAcciónEnum.Actualizar Then objColección.UpdateRecords()
            End Select
            Argumento.OperaciónCorrecta = True
            e.Result = Argumento
        Catch ex As Exception
            Argumento.Excepción = ex
            Argumento.HasExcepción = True
            Argumento.OperaciónCorrecta = False
            e.Result = Argumento
        End Try
    End Sub
    Private Sub objBackgroundWorker_ctrBackgroundWorker(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim argumentos As Clases.BackgroundWorker.Argumentos = e.Result
        ' On success both branches exit early, so the closing block at the end runs only after a
        ' failed operation.
        If argumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    For Each Elemento As Registro In objColección
                        CargarRegistro(Elemento)
                    Next
                    ' The first row is selected, if any, so the toolbar's edit buttons have a node
                    ' to work on.
                    If ctrListado.Nodes.Count > 0 Then ctrListado.SelectedNode = ctrListado.Nodes(0)
                    Modificado = False
                    ctrListado.Focus()
                    ChangeNotificación(My.Resources.Recursos.MensajeListoParaTrabajar)      '<-- Cambiamos la notificación
                    Cursor = Cursors.Default
                    Exit Sub
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' A successful save sets DialogResult, which closes the modal form without
                    ' running the failure path below.
                    DialogResult = Windows.Forms.DialogResult.Yes
                    Exit Sub
            End Select
        Else
            ' MySQL errors show a detailed message. Other exceptions unlock the form and show a general message.
            If argumentos.HasExcepción Then
                ' Both error branches unlock the form and reset the cursor; only the message
                ' display differs, with the MySQL branch passing the exception to
                ' ShowErrorMessage.
                If TypeOf argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(My.Resources.Recursos.MensajeListoParaTrabajar)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    ShowErrorMessage(DirectCast(argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Recursos.TitleMessageValidateForm, True, Nothing, 0)
                Else
                    ChangeNotificación(My.Resources.Recursos.MensajeListoParaTrabajar)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    MessageBox.Show(Me, Constantes.MensajeErrorInesperado & vbCrLf & argumentos.Excepción.Message, My.Resources.Recursos.TitleMessageValidateForm, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
        ' After a failed save, the mode is reset and the form is closed; Modificado is still set,
        ' so FormClosing asks before the form actually closes.
        If argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub

#End Region
End Class
End Namespace
