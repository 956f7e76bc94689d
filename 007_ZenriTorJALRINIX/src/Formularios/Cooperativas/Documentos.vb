' Lets the user enter quantities against a list of inventory articles and records them either as a
' sales document (Envío) or a purchase document (Recepción), depending on the public TipoDocumento
' field. When the form is shown, a BackgroundWorker loads the two document-type configurations and
' the article list. Its completion handler then fills ctrListado with one row per article: code,
' name, tax-inclusive price or cost, and an editable quantity in cell 3. Every accepted quantity
' edit reruns CalculaTotales, which also enables Guardar when the total is positive. Guardar
' builds the document and its lines on the UI thread, then runs the same worker again to persist
' them; on success the form may print and returns DialogResult.Yes. The caller has to set
' TipoDocumento, objImpuestos and objPescador before the form loads, because nothing in this file
' assigns them.
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Cooperativas
    Partial Public Class Documentos

#Region " Enumeraciones "

        ''' <summary>
        ''' Selects which branch every method takes. Envío works with sales records and the article
        ''' Precio and ImpuestoDeVenta; Recepción works with purchase records and Costo and
        ''' ImpuestoDeCompra.
        ''' </summary>
        Enum TipoDocumentoEnum
            Envío
            Recepción
        End Enum

#End Region

#Region "Variables locales"

        ''' <summary>
        ''' Read in Load, DoWork, CalculaTotales, the save handler and the completion handler, so it
        ''' must be set before the form is loaded and not changed afterwards.
        ''' </summary>
        Public TipoDocumento As TipoDocumentoEnum = TipoDocumentoEnum.Envío
        ''' <summary>
        ''' Tax collection indexed by an article's tax code minus one, so a code of 1 reads element
        ''' 0. Its Factor is a percentage, and it must be assigned before any rows exist or totals
        ''' are calculated.
        ''' </summary>
        Public objImpuestos As Database.Módulos.Generales.Impuestos.Colección
        ''' <summary>
        ''' While left at Constantes.cMotField, no classification filter is applied when loading
        ''' articles. Any other value is concatenated into the Where clause together with
        ''' Disponible=1.
        ''' </summary>
        Public ClasificaciónEnvíos As String = Constantes.cMotField
        Public ClasificaciónRecepciones As String = Constantes.cMotField
        ''' <summary>
        ''' Source of the Cliente (Envío) or Proveedor (Recepción) placed on the saved document, so
        ''' it must be assigned before Guardar is pressed.
        ''' </summary>
        Public objPescador As Database.Módulos.Cooperativas.Pescadores.Registro
        ''' <summary>
        ''' Print configuration passed to the direct-printing module. Printing after a save happens
        ''' only when this and ImpresoraPredeterminada both differ from Constantes.cMotField.
        ''' </summary>
        Public objConfiguraciónImpresión As String = Constantes.cMotField

        ''' <summary>
        ''' Filled in DoWork with the fixed Clave filter and attached as the Tipo of the document
        ''' built in the save handler. The line records copy its Código.
        ''' </summary>
        Dim objTipoDocumentoEnvío As Database.Módulos.Ventas.Configuración.Movimientos.Registro
        Dim objTipoDocumentoRecepción As Database.Módulos.Compras.Configuración.Movimientos.Registro
        ''' <summary>
        ''' Articles loaded by the worker thread and only read on the UI thread after
        ''' RunWorkerCompleted, which turns each one into a row of ctrListado.
        ''' </summary>
        Dim objEntidad As Database.Módulos.Inventarios.Artículos.Colección

        ''' <summary>
        ''' Replaced with a fresh instance on every save so that lines and accumulated Costo from an
        ''' earlier attempt are not carried over. It is also the object handed to printing after the
        ''' worker saves it.
        ''' </summary>
        Private objRegistroEnvío As New Database.Módulos.Ventas.Documentos.Registro
        Private objRegistroRecepción As New Database.Módulos.Compras.Documentos.Registro

        ''' <summary>
        ''' Read from the Windows registry during Load. While it keeps its initial value, no
        ''' printing happens after a save.
        ''' </summary>
        Dim ImpresoraPredeterminada As String = Constantes.cMotField

