' Completes each background operation of the Transacciones form. The completion handler reads an
' Argumentos result and, on success, clears the modified flag, hides progress and unlocks the
' controls before acting on the operation type. After the initial load it may open a price-change
' dialog and then resets the form for a new entry. A record lookup fills txtCuenta or offers it a
' list, a movements query builds a tree of sales and purchases with a net total, and a balance
' query shows the member's balance and enters modify mode. On failure it restores the controls and
' cursor, reports the error and, if the initial load failed, closes the form.
Imports System.ComponentModel
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Office
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Cuentas
Imports ZenriTor.JALRINIX.Database.Módulos.Cuentas.DatosAdicionales
Imports ZenriTor.JALRINIX.Database.Módulos.Cuentas.RestriccionesRelaciones
Imports ZenriTor.JALRINIX.Database.Módulos.Empleados
Imports ZenriTor.JALRINIX.Database.Módulos.Inventario
Imports ZenriTor.JALRINIX.Database.Módulos.Cuentas.TiposCuentas
Imports ZenriTor.JALRINIX.Formularios.CuentasPorCobrar.RecibosIngresos
Imports ZenriTor.JALRINIX.Formularios.CuentasPorPagar.RecibosEgresos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal
Imports NPGrid = ZenriTor.Core.Forms.Controles.GridX

Namespace Formularios.Cooperativas
Partial Public Class Transacciones
    Inherits CatalogForm
#Region "Parcial"
#Region "Atributos"
    Private _TotalSaldo As Double

    ''' <summary>
    ''' Read when loading finishes. If this flag or _EditarPrecios is True, the price-change dialog
    ''' opens, and this flag becomes its EditarCostos setting.
    ''' </summary>
    Private _CambioPrecios As Boolean
    Private _EditarPrecios As Boolean

    ''' <summary>
    ''' Text of the previous search. When it is not empty, a completed movements query enables
    ''' btnRepetirBúsqueda.
    ''' </summary>
    Private _búsquedaAnterior As String
