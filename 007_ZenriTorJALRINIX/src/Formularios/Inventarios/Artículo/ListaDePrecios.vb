' Shows the price lists of an inventory article in a tree grid, lets the user edit each list's
' price, and hands the edited prices back through objColección and the dialog result. Loading and
' saving both run on ctrBackgroundWorker: the Shown handler starts the load, DoWork fills the
' collection, and RunWorkerCompleted turns each record into a node through CargarRegistro. While a
' price cell is edited, the margin cells are recalculated from the shared _Costo and, when the
' registry option is on, from the objImpuesto factor. The save button builds a new collection from
' the nodes and runs the worker again. Closing is refused while the worker runs or a cell is being
' edited.
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases

Namespace Formularios.Inventarios.Artículo

    Partial Public Class ListaDePrecios : Inherits CatalogForm

        ''' <summary>
        ''' Representa el objeto de registro utilizado
        ''' </summary>
        ''' <value>Instancia de un objeto heredado de la interface IRegistro</value>
        ''' <returns>Instancia de un objeto heredado de la interface IRegistro</returns>
        ''' <remarks> Clase generada automáticamente el Miércoles, 02 de Octubre de 2013</remarks>
        Public Shadows WithEvents objRegistro As JALRINIX.Database.Módulos.Inventarios.Artículos.Registro

        ''' <summary>
        ''' Representa al objetodefinido por el usuario RegistroColección
        ''' </summary>
        ''' <value>Instancia de un objetodefinido por el usuario RegistroColección</value>
        ''' <returns>Instancia de un objetodefinido por el usuario RegistroColección</returns>
        ''' <remarks> Clase generada automáticamente el Miércoles, 02 de Octubre de 2013</remarks>
        Public Shadows WithEvents objColección As JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección

        ''' <summary>
        ''' Tax record whose Factor is a percentage. It must be assigned before loading whenever
        ''' PreciosConIVA turns out True, because every IVA calculation reads objImpuesto.Factor
        ''' once that flag has passed the AndAlso.
        ''' </summary>
        Public objImpuesto As Database.Módulos.Generales.Impuestos.Registro
        ''' <summary>
        ''' Text shown in the status bar. It stays hidden while it keeps the null-field constant.
        ''' </summary>
        Public NombreReferencia As String = Módulos.Constantes.ValorCampoNulo
        ''' <summary>
        ''' Article cost that every margin cell is measured against. The percentage cells divide by
        ''' it as a Double, so a zero cost gives Infinity or NaN instead of an exception.
        ''' </summary>
        Public _Costo As Double = 0
        ''' <summary>
        ''' When True, prices are shown with tax added, and tax is taken off again before any margin
        ''' calculation or save.
        ''' </summary>
        Private PreciosConIVA As Boolean

        Public Sub New()
            'Llamada necesaria para el Diseñador
            InitializeComponent()
            ' Runs right after InitializeComponent, so the designer controls already exist when it
            ' executes.
            InicializaControles()
        End Sub

        Private Sub Artículos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
            ' The wait cursor stays until RunWorkerCompleted sets it back after loading or after
            ' an error.
            Cursor = Cursors.WaitCursor
            'Instrucciones iniciales 
            AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
            'Determinamos nivel de seguridad
            CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
            ' Each permission is granted only when the action's parameter list does not contain
            ' the matching constant, so a listed parameter means the action is denied.
            CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
            CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)
            ' These panels are the ones that BloquearControles and DesbloquearControles lock and
            ' unlock around each background operation.
            ControlesABloquear.Add(ctrPanelWorkArea)
            ControlesABloquear.Add(ctrButtonsBar)

            ' Names longer than 20 characters are cut to 20 and given an ellipsis. For example, a
            ' 25-character name shows its first 20 characters followed by Elipses.
            If NombreReferencia <> Módulos.Constantes.ValorCampoNulo Then
                'Por defecto los artículos son identificados por su código
                If NombreReferencia.Length > 20 Then
                    ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 20) & Módulos.Constantes.Elipses
                Else
                    ctrStatusBarRegistro.Text = NombreReferencia
                End If
                ctrStatusBarRegistro.Visible = True
                ctrStatusBar.RecalcLayout()
            End If

            ' Any other DatabaseAcción value leaves the save button's designer symbol and text
            ' unchanged.
            If DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                ctrGuardar.Symbol = ChrW(CInt(Módulos.Constantes.KeyLaminaAgregar))
                ctrGuardar.Text = Módulos.Constantes.Añadir
            ElseIf DatabaseAcción = DatabaseAcciónEnum.Editar Then
                ctrGuardar.Symbol = ChrW(CInt(Módulos.Constantes.KeyLaminaGuardar))
                ctrGuardar.Text = Módulos.Constantes.Guardar
            End If
            ' Reads the tax-inclusive display option from the user's Windows registry options and
            ' defaults to False. The choice is read once here, before the Shown handler starts
            ' loading, so every node is built with it.
            PreciosConIVA = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & Módulos.Constantes.RutaOpcionesUsuario & EstructuraGlobal.DirectorioRegEdit, Database.Módulos.Contabilidad.ValidarUUID.KeyText, False)
            If PreciosConIVA Then
                ctrInformationItemTítulo.Text &= " - Incluyendo IVA"
                ctrColumnaPrecio.Text = "Precio (IVA incl)"
            End If
            ' Showing and refreshing the form inside Load makes it visible before the Shown
            ' handler locks the controls and starts the worker.
            Show()
            Refresh()
        End Sub

        Private Sub ListaDePrecios_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeCargandoInformación)
            Refresh()

            'Invocamos las propiedades de la clase asincrona
            Dim par As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
            ' The IsBusy guard avoids the exception RunWorkerAsync throws when a run is already in
            ' progress.
            If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(par)
        End Sub

        ''' <summary>
        ''' Runs off the UI thread and only touches the collection, never the controls. Exceptions
        ''' are caught and stored in the arguments, so RunWorkerCompleted can always read e.Result
        ''' instead of having it throw.
        ''' </summary>
        Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
            'Recibe los parametros
            Dim Parametros As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)
            Try
                Select Case Parametros.Operación
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación
                        ' Editing an existing article loads the lists together with that article's
                        ' prices. Otherwise only the list names are loaded, so CargarRegistro
                        ' finds no single price and shows zero.
                        objColección = New Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
                        If DatabaseAcción = DatabaseAcciónEnum.Editar Then
                            objColección.FillRecordsWithPrecios(objRegistro.Código, Nothing)
                        Else
                            objColección.FillRecords(Nothing)
                        End If


                    ' Saving writes to the database only in Editar mode. In Agregar mode nothing
                    ' is written, and the captured prices simply stay in the public objColección.
                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        'Grabamos las modificaciones realizadas
                        If DatabaseAcción = DatabaseAcciónEnum.Editar Then
                            objColección.UpdateRecords()
                        End If
                End Select

                'Si llega hasta aquí la operacion se realizo con exito
                Parametros.OperaciónCorrecta = True
                ' Sets the result for the success path. The catch sets the same result with the
                ' exception, so both paths return the same arguments object.
                e.Result = Parametros

            Catch ex As Exception
                Parametros.Excepción = ex
                Parametros.HasExcepción = True
                Parametros.OperaciónCorrecta = False
                e.Result = Parametros
            End Try

        End Sub

        ''' <summary>
        ''' Back on the UI thread: it builds the nodes after a load, closes with Yes after a save,
        ''' and reports any stored exception.
        ''' </summary>
        Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            'Capturamos los parametros de retorno
            Dim Parametros As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

            'Analizamos si la operación se realizó correctamente
            If Parametros.OperaciónCorrecta Then
                'Cambios en el estado del formulario
                Modificado = False
                ' On success the controls are unlocked before the nodes are added.
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Select Case Parametros.Operación
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación
                        ' Adds one node per loaded list, in the collection's order.
                        For Each dm As JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro In objColección
                            CargarRegistro(dm)
                        Next
                        ' Selects the first row when there is one, because the price-edit button
                        ' and the margin recalculation both work on SelectedNode.
                        If ctrListado.Nodes.Count > 0 Then
                            ctrListado.SelectedNode = ctrListado.Nodes(0)
                        End If
                        ' Adding the nodes does not go through CellEditEnding, so the form starts
                        ' unmodified once the load is finished.
                        Modificado = False
                        ctrListado.Focus()
                        ChangeNotificación(Constantes.Listo)
                        Cursor = Cursors.Default
                        Exit Sub
                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' A successful save ends the dialog with Yes and returns before the block
                        ' at the end of this method.
                        DialogResult = DialogResult.Yes
                        Exit Sub
                End Select

            Else
                ' Database errors are shown through the application's error dialog. Any other
                ' exception shows only its message. Both paths first restore the notification, the
                ' progress bar, the controls and the cursor.
                If Parametros.HasExcepción Then
                    'Le pasamos un error
                    If TypeOf Parametros.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                        ChangeNotificación(Constantes.Listo)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        Cursor = Cursors.Default
                        Mensajes.ShowErrorMessage(CType(Parametros.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxDefaultButton.Button1, False, Kernel.Constantes.TituloSistema, True, Nothing, 0)
                    Else
                        ChangeNotificación(Constantes.Listo)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        Cursor = Cursors.Default
                        System.Windows.Forms.MessageBox.Show(Me, Parametros.Excepción.Message, Kernel.Constantes.TituloSistema, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    End If

                End If
            End If

            ' Reached only when a save failed. It switches the action to Aplicar and closes, and
            ' because Modificado is still set, CloseForm asks the not-saved question.
            If Parametros.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación Then
                DatabaseAcción = DatabaseAcciónEnum.Aplicar
                Close()
            End If

        End Sub

        ''' <summary>
        ''' Pairs each toolbar item with its matching button. An item that is hidden is always
        ''' disabled, whatever argument is passed for it.
        ''' </summary>
        Private Sub ml_EstablecerControlesSegunAcción(Optional ByVal ctrToolItemSaveEnabled As Boolean = True, Optional ByVal ctrToolItemCloseEnabled As Boolean = True, Optional ByVal ctrToolItemNewEnabled As Boolean = True, Optional ByVal ctrToolItemEditEnabled As Boolean = True, Optional ByVal ctrToolItemDeleteEnabled As Boolean = True, Optional ByVal ctrToolItemPrintEnabled As Boolean = True, Optional ByVal ctrToolItemSeachEnabled As Boolean = True)
            ctrToolItemSave.Enabled = ctrToolItemSaveEnabled : ctrGuardar.Enabled = ctrToolItemSave.Enabled
            ctrToolItemClose.Enabled = ctrToolItemCloseEnabled : ctrCancelar.Enabled = ctrToolItemClose.Enabled
            ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, ctrToolItemNewEnabled)
            ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, ctrToolItemEditEnabled)
            ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, ctrToolItemDeleteEnabled)
            ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, ctrToolItemSeachEnabled)
            ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, ctrToolItemPrintEnabled)
        End Sub

        Private Sub DatabaseActionChangedEventHandler() Handles Me.DatabaseActionChanged
        End Sub

        Private Sub ListaDePrecios_ToolBarItemActionChange(ActionText As String) Handles Me.ToolBarItemActionChange
        End Sub

        ''' <summary>
        ''' Marks Enter (character 13) as handled when it reaches the form's KeyPress, so it is not
        ''' processed any further.
        ''' </summary>
        Private Sub KeyPressEnterStop(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
            If e.KeyChar = Convert.ToChar(13) Then
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' A close is refused while the worker runs, so the completion handler never works on a
        ''' closed form.
        ''' </summary>
        Private Sub CloseForm(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            If ctrBackgroundWorker.IsBusy Then
                e.Cancel = True
                Exit Sub
            End If
            ' Ends the open cell edit and refuses this close, so the user has to close again.
            If ctrListado.IsCellEditing Then
                ctrListado.SelectedNode.EndEdit(True)
                e.Cancel = True
                Exit Sub
            End If

            ' Unsaved changes need an explicit Yes to close. Any other answer keeps the form open.
            If Modificado = True Then
                If Mensajes.ShowNotSaveMessage(Me, Constantes.Listas.De.Precios, True, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxDefaultButton.Button2, False, Kernel.Constantes.TituloSistema, True, Nothing, 0).Resultado <> System.Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' Builds one grid row. The name is the node text, and cells 1 to 3 hold the displayed
        ''' price, the margin amount and the margin percentage. The record is kept in Tag so the
        ''' save can compare the name and reuse the code and Margen.
        ''' </summary>
        Public Sub CargarRegistro(ByVal Registro As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro)
            Dim naRegistro As New DevComponents.AdvTree.Node
            naRegistro.Text = Registro.Nombre
            naRegistro.Tag = Registro
            Dim Precio As Double = 0
            Dim PrecioSDescuento As Double = 0
            ' A price is taken only when the list has exactly one price. With none or several, the
            ' row shows zero.
            If Registro.Precios.Count = 1 Then
                Precio = Registro.Precios(0).Precio
            End If

            PrecioSDescuento = Precio

            ' Example: a stored price of 100 with Factor 16 is shown as 116. The margins below
            ' still use the stored 100.
            If PreciosConIVA AndAlso objImpuesto.Factor > 0 Then
                PrecioSDescuento = Precio * (1 + (objImpuesto.Factor / 100))
            End If

            ' All three cells use the display format of the record's second column.
            naRegistro.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = PrecioSDescuento, .TextDisplayFormat = Registro.Columnas(1).Formato})
            naRegistro.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = Precio - _Costo, .TextDisplayFormat = Registro.Columnas(1).Formato})
            ' Example: price 100 and _Costo 80 give a margin of 20 and a percentage of (20 / 80) *
            ' 100 = 25.
            naRegistro.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = (((Precio - _Costo) / _Costo) * 100), .TextDisplayFormat = Registro.Columnas(1).Formato})

            ctrListado.Nodes.Add(naRegistro)
        End Sub

        ''' <summary>
        ''' Gives the price editor the same display format as the cell, so the value keeps its
        ''' format while it is being edited.
        ''' </summary>
        Private Sub ctrTreeNodeElements_PrepareCellEditorControl(ByVal sender As Object, e As DevComponents.AdvTree.PrepareCellEditorEventArgs) Handles ctrListado.PrepareCellEditorControl
            If e.EditedCell.ColumnHeader Is ctrColumnaPrecio Then
                Dim diEditor As DevComponents.Editors.DoubleInput = CType(e.Editor, DevComponents.Editors.DoubleInput)
                If diEditor IsNot Nothing Then
                    diEditor.DisplayFormat = e.EditedCell.TextDisplayFormat
                End If
            End If
        End Sub

        ''' <summary>
        ''' Every edited value is trimmed and upper-cased, including list names. A price must be
        ''' numeric and between 0 and 99999999.9999, or the edit is cancelled.
        ''' </summary>
        Private Sub ctrTreeNodeElements_CellEditEnding(ByVal sender As Object, e As DevComponents.AdvTree.CellEditEventArgs) Handles ctrListado.CellEditEnding
            'Si el valor no contiene nada se realiza la operación por default.
            e.NewText = e.NewText.ToUpper.Trim
            If e.Cell.ColumnHeader Is ctrColumnaPrecio Then
                If Not IsNumeric(e.NewText) OrElse CDec(e.NewText) < 0 OrElse CDec(e.NewText) > 99999999.9999 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' The form counts as modified only when the text actually changed. The cell is then
            ' updated here directly.
            If e.Cell.Text <> e.NewText Then
                Modificado = True
            End If
            e.Cell.Text = e.NewText

            ' Recalculates the margin cells of the selected node, which is assumed to be the one
            ' being edited. Example with tax: 116 with Factor 16 becomes 100, so with _Costo 80
            ' the margin is 20 and the percentage is 25.
            If e.Cell.ColumnHeader Is ctrColumnaPrecio Then
                Dim dbPrecio As Double = ctrListado.SelectedNode.Cells(1).Text
                If PreciosConIVA AndAlso objImpuesto.Factor > 0 Then
                    dbPrecio = dbPrecio / (1 + (objImpuesto.Factor / 100))
                End If
                ctrListado.SelectedNode.Cells(2).Text = dbPrecio - _Costo
                ctrListado.SelectedNode.Cells(3).Text = ((dbPrecio - _Costo) / _Costo) * 100
            End If
        End Sub

        ''' <summary>
        ''' Handles save, cancel and the price-edit button. Nothing runs unless the late-bound
        ''' IsPopupMenu property of the sender is True.
        ''' </summary>
        Private Sub EjecutarAcción_Click(sender As System.Object, e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrToolPrecio.Click
            'Determina cualquier condición para permitir continuar con la actualizacion de las existencias
            If Not sender.IsPopupMenu Then Exit Sub
            If sender Is ctrGuardar Then
                'procedemos a grabar
                If ctrListado.IsCellEditing Then
                    ctrListado.SelectedNode.EndEdit(False)
                    Exit Sub
                End If
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Refresh()

                'Realizamos la captura                 
                Dim listasCapturadas As New JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
                Dim RegistrarRegistro As Boolean = False
                Dim RegistrarPrecio As Boolean = False
                ' Each node becomes a new list record built from its current name and price.
                ' Because RegistrarPrecio is always set to True, every node is captured, and
                ' dmNuevoRegistro is never Nothing below.
                For Each nodo As DevComponents.AdvTree.Node In ctrListado.Nodes
                    RegistrarRegistro = False
                    RegistrarPrecio = False
                    'Validamos si la exitencia ha sido modificada 
                    Dim dmRegistroLista = CType(nodo.Tag, JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro)
                    If dmRegistroLista.Nombre <> nodo.Text Then
                        RegistrarRegistro = True
                    End If
                    'El precio siempre se registra
                    RegistrarPrecio = True
                    Dim dmNuevoRegistro As JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro = Nothing
                    If RegistrarRegistro OrElse RegistrarPrecio Then
                        'Registramos todas las modificaciones
                        dmNuevoRegistro = New JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro With {.Código = dmRegistroLista.Código, .Nombre = nodo.Text, .Margen = dmRegistroLista.Margen}
                        dmNuevoRegistro.InicializaRegistro()
                        ' After InicializaRegistro, the original record's name is set to the
                        ' null-field constant before the record is added.
                        dmNuevoRegistro.RegistroOriginal.Nombre = Módulos.Constantes.ValorCampoNulo
                    End If
                    'Verificamos si el precio ha sido modificado 
                    If RegistrarPrecio Then
                        Dim strArtículo As String = Módulos.Constantes.ValorCampoNulo
                        ' Takes the displayed price and removes tax when it is shown
                        ' tax-inclusive, so the value stored is the pre-tax price.
                        Dim precioCapturado As Decimal = nodo.Cells(1).Text
                        'Rescatamos el precio con todo y factor
                        If PreciosConIVA AndAlso objImpuesto.Factor > 0 Then
                            precioCapturado = precioCapturado / (1 + (objImpuesto.Factor / 100))
                        End If

                        ' The article code is attached only in Editar mode. In other modes the
                        ' null-field constant is used.
                        If DatabaseAcción = DatabaseAcciónEnum.Editar Then
                            strArtículo = objRegistro.Código
                        End If
                        dmNuevoRegistro.Precios.Add(New JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Registro With {.Código = dmRegistroLista.Código, .Artículo = strArtículo, .Precio = precioCapturado})
                    End If
                    If dmNuevoRegistro IsNot Nothing Then listasCapturadas.Add(dmNuevoRegistro)
                Next
                ' The collection is empty only when the grid has no nodes. In that case the dialog
                ' closes with Yes without running the worker.
                If listasCapturadas.Count > 0 Then
                    'Invocamos las propiedades de la clase asincrona
                    objColección = listasCapturadas
                    Dim par As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}
                    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(par)
                Else
                    DialogResult = System.Windows.Forms.DialogResult.Yes
                End If

                Exit Sub
            End If

            'Terminamos sin aplicar cambios 
            If sender Is ctrCancelar Then
                DialogResult = System.Windows.Forms.DialogResult.Cancel
                Exit Sub
            End If
            ' Opens the price cell (index 1) of the selected node for editing, unless a cell is
            ' already being edited.
            If sender Is ctrToolPrecio Then
                If ctrListado.IsCellEditing Then Exit Sub
                ctrListado.SelectedNode.BeginEdit(1)
                Exit Sub
            End If

        End Sub

    End Class

End Namespace