#End Region

        Public Sub New()
            InitializeComponent()
            InicializaControles()
        End Sub

#Region "Métodos"

#Region " Inicialización "

        ''' <summary>
        ''' Sets permissions, the title and the default printer before the form is shown; the actual
        ''' data loading is deferred to the Shown handler.
        ''' </summary>
        Private Sub Catálogo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Cambio el cursor para informar al usuario que se esta iniciando este proceso
            Cursor = Cursors.WaitCursor

            ' Establece los permisos acorde al perfil asignado al usuario
            AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

            ' Establecemos los permisos para las tareas de la ventana
            CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            ' The action parameter list names what is denied, so containing ParámetroEditar turns
            ' editing off; the same inverted check applies to adding and deleting.
            CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

            ' Registers the work area and button bar as the controls that BloquearControles and
            ' DesbloquearControles toggle during background tasks.
            ControlesABloquear.Add(ctrPanelWorkArea)
            ControlesABloquear.Add(ctrButtonsBar)

            ' Falls back to Constantes.cMotField when the registry value is missing, which later
            ' suppresses printing.
            ImpresoraPredeterminada = CStr(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & Constantes.cApplication & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, "ImpresoraPredeterminada", Constantes.cMotField))

            If TipoDocumento = TipoDocumentoEnum.Envío Then
                ctrInformationItemTítulo.Text = "EMBARCACIONES"
            ElseIf TipoDocumento = TipoDocumentoEnum.Recepción Then
                ctrInformationItemTítulo.Text = "PESCADORES"
            End If

            ' The list is still empty here, so this zeroes the three totals and leaves Guardar
            ' disabled until a quantity is entered.
            CalculaTotales()

            Me.Show()
            Me.Refresh()
        End Sub

        ''' <summary>
        ''' Starts loading only after the form is visible, so the locked controls, progress
        ''' indicator and loading message are displayed while the worker runs.
        ''' </summary>
        Private Sub Catálogo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
            ' Activa los controles necesarios para definir que se inicio una tarea en el Formulario
            BloquearControles(True)

            ' Cambia los valores del control de progreso para informar al usuario que aun no se completa el proceso de carga.
            ChangeProgresoControl(True, True)

            ' Cambiamos el mensaje en la ventana de estado para informar al usuario lo que estamos haciendo.
            ChangeNotificación(Constantes.MensajeCargandoInformación)

            Refresh()

            ' Crea los parámetros de trabajo del subproceso que cargara en segundo plano la información principal del catálogo
            Dim args As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

            ' Inicia la tarea de carga de información en segundo plano, siempre y cuando este se encuentre libre (Por precaución)
            If Not ctrBackgroundWorker.IsBusy Then
                ' If the worker is already busy, the load request is dropped and no retry is
                ' queued.
                ctrBackgroundWorker.RunWorkerAsync(args)
            End If
        End Sub

#End Region

