' Handles completion of the form's background database work and, on a successful read, turns the
' returned sales documents into a two-level tree. Each top node is a document, and its child rows
' are either line items or applications, depending on the grouping chosen in AgrupadoPorControl
' and the document's type code. After filling the tree it sets the print and invoice buttons from
' the node count, resets the cursor and status, and focuses the tree. When the read fails, the
' controls are restored and the error is shown; the form then closes through the final read check.
Imports ZenriTor.Core.Forms.Templates
Imports System.ComponentModel
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports DevComponents.AdvTree
Imports System.Web.Script.Serialization
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas


Namespace Formularios.Ventas
    Partial Public Class Historial

#Region "Background Worker"

        Private Sub BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            ' e.Result is cast straight to Argumentos, so the worker must always set a result of
            ' that type, including when it fails.
            Dim Resultado As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Result

            If Resultado.OperaciónCorrecta Then

                ' The modified flag and control state are reset before the operation type is
                ' checked, so they apply to every successful operation, not just reads.
                Modificado = False

                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Select Case Resultado.Operación

                    ' Leer is the only operation handled here; a successful result of any other
                    ' type skips this block and changes nothing further.
                    Case Clases.BackgroundWorker.OperacionesEnum.Leer
                        Dim Colección As Database.Módulos.Ventas.Documentos.Colección = Resultado.Resultado

                        ' A Nothing collection adds no nodes, but the button, status and focus
                        ' steps below still run.
                        If Colección IsNot Nothing Then
                            ' BeginUpdate and EndUpdate must stay paired around the loops so the
                            ' tree repaints once after all nodes are added.
                            Me.TreeVista.BeginUpdate()

                            ' Agrupado por
                            If Me.AgrupadoPorControl.SelectedIndex = 0 Then
                                ' Documento

                                For Each Documento In Colección
                                    ' Node text is the branch code, type abbreviation and folio
                                    ' joined by Caracteres.Guión, so each document has one
                                    ' readable key in the first column.
                                    Dim NDocumento As New DevComponents.AdvTree.Node(Documento.Sucursal.Código & Caracteres.Guión & Documento.Tipo.Abreviatura & Caracteres.Guión & Documento.Folio, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)
                                    NDocumento.Cells.Add(New DevComponents.AdvTree.Cell(Documento.Fecha, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                    ' FormatNumber with TriState.UseDefault formats the total
                                    ' using the machine's regional settings for decimals and digit
                                    ' grouping.
                                    NDocumento.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(Documento.Total, , , , TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))

                                    ' Each document node gets its own child column headers, so its
                                    ' rows show quantity, description and total under headers of
                                    ' their own.
                                    NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Cantidad))
                                    NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Descripcion))
                                    NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Total))

                                    ' The quantity column is 80 wide, the total is 100, and the
                                    ' description stretches to fill the remaining width.
                                    NDocumento.NodesColumns(0).Width.Absolute = 80
                                    NDocumento.NodesColumns(1).StretchToFill = True
                                    NDocumento.NodesColumns(2).Width.Absolute = 100

                                    ' Sorting is turned off on the child columns, so rows keep the
                                    ' order in which they appear in the collection.
                                    For Each Columna As DevComponents.AdvTree.ColumnHeader In NDocumento.NodesColumns
                                        Columna.SortingEnabled = False
                                    Next

                                    ' Each line item becomes a child row whose cells line up with
                                    ' the three headers added above.
                                    For Each Renglón In Documento.Renglones
                                        Dim NRenglón As New DevComponents.AdvTree.Node(FormatNumber(Renglón.Cantidad, , , , TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha)
                                        NRenglón.Cells.Add(New DevComponents.AdvTree.Cell(Renglón.Descripción, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                        NRenglón.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(Renglón.Total, , , , TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                        NDocumento.Nodes.Add(NRenglón)
                                    Next
                                    Me.TreeVista.Nodes.Add(NDocumento)
                                Next

                            ElseIf Me.AgrupadoPorControl.SelectedIndex = 1 Then
                                ' Movimiento

                                For Each Documento In Colección
                                    ' In Movimiento mode the document node is built the same way
                                    ' as in Documento mode; only the child rows differ.
                                    Dim NDocumento As New DevComponents.AdvTree.Node(Documento.Sucursal.Código & Caracteres.Guión & Documento.Tipo.Abreviatura & Caracteres.Guión & Documento.Folio, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)
                                    NDocumento.Cells.Add(New DevComponents.AdvTree.Cell(Documento.Fecha, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                    NDocumento.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(Documento.Total, , , , TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))

                                    ' Type codes up to 4 show line items as in Documento mode; any
                                    ' higher code shows the document's applications instead.
                                    If Documento.Tipo.Código <= 4 Then
                                        NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Cantidad))
                                        NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Descripcion))
                                        NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Total))

                                        NDocumento.NodesColumns(0).Width.Absolute = 80
                                        NDocumento.NodesColumns(1).StretchToFill = True
                                        NDocumento.NodesColumns(2).Width.Absolute = 100

                                        For Each Columna As DevComponents.AdvTree.ColumnHeader In NDocumento.NodesColumns
                                            Columna.SortingEnabled = False
                                        Next

                                        For Each Renglón In Documento.Renglones
                                            Dim NRenglón As New DevComponents.AdvTree.Node(FormatNumber(Renglón.Cantidad, , , , TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha)
                                            NRenglón.Cells.Add(New DevComponents.AdvTree.Cell(Renglón.Descripción, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                            NRenglón.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(Renglón.Total, , , , TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                            NDocumento.Nodes.Add(NRenglón)
                                        Next

                                    Else
                                        NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Referencia))
                                        NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Cargo))
                                        NDocumento.NodesColumns.Add(New DevComponents.AdvTree.ColumnHeader(Constantes.Saldo))

                                        ' Here the reference column stretches and the charge and
                                        ' balance columns are fixed at 100, which reverses the
                                        ' line-item layout.
                                        NDocumento.NodesColumns(0).StretchToFill = True
                                        NDocumento.NodesColumns(1).Width.Absolute = 100
                                        NDocumento.NodesColumns(2).Width.Absolute = 100

                                        For Each Columna As DevComponents.AdvTree.ColumnHeader In NDocumento.NodesColumns
                                            Columna.SortingEnabled = False
                                        Next

                                        For Each Aplicación In Documento.Aplicaciones
                                            ' The reference text is built from the referenced
                                            ' branch, type abbreviation and folio, in the same
                                            ' pattern as a document node's own key.
                                            Dim NAplicación As New DevComponents.AdvTree.Node(Aplicación.ReferenciaSucursal & Caracteres.Guión & Aplicación.ReferenciaTipoAbreviatura & Caracteres.Guión & Aplicación.ReferenciaFolio, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)
                                            NAplicación.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(Aplicación.Importe, , , , TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                            ' The balance shown is the balance after this
                                            ' application, e.g. SaldoAnterior 500 and Importe 200
                                            ' give 300.
                                            NAplicación.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(Aplicación.SaldoAnterior - Aplicación.Importe, , , , TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                            NDocumento.Nodes.Add(NAplicación)
                                        Next

                                    End If

                                    Me.TreeVista.Nodes.Add(NDocumento)
                                Next

                            End If

                            ' EndUpdate runs only when the collection is not Nothing, which
                            ' matches the BeginUpdate above.
                            Me.TreeVista.EndUpdate()

                            ' Selecting the first node gives the user a current row once the tree
                            ' gets focus.
                            If Me.TreeVista.Nodes.Count > 0 Then
                                Me.TreeVista.SelectedNode = Me.TreeVista.Nodes(0)
                            End If
                        End If

                        ' Both buttons depend on the tree's whole node count after filling, so
                        ' they stay off whenever it is empty.
                        Me.ImprimirControl.Enabled = (Me.TreeVista.Nodes.Count > 0)
                        Me.GenerarFacturaControl.Enabled = (Me.TreeVista.Nodes.Count > 0)
                        ChangeNotificación(Mensajes.ReadyMessage)
                        Me.Cursor = Cursors.Default

                        ' Focus is only requested when the tree is enabled, since a disabled
                        ' control cannot take focus.
                        If Me.TreeVista.Enabled Then
                            Me.TreeVista.Focus()
                        End If

                        ' Returning here skips the final read check, so a successful read never
                        ' closes the form.
                        Return

                End Select

            Else
                ' When the operation failed with no exception, nothing is restored here; only the
                ' read check below applies.
                If Resultado.HasExcepción Then
                    ' MySQL errors and any other exception restore the controls and the cursor
                    ' and are shown to the user.
                    If TypeOf Resultado.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                        ChangeNotificación(Mensajes.ReadyMessage)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)

                        Me.Cursor = Cursors.Default

                        Mensajes.ShowErrorMessage(Resultado.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                    Else
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)

                        ChangeNotificación(Mensajes.ReadyMessage)
                        Me.Cursor = Cursors.Default
                        Mensajes.ShowErrorMessage(Resultado.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                    End If
                End If
            End If

            ' This is reached for reads only when the read failed, because a successful read
            ' returns earlier.
            If Resultado.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.Leer Then
                ' DatabaseAcción is reset to Ninguno before Close, so closing runs with no pending
                ' database action.
                Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ninguno
                Me.Close()
            End If

        End Sub

#End Region

    End Class
End Namespace