#End Region

    Private Sub ProcesoSegundoPlano_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' Reading e.Result raises the worker's exception again if the worker threw one. The worker
        ' must therefore report failures inside Argumentos, and a Result of any other type makes
        ' this cast fail.
        Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        If argumentos.OperaciónCorrecta Then
            ' These three resets run for every successful operation, before the Select Case picks
            ' what to do for the specific operation.
            MyBase.Modificado = False
            MyBase.ChangeProgresoControl(False, True)
            MyBase.DesbloquearControles(True)
            Select Case argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    MyBase.ChangeNotificación("")
                    Me.Cursor = Cursors.Default
                    If _CambioPrecios OrElse _EditarPrecios Then
                        Dim frmCambioPrecios As New CambioDePrecios()
                        frmCambioPrecios.HelpId = MyBase.HelpId
                        frmCambioPrecios.ClasificaciónEnvíos = objConfiguración.ClasificaciónEnvíos
                        frmCambioPrecios.ClasificaciónRecepciones = objConfiguración.ClasificaciónRecepciones
                        frmCambioPrecios.EditarCostos = _CambioPrecios
                        frmCambioPrecios.EditarPrecios = _EditarPrecios
                        frmCambioPrecios.objImpuestos = objImpuestos
                        ' ShowDialog blocks until the user closes the dialog. The next line
                        ' disposes it, because a form shown modally is not disposed when it
                        ' closes.
                        frmCambioPrecios.ShowDialog(Me)
                        frmCambioPrecios.Dispose()
                    End If
                    ' The controls are refreshed for no action, cleared, and refreshed again in
                    ' Nuevo mode, so the form ends up empty and ready for a new transaction.
                    MyBase.FormularioAcción = FormularioAcciónEnum.Ninguna
                    ActualizarControles()
                    LimpiarControles()
                    MyBase.FormularioAcción = FormularioAcciónEnum.Nuevo
                    ActualizarControles()
                    MyBase.ChangeNotificación("")
                    Me.Cursor = Cursors.Default
                    If txtCuenta.Enabled Then
                        txtCuenta.Focus()
                    End If
                    ' Returning here skips the closing block at the end, so the form stays open
                    ' only when loading succeeds.
                    Return

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    If txtCuenta.Text.Length > 0 Then
                        ' AndAlso short-circuits, so Resultado(0) is read only when Resultado is
                        ' not Nothing and the first late-bound check passes. The second check
                        ' compares the first record with the text typed in txtCuenta.
                        If argumentos.Resultado IsNot Nothing AndAlso CallByName(argumentos.Resultado, "", CallType.Get) = 1 AndAlso CallByName(argumentos.Resultado(0), "", CallType.Get) = txtCuenta.Text Then
                            txtCuenta.RegistroSeleccionado = argumentos.Resultado(0)
                            ' Calls the selection handler directly with the record just assigned,
                            ' so the rest of the form updates as it does for a chosen account.
                            txtCuenta_RegistroSeleccionadoChanged(txtCuenta, txtCuenta.RegistroSeleccionado)
                        Else
                            ' When the result does not match the typed text, it goes to txtCuenta
                            ' through a late-bound method call. The call passes a two-element
                            ' string array and column widths of 100 and 300.
                            CallByName(txtCuenta, "", CallType.Method, argumentos.Resultado, New String() {"", ""}, New Integer() {100, 300})
                        End If
                    ElseIf argumentos.Resultado IsNot Nothing Then
                        ' With an empty txtCuenta, any non-null result is passed to the same
                        ' late-bound call. A Nothing result does nothing here.
                        CallByName(txtCuenta, "", CallType.Method, argumentos.Resultado, New String() {"", ""}, New Integer() {100, 300})
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1
                    Dim ventas As ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Colección = CType(argumentos.Resultado(0), ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Colección)
                    Dim compras As ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Colección = CType(argumentos.Resultado(1), ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Colección)
                    Dim índiceVentas As Integer = 0
                    Dim índiceCompras As Integer = 0
                    Dim tipo As String = ""
                    Dim total As Double = 0
                    ' Walks both collections with separate indexes until each is used up. A
                    ' document's index advances only when that document becomes a node.
                    Do While ventas.Count >= índiceVentas + 1 OrElse compras.Count >= índiceCompras + 1
                        If ventas.Count >= índiceVentas + 1 AndAlso compras.Count >= índiceCompras + 1 Then
                            ' When both collections still have documents, the dates of the current
                            ' sale and the current purchase are compared to choose the label.
                            If ventas(índiceVentas).Fecha <= compras(índiceCompras).Fecha Then
                                tipo = ""
                            Else
                                tipo = ""
                            End If
                        ElseIf ventas.Count >= índiceVentas + 1 Then
                            tipo = ""
                        ElseIf compras.Count >= índiceCompras + 1 Then
                            tipo = ""
                        End If
                        If tipo = "" Then
                            Dim venta As ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro = ventas(índiceVentas)
                            total += CDbl(venta.Total)
                            ' Each document becomes a top-level node that keeps the document in
                            ' Tag. Its cells show the type abbreviation, the date and the
                            ' formatted total.
                            Dim nodoVenta As New Node(venta.Tipo.Abreviatura & "" & venta.Folio, AdvTreeEstilos.AlineaciónNormalIzquierda)
                            nodoVenta.Tag = venta
                            nodoVenta.Cells.Add(New Cell(venta.Tipo.Abreviatura, AdvTreeEstilos.AlineaciónNormalIzquierda))
                            nodoVenta.Cells.Add(New Cell(CStr(venta.Fecha), AdvTreeEstilos.AlineaciónNormalIzquierda))
                            nodoVenta.Cells.Add(New Cell(FormatNumber(venta.Total), AdvTreeEstilos.AlineaciónNormalDerecha))
                            nodoVenta.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(""))
                            nodoVenta.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(""))
                            nodoVenta.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(""))
                            ' The child columns are 80 units for the quantity, stretched for the
                            ' description and 100 units for the line total. Sorting is turned off
                            ' on all three columns.
                            nodoVenta.NodesColumns(0).Width.Absolute = 80
                            nodoVenta.NodesColumns(1).StretchToFill = True
                            nodoVenta.NodesColumns(2).Width.Absolute = 100
                            For Each columna As DevComponents.AdvTree.ColumnHeader In nodoVenta.NodesColumns
                                columna.SortingEnabled = False
                            Next
                            For Each renglón As ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Renglones.Registro In venta.Renglones
                                Dim nodoRenglón As New Node(FormatNumber(renglón.Cantidad), AdvTreeEstilos.AlineaciónNormalDerecha)
                                ' Line nodes store the parent document in Tag, not the line item,
                                ' so selecting a line resolves to its whole sale.
                                nodoRenglón.Tag = venta
                                nodoRenglón.Cells.Add(New Cell(renglón.Descripción, AdvTreeEstilos.AlineaciónNormalIzquierda))
                                nodoRenglón.Cells.Add(New Cell(FormatNumber(renglón.Total), AdvTreeEstilos.AlineaciónNormalDerecha))
                                nodoVenta.Nodes.Add(nodoRenglón)
                            Next
                            advMovimientos.Nodes.Add(nodoVenta)
                            índiceVentas += 1
                        Else
                            Dim compra As ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Registro = compras(índiceCompras)
                            total -= CDbl(compra.Total)
                            Dim nodoCompra As New Node(compra.Tipo.Abreviatura & "" & compra.Folio, AdvTreeEstilos.AlineaciónNormalIzquierda)
                            nodoCompra.Tag = compra
                            nodoCompra.Cells.Add(New Cell(compra.Tipo.Abreviatura, AdvTreeEstilos.AlineaciónNormalIzquierda))
                            nodoCompra.Cells.Add(New Cell(CStr(compra.Fecha), AdvTreeEstilos.AlineaciónNormalIzquierda))
                            nodoCompra.Cells.Add(New Cell(FormatNumber(compra.Total), AdvTreeEstilos.AlineaciónNormalDerecha))
                            nodoCompra.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(""))
                            nodoCompra.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(""))
                            nodoCompra.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(""))
                            nodoCompra.NodesColumns(0).Width.Absolute = 80
                            nodoCompra.NodesColumns(1).StretchToFill = True
                            nodoCompra.NodesColumns(2).Width.Absolute = 100
                            For Each columna As DevComponents.AdvTree.ColumnHeader In nodoCompra.NodesColumns
                                columna.SortingEnabled = False
                            Next
                            For Each renglón As ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Renglones.Registro In compra.Renglones
                                Dim nodoRenglón As New Node(FormatNumber(renglón.Cantidad), AdvTreeEstilos.AlineaciónNormalDerecha)
                                ' As with sales, each purchase line is tagged with its parent
                                ' purchase document.
                                nodoRenglón.Tag = compra
                                nodoRenglón.Cells.Add(New Cell(renglón.Descripción, AdvTreeEstilos.AlineaciónNormalIzquierda))
                                nodoRenglón.Cells.Add(New Cell(FormatNumber(renglón.Total), AdvTreeEstilos.AlineaciónNormalDerecha))
                                nodoCompra.Nodes.Add(nodoRenglón)
                            Next
                            advMovimientos.Nodes.Add(nodoCompra)
                            índiceCompras += 1
                        End If
                    Loop
                    ' Ends the tree's batched update after all nodes are added, so the tree
                    ' redraws with the complete list.
                    advMovimientos.EndUpdate()
                    ' Selects the first movement only when at least one exists, because indexing
                    ' Nodes(0) on an empty tree would fail.
                    If advMovimientos.Nodes.Count > 0 Then
                        advMovimientos.SelectedNode = advMovimientos.Nodes(0)
                    End If
                    btnRepetirBúsqueda.Enabled = _búsquedaAnterior <> ""
                    txtTotal.Text = FormatNumber(total, 2)
                    ' Printing and exporting are enabled only when the tree holds at least one
                    ' movement.
                    btnImprimir.Enabled = advMovimientos.Nodes.Count > 0
                    btnExportar.Enabled = advMovimientos.Nodes.Count > 0
                    MyBase.ChangeNotificación("")
                    Me.Cursor = Cursors.Default
                    If advMovimientos.Enabled Then
                        advMovimientos.Focus()
                    End If
                    Return

                Case Clases.BackgroundWorker.OperacionesEnum.OtrosUsos2
                    ' Shows the member's net balance with two decimals, taken from SaldoNetoSocio
                    ' at the moment this runs.
                    txtTotalSaldo.Text = FormatNumber(SaldoNetoSocio, 2)
                    ' Changes the form to Modificar and refreshes the controls only on the
                    ' transition, which avoids a redundant refresh when the form is already in
                    ' modify mode.
                    If MyBase.FormularioAcción <> FormularioAcciónEnum.Modificar Then
                        MyBase.FormularioAcción = FormularioAcciónEnum.Modificar
                        ActualizarControles()
                    End If
                    ' This case has no Return, so it falls through to the final check. That check
                    ' does nothing for this operation.
                    txtConcepto.Focus()
            End Select
        ElseIf argumentos.HasExcepción Then
            ' A MySqlException shows the detailed error message. Other exceptions restore the
            ' progress display, the controls and the cursor, then show their message.
            If TypeOf argumentos.Excepción Is MySqlException Then
                MyBase.ChangeNotificación("")
                MyBase.ChangeProgresoControl(False, True)
                MyBase.DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                ' The error dialog uses the shared unexpected-error text and an OK button only.
                Mensajes.ShowErrorMessage(CType(argumentos.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
            Else
                MyBase.ChangeProgresoControl(False, True)
                MyBase.DesbloquearControles(True)
                MyBase.ChangeNotificación("")
                Me.Cursor = Cursors.Default
                MessageBox.Show(Me, argumentos.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' Successful loads return earlier, so this runs only when the initial load failed or
        ' reported neither success nor an exception. It clears the database action and closes the
        ' form.
        If argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            MyBase.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub
#End Region
End Class
End Namespace