#Region " Entrada y Salida "

        Private Sub Catálogo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
            Dim KeyPress As Char = e.KeyChar
            Dim KeyEnter As Char = Convert.ToChar(Keys.Return)
        End Sub

        ''' <summary>
        ''' Blocks closing while the worker is running, because its completion handler still touches
        ''' the form. With unsaved edits, closing continues only when the user answers Yes to the
        ''' save-changes prompt.
        ''' </summary>
        Private Sub Catálogo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            If ctrBackgroundWorker.IsBusy Then
                e.Cancel = True
            Else
                ' A successful save clears Modificado before setting DialogResult, so the close
                ' that follows does not show this prompt.
                If Modificado Then
                    If Módulos.Mensajes.ShowNotSaveMessage(Me, Constantes.MensajePreguntarGuardarCambios, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2).Resultado <> Windows.Forms.DialogResult.Yes Then
                        e.Cancel = True
                    End If
                End If
            End If
        End Sub

#End Region

#Region " Pérfil - Acciones "

        Private Sub ToolBarItemAction_ActionChange() Handles Me.DatabaseActionChanged
        End Sub

        Private Sub Catálogo_ToolBarItemActionChange(ByVal pAction As String) Handles Me.ToolBarItemActionChange
        End Sub

#End Region

#Region " Barras de Estado "

        ''' <summary>
        ''' Each flag enables its toolbar item, but any item that is not Visible is forced off. Save
        ''' and Close copy their state to the ctrGuardar and ctrCancelar buttons.
        ''' </summary>
        Private Sub ChangeControlsStatus(Optional ByVal pGuardar As Boolean = True, Optional ByVal pCancelar As Boolean = True, Optional ByVal pNuevo As Boolean = True,
                    Optional ByVal pEditar As Boolean = True, Optional ByVal pEliminar As Boolean = True, Optional ByVal pFiltrar As Boolean = True, Optional ByVal pImprimir As Boolean = True)

            ctrToolItemSave.Enabled = pGuardar
            ctrGuardar.Enabled = ctrToolItemSave.Enabled
            ctrToolItemClose.Enabled = pCancelar
            ctrCancelar.Enabled = ctrToolItemClose.Enabled
            ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, pNuevo)
            ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, pEditar)
            ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, pEliminar)
            ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, pFiltrar)
            ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, pImprimir)

        End Sub

#End Region

#Region " Controles "

#Region " Contenido: Envíos "

        ''' <summary>
        ''' Sums every row whose quantity (cell 3) is non-zero. For example, Precio 100, quantity 2
        ''' and a tax Factor of 16 give a subtotal of 200, tax of 32 and a total of 232, with each
        ''' row adding to the three totals.
        ''' </summary>
        Private Sub CalculaTotales()
            Dim intTotalSubTotal As Double = 0
            Dim intTotalImpuesto As Double = 0
            Dim intTotal As Double = 0

            Dim objNodo As DevComponents.AdvTree.Node

            For Each objNodo In ctrListado.Nodes
                ' Compares the cell text with 0 through VB's implicit numeric conversion, so rows
                ' left at the initial "0" are skipped.
                If objNodo.Cells(3).Text <> 0 Then
                    Dim intSubTotal As Double = 0
                    Dim intImpuesto As Double = 0
                    ' Each row's Tag holds the article record attached when the completion handler
                    ' built the row.
                    Dim objRegistro As Database.Módulos.Inventarios.Artículos.Registro = objNodo.Tag
                    If TipoDocumento = TipoDocumentoEnum.Envío Then
                        intSubTotal = CDbl(objRegistro.Precio) * objNodo.Cells(3).Text
                        ' The article's tax code is used as a 1-based position in objImpuestos,
                        ' and Factor is divided by 100 to turn a percentage into a rate.
                        intImpuesto = intSubTotal * CDbl((objImpuestos(CInt(objRegistro.ImpuestoDeVenta - 1)).Factor / 100))
                    ElseIf TipoDocumento = TipoDocumentoEnum.Recepción Then
                        intSubTotal = CDbl(objRegistro.Costo) * objNodo.Cells(3).Text
                        intImpuesto = intSubTotal * CDbl((objImpuestos(CInt(objRegistro.ImpuestoDeCompra - 1)).Factor / 100))
                    End If
                    intTotalSubTotal += intSubTotal
                    intTotalImpuesto += intImpuesto
                    intTotal = intTotal + intSubTotal + intImpuesto
                End If
            Next

            ctrSubTotal.Value = intTotalSubTotal
            ctrImpuesto.Value = intTotalImpuesto
            ctrTotal.Value = intTotal
            ' Saving is possible only while the document has a positive total, so a list with
            ' every quantity at zero cannot be saved.
            ctrGuardar.Enabled = intTotal > 0
        End Sub

        ''' <summary>
        ''' Enter or F3 opens the editor on cell 3, the quantity column, of the selected row.
        ''' </summary>
        Private Sub ctrListado_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctrListado.KeyDown
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.F3
                    If sender.SelectedNode IsNot Nothing Then sender.SelectedNode.BeginEdit(3)
            End Select
        End Sub

        ''' <summary>
        ''' Gives the numeric editor of the quantity column the same four-decimal format used when
        ''' the rows were created.
        ''' </summary>
        Private Sub ctrListado_PrepareCellEditorControl(ByVal sender As Object, ByVal e As DevComponents.AdvTree.PrepareCellEditorEventArgs) Handles ctrListado.PrepareCellEditorControl
            If e.EditedCell.ColumnHeader Is ctrColumnaCantidad Then
                Dim valEdit As DevComponents.Editors.DoubleInput = DirectCast(e.Editor, DevComponents.Editors.DoubleInput)

                If Not valEdit Is Nothing Then
                    valEdit.DisplayFormat = Constantes.cValuePrecision4
                End If
            End If
        End Sub

        ''' <summary>
        ''' Normalises the text first, so " 2.5 " is checked and stored as "2.5". Non-numeric values
        ''' and values outside 0 to 999999.999 cancel the edit and leave the cell unchanged.
        ''' </summary>
        Private Sub ctrListado_CellEdit(sender As Object, e As DevComponents.AdvTree.CellEditEventArgs) Handles ctrListado.CellEditEnding
            ' Validamos la longitud del texto en cada celda
            e.NewText = e.NewText.ToUpper.Trim

            ' Only the quantity column is range-checked; edits in other columns pass straight
            ' through to the assignment below.
            If e.Cell.ColumnHeader Is ctrColumnaCantidad Then
                If IsNumeric(e.NewText) Then
                    If CDec(e.NewText) >= 0 AndAlso CDec(e.NewText) <= 999999.999 Then
                        ' El Dato es correcto actualizamos el subtotal
                    Else
                        ' Cancelamos la edición por que el valor es incorrecto.
                        e.Cancel = True
                        Exit Sub
                    End If
                Else
                    ' Cancelamos la edición por que el valor es incorrecto.
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' Marcamos que se modifico algun valor.
            If e.Cell.Text <> e.NewText Then Modificado = True

            ' Cambiamos el valor de la celda.
            e.Cell.Text = e.NewText

            ' Recalculamos los totales
            CalculaTotales()
        End Sub

        ''' <summary>
        ''' Handles both Guardar and Cancelar. Saving builds the whole document from the list on the
        ''' UI thread and then hands only the database write to the background worker.
        ''' </summary>
        Private Sub ctrNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
            ' Verificamos que haga click en alguno de los objetos, para habilitar las acciones, ya que
            ' si el usuario da click derecho sobre el formulario, los botones presionan la tecla enter, provocando
            ' que se ejecute una acción que no estaba contemplada.
            If Not sender.Focused Then Exit Sub

            Select Case True
                Case sender Is ctrGuardar

                    ' Determinamos que inicio una acción
                    BloquearControles(True)

                    ' Cambia los valores del control de progreso para informar al usuario que aun no se completa el proceso de guardado.
                    ChangeProgresoControl(True, True)

                    'Cambiamos el mensaje en la ventana de estado para informar al usuario lo que estamos haciendo.
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)

                    Refresh()

                    ' Each line is built with an object initializer, where later members read the
                    ' ones already set. SubTotalUnitario has to come before ImpuestoUnitario and
                    ' SubTotalTotal, and Cantidad before SubTotalTotal and CostoTotal.
                    If TipoDocumento = TipoDocumentoEnum.Envío Then
                        objRegistroEnvío = New Database.Módulos.Ventas.Documentos.Registro
                        With objRegistroEnvío
                            ' Fills the new record's Sucursal through Clonar on the working branch
                            ' before the lines read Sucursal.Código.
                            VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                            .Tipo = objTipoDocumentoEnvío
                            ' The sales folio is left at Constantes.cMotField here, and each line
                            ' copies that same value as its Folio.
                            .Folio = Constantes.cMotField
                            .Cliente = objPescador.Cliente
                            .Fecha = Now
                            .FechaDeVencimiento = Now
                            .Estatus = Constantes.EstatusActivo
                            .SubTotal = CDec(ctrSubTotal.Value)
                            .Descuento = 0
                            .Impuesto = CDec(ctrImpuesto.Value)
                            .ISRRetenido = 0
                            .IVARetenido = 0
                            .Total = CDec(ctrTotal.Value)
                            .Saldo = CDec(ctrTotal.Value)
                            .Vendedor = Nothing

                            With .Renglones()
                                Dim nodo As DevComponents.AdvTree.Node
                                For Each nodo In ctrListado.Nodes
                                    ' Only rows with a non-zero quantity become lines, and Renglón
                                    ' is the row's list position plus one, so the numbering can
                                    ' skip values. For each line the document Costo also grows by
                                    ' quantity × Costo ÷ FactorDeConversión; for example, 3 × 50 ÷
                                    ' 10 adds 15.
                                    If nodo.Cells(3).Text <> 0 Then
                                        Dim objArt = DirectCast(nodo.Tag, Database.Módulos.Inventarios.Artículos.Registro)
                                        ' The unit price is the article Precio and the tax uses
                                        ' ImpuestoDeVenta. The unit cost is Costo divided by
                                        ' FactorDeConversión, and CostoTotal is that unit cost
                                        ' times the quantity.
                                        .Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {.Sucursal = objRegistroEnvío.Sucursal.Código,
                                            .Tipo = objRegistroEnvío.Tipo.Código,
                                            .Folio = objRegistroEnvío.Folio,
                                            .Cliente = objRegistroEnvío.Cliente.Código,
                                            .Renglón = nodo.Index + 1,
                                            .Cantidad = CDbl(nodo.Cells(3).Text),
                                            .Unidad = objArt.UnidadDeVenta,
                                            .Artículo = objArt,
                                            .Descripción = objArt.Nombre,
                                            .SubTotalUnitario = objArt.Precio,
                                            .ImpuestoUnitario = .SubTotalUnitario * (objImpuestos(objArt.ImpuestoDeVenta - 1).Factor / 100),
                                            .SubTotalTotal = .SubTotalUnitario * .Cantidad,
                                            .Descuento = 0,
                                            .ImpuestoTotal = .SubTotalTotal * (objImpuestos(objArt.ImpuestoDeVenta - 1).Factor / 100),
                                            .ISRRetenido = 0,
                                            .IVARetenido = 0,
                                            .Total = .SubTotalTotal + .ImpuestoTotal,
                                            .CostoUnitario = objArt.Costo / objArt.FactorDeConversión,
                                            .CostoTotal = .Cantidad * .CostoUnitario
                                        })
                                        'ACTUALIZA EL COSTO GENERAL DEL MOVIMIENTO
                                        objRegistroEnvío.Costo = objRegistroEnvío.Costo + ((nodo.Cells(3).Text * objArt.Costo) / objArt.FactorDeConversión)
                                    End If
                                Next
                            End With

                            ' Both UUID fields are given Constantes.cMotField after the lines are
                            ' added.
                            .UUIDSustitución = Constantes.cMotField
                            .UUIDCancelación = Constantes.cMotField
                        End With
                    ElseIf TipoDocumento = TipoDocumentoEnum.Recepción Then
                        ' The purchase branch fills fewer fields than the sales one. It sets no
                        ' Descuento, withholding, Vendedor or document Costo, and its lines use
                        ' Costo as the unit price with ImpuestoDeCompra.
                        objRegistroRecepción = New Database.Módulos.Compras.Documentos.Registro
                        With objRegistroRecepción
                            VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                            .Tipo = objTipoDocumentoRecepción
                            ' Builds the purchase folio from characters derived from the current
                            ' seconds and fractional seconds, followed by four digits of
                            ' fractional seconds.
                            .Folio = Chr(CInt(Now.ToString("ss")) + 45) & Chr(CInt(Now.ToString("ff")) + 65) & Chr(CInt(Now.ToString("ff")) + 65) & Now.ToString("ffff")
                            ' Reads Proveedor from objPescador, so the pescador record must be
                            ' assigned before saving a reception.
                            .Proveedor = objPescador.Proveedor
                            .Fecha = Now
                            .FechaDeVencimiento = Now
                            .Estatus = Constantes.EstatusActivo
                            .SubTotal = CDec(ctrSubTotal.Value)
                            .Impuesto = CDec(ctrImpuesto.Value)
                            .Total = CDec(ctrTotal.Value)
                            .Saldo = CDec(ctrTotal.Value)

                            ' Every line copies the header's Folio and Proveedor.Código, so the
                            ' folio must already be set above.
                            With .Renglones
                                Dim nodo As DevComponents.AdvTree.Node
                                For Each nodo In ctrListado.Nodes
                                    If nodo.Cells(3).Text <> 0 Then
                                        Dim objArt = DirectCast(nodo.Tag, Database.Módulos.Inventarios.Artículos.Registro)
                                        .Add(New Database.Módulos.Compras.Documentos.Renglones.Registro With {.Sucursal = objRegistroRecepción.Sucursal.Código,
                                            .Tipo = objRegistroRecepción.Tipo.Código,
                                            .Folio = objRegistroRecepción.Folio,
                                            .Proveedor = objRegistroRecepción.Proveedor.Código,
                                            .Renglón = nodo.Index + 1,
                                            .Cantidad = CDbl(nodo.Cells(3).Text),
                                            .Unidad = objArt.UnidadDeVenta,
                                            .Artículo = DirectCast(nodo.Tag, Database.Módulos.Inventarios.Artículos.Registro),
                                            .Descripción = objArt.Nombre,
                                            .SubTotalUnitario = objArt.Costo,
                                            .ImpuestoUnitario = .SubTotalUnitario * (objImpuestos(objArt.ImpuestoDeCompra - 1).Factor / 100),
                                            .SubTotalTotal = .SubTotalUnitario * .Cantidad,
                                            .ImpuestoTotal = .SubTotalTotal * (objImpuestos(objArt.ImpuestoDeCompra - 1).Factor / 100),
                                            .Total = .SubTotalTotal + .ImpuestoTotal
                                        })
                                    End If
                                Next
                            End With
                        End With
                    End If

                    ' The same worker runs both loading and saving, with Operación telling DoWork
                    ' and RunWorkerCompleted which branch to take.
                    Dim args As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}

                    ' As with loading, a busy worker means the save request is dropped. The
                    ' controls stay locked, because only the completion handler unlocks them.
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(args)
                    End If

                ' Setting DialogResult closes the dialog. FormClosing then asks about unsaved
                ' quantity edits and may cancel the close.
                Case sender Is ctrCancelar
                    DialogResult = Windows.Forms.DialogResult.Cancel
            End Select

        End Sub

#End Region

#Region " Control en Segundo Plano "

        ''' <summary>
        ''' Runs on a worker thread and touches no controls. Its results go into form fields and the
        ''' Argumentos object returned in e.Result, which RunWorkerCompleted reads.
        ''' </summary>
        Private Sub ctrBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
            ' Leemos el argumento que nos envió la función que inicia el subproceso.
            Dim args As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)

            Try
                Select Case args.Operación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                        objTipoDocumentoEnvío = New Database.Módulos.Ventas.Configuración.Movimientos.Registro
                        objTipoDocumentoRecepción = New Database.Módulos.Compras.Configuración.Movimientos.Registro
                        objEntidad = New Database.Módulos.Inventarios.Artículos.Colección

                        ' Both document-type configurations are loaded, whichever TipoDocumento is
                        ' active, using the same fixed Clave filter.
                        objTipoDocumentoEnvío.FillRecord(New Core.Database.Parámetros With {.Where = "Clave=" & 3})
                        objTipoDocumentoRecepción.FillRecord(New Core.Database.Parámetros With {.Where = "Clave=" & 3})
                        If TipoDocumento = TipoDocumentoEnum.Envío Then
                            ' Without a classification, every article is loaded ordered by name.
                            ' With one, only articles of that classification with Disponible=1 are
                            ' loaded.
                            If ClasificaciónEnvíos = Constantes.cMotField Then
                                objEntidad.FillRecords(New Core.Database.Parámetros With {.OrderBy = "Nombre"}, 1, False)
                            Else
                                objEntidad.FillRecords(New Core.Database.Parámetros With {.Where = "Clasificación=" & ClasificaciónEnvíos & " AND Disponible=1", .OrderBy = "Nombre"}, 1, False)
                            End If
                        ElseIf TipoDocumento = TipoDocumentoEnum.Recepción Then
                            If ClasificaciónRecepciones = Constantes.cMotField Then
                                objEntidad.FillRecords(New Core.Database.Parámetros With {.OrderBy = "Nombre"}, 1, False)
                            Else
                                objEntidad.FillRecords(New Core.Database.Parámetros With {.Where = "Clasificación=" & ClasificaciónRecepciones & " AND Disponible=1", .OrderBy = "Nombre"}, 1, False)
                            End If
                        End If

                        ' Resultado is set to True for loading. For saving it carries the
                        ' AddRecord return value, but the completion handler branches only on
                        ' OperaciónCorrecta.
                        args.Resultado = True

                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        If TipoDocumento = TipoDocumentoEnum.Envío Then
                            ' The sales save passes Constantes.cMotField and Nothing to AddRecord,
                            ' while the purchase save passes only Nothing.
                            args.Resultado = objRegistroEnvío.AddRecord(Constantes.cMotField, Nothing)
                        ElseIf TipoDocumento = TipoDocumentoEnum.Recepción Then
                            args.Resultado = objRegistroRecepción.AddRecord(Nothing)
                        End If
                End Select

                ' Como la operación fue correcta, se lo informo al usuario
                args.OperaciónCorrecta = True
                ' OperaciónCorrecta is True whenever no exception escaped, whatever value
                ' AddRecord returned.
                e.Result = args

            Catch ex As Exception
                ' como la operación no fue correcta, informo al usuario la excepción que nos genero.
                args.Excepción = ex
                args.HasExcepción = True
                args.OperaciónCorrecta = False
                ' An exception is returned inside the arguments instead of being rethrown, so
                ' RunWorkerCompleted can show it on the UI thread.
                e.Result = args
            End Try
        End Sub

        ''' <summary>
        ''' Runs on the UI thread. Successful loads and saves leave through Exit Sub, so the final
        ''' close block is reached only after a failure.
        ''' </summary>
        Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            'Recuperamos los argumentos que nos dio la función que manda llamar a este evento.
            Dim args As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)

            ' Clearing Modificado here also runs after a load, which means the form starts with no
            ' pending changes.
            If args.OperaciónCorrecta Then
                ' Marcamos que no hay tareas pendientes.
                Modificado = False

                ' Resetamos el control de progreso para informar al usuario que la tarea ya concluyo.
                ChangeProgresoControl(False, True)

                ' Desbloqueamos los controles en el formulario, para dar acceso a las funciones de este formulario.
                DesbloquearControles(True)

                Select Case args.Operación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                        ' Recorremos el resultado del proceso de carga de información en segundo plano, para incluirlo en el objeto ListView principal del formulario.
                        For Each objRecord In objEntidad
                            ' Each row stores the article in Tag. Cells are added in order as
                            ' name, tax-inclusive price or cost, and quantity, so the quantity
                            ' ends up at index 3.
                            Dim itm As New DevComponents.AdvTree.Node With {.Text = objRecord.Código, .Tag = objRecord}
                            itm.Cells.Add(New DevComponents.AdvTree.Cell With {.Text = objRecord.Nombre})
                            If TipoDocumento = TipoDocumentoEnum.Envío Then
                                ' Shows the price with tax to four decimals. For example, Precio
                                ' 100 with a tax Factor of 16 displays 116 with four decimals.
                                itm.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = FormatNumber(objRecord.Precio + (objRecord.Precio * (objImpuestos(objRecord.ImpuestoDeVenta - 1).Factor / 100)), 4)})
                            ElseIf TipoDocumento = TipoDocumentoEnum.Recepción Then
                                itm.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = FormatNumber(objRecord.Costo + (objRecord.Costo * (objImpuestos(objRecord.ImpuestoDeCompra - 1).Factor / 100)), 4)})
                            End If
                            ' The quantity cell starts at 0, which makes CalculaTotales and the
                            ' save loop skip the row until the user edits it.
                            itm.Cells.Add(New DevComponents.AdvTree.Cell With {.StyleNormal = VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha, .Text = 0, .TextDisplayFormat = Constantes.cValuePrecision4})
                            ctrListado.Nodes.Add(itm)
                        Next
                        ' Seleccionamos primer elemento de la lista, cabe mencionar que solo si el ListView contiene elementos.
                        If ctrListado.Nodes.Count > 0 Then ctrListado.SelectedNode = ctrListado.Nodes.Item(0)

                        ChangeNotificación(Constantes.MensajeListo)

                        Cursor = Cursors.Default
                        ctrListado.Focus()
                        Exit Sub
                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' Printing happens only when both a default printer and a print
                        ' configuration are set; otherwise the save finishes without printing.
                        If ImpresoraPredeterminada <> Constantes.cMotField AndAlso objConfiguraciónImpresión <> Constantes.cMotField Then
                            If TipoDocumento = TipoDocumentoEnum.Envío Then
                                Módulos.ImpresiónDirecta.ImprimeCooperativaEnvío(Me, objConfiguraciónImpresión, ImpresoraPredeterminada, objRegistroEnvío)
                            ElseIf TipoDocumento = TipoDocumentoEnum.Recepción Then
                                Módulos.ImpresiónDirecta.ImprimeCooperativaRecepción(Me, objConfiguraciónImpresión, ImpresoraPredeterminada, objRegistroRecepción)
                            End If
                        End If
                        ' Setting DialogResult to Yes closes the dialog and tells the caller the
                        ' document was stored.
                        DialogResult = Windows.Forms.DialogResult.Yes
                        Exit Sub
                End Select
            Else
                ' La tarea se ejecuto, pero con errores.

                ' Verificamos si se genero una excepción
                If args.HasExcepción Then
                    ' MySQL exceptions and other exceptions are shown with different messages.
                    ' Both paths reset the status, progress, lock and cursor before showing the
                    ' error.
                    If TypeOf (args.Excepción) Is MySql.Data.MySqlClient.MySqlException Then
                        ChangeNotificación(Constantes.MensajeListo)
                        ChangeProgresoControl(False, True)

                        ' Desbloqueamos los controles en el formulario, para dar acceso a las funciones de este formulario.
                        DesbloquearControles(True)

                        ' Cambiamos el estado del cursor a su estado normal
                        Cursor = Cursors.Default

                        ' Despleganos el mensaje acorde al error presentado.
                        Módulos.Mensajes.ShowErrorMessage(DirectCast(args.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)

                    Else
                        ChangeNotificación(Constantes.MensajeListo)
                        ChangeProgresoControl(False, True)

                        ' Desbloqueamos los controles en el formulario, para dar acceso a las funciones de este formulario.
                        DesbloquearControles(True)

                        ' Cambiamos el estado del cursor a su estado normal
                        Cursor = Cursors.Default

                        ' Desplegamos un mensaje de error, con información de la excepción que genero la falla.
                        ' Mostramos al usuario el mensaje pre-almacenado
                        Módulos.Mensajes.ShowErrorMessage(args.Excepción, Me, Constantes.MensajeNoExisteNingúnElemento, True)
                    End If
                End If
            End If

            ' A failed load leaves the form with no usable list, so it clears DatabaseAcción and
            ' closes. A failed save keeps the form open so the user can retry.
            If args.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
                DatabaseAcción = Nothing

                ' Modificado is still False after a failed load and the worker has finished, so
                ' FormClosing lets this close proceed.
                Me.Close()
            End If
        End Sub

#End Region

#End Region

#End Region

    End Class

End Namespace
