' Event handlers for the sales documents form: a tree grid of detail lines, lookup text boxes for
' folio, client and article, a document-type combo and a column-visibility menu. Edits to three
' grid columns are checked against the value in cell 6 of the selected row. An accepted edit marks
' the form as modified and re-runs the row-selection handler. An empty lookup box opens a search
' dialog, while a filled one locks the controls and hands an operation to ctrBackgroundWorker.
' Text changes recompute CanSave and the print and options state from the form action, the
' selected client, the row count and the subtotal.
Imports System.Data.SqlClient
Imports DevComponents.AdvTree
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Formularios.Ventas.Enumeraciones
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.Core.Office.Excel
Imports ZenriTor.Core.FElectronica
Imports System.ServiceModel
Imports ZenriTor.Core
Imports DevComponents.DotNetBar.SuperTabControl
Imports ZenriTor.JALRINIX.Formularios.Analisis
Imports ZenriTor.Core.Forms.Templates

Namespace Formularios.Ventas
Partial Public Class Documentos
    Inherits CatalogForm



#Region "Controles"


    ''' <summary>
    ''' Each of the three guarded columns takes only a number that is not negative and is strictly
    ''' below the row's cell 6 value. With cell 6 = "10", "10" and "-1" are rejected and "9.5" is
    ''' kept. Any other column is accepted without checks.
    ''' </summary>
    Private Sub ctrNodeColumnValue_CellEditEndedEx(ByVal sender As Object, ByVal e As CellEditEventArgs)

        If e.Cell.ColumnHeader.Text = "LzZ" Then

            ' The cell 6 text is converted to Double through late conversion, so that cell must
            ' hold numeric text.
            Dim ValMnmResultante As Double = ctrNodeColumnValue.SelectedNode.Cells(6) _
                                            .Text

            ' OrElse short-circuits, so the Double and Decimal conversions of NewText only run
            ' once IsNumeric has passed.
            If Not IsNumeric(e.NewText) OrElse CType(e.NewText, Double) < 0 _
                OrElse CType(e.NewText, Decimal) >= ValMnmResultante Then

                ' Cancelling and then calling EndEdit(True) drops the typed text and keeps the old
                ' value. Exit Sub also skips the Modificado flag and the cell write below.
                e.Cancel = True
                ctrNodeColumnValue.SelectedNode.EndEdit(True)
                Exit Sub

            End If

        ElseIf e.Cell.ColumnHeader.Text = "mDp" Then

            Dim ValMnmResultante As Double = ctrNodeColumnValue.SelectedNode.Cells(6) _
                                            .Text

            If Not IsNumeric(e.NewText) OrElse CType(e.NewText, Double) < 0 _
                OrElse CType(e.NewText, Decimal) >= ValMnmResultante Then

                e.Cancel = True
                ctrNodeColumnValue.SelectedNode.EndEdit(True)
                Exit Sub

            End If

        ElseIf e.Cell.ColumnHeader.Text = "MDQ" Then

            Dim ValMnmResultante As Double = ctrNodeColumnValue.SelectedNode.Cells(6) _
                                            .Text

            If Not IsNumeric(e.NewText) OrElse CType(e.NewText, Double) < 0 _
                OrElse CType(e.NewText, Decimal) >= ValMnmResultante Then

                e.Cancel = True
                ctrNodeColumnValue.SelectedNode.EndEdit(True)
                Exit Sub

            End If

        End If


        ' Retyping the same value does not mark the document as modified.
        If e.Cell.Text <> e.NewText Then Modificado = True

        e.Cell.Text = e.NewText
        ' Re-runs the selection-changed handler for the current row, so whatever it derives from
        ' the row's cells reflects the new text.
        ctrNodeColumnValue_SelectedNodeChanged(ctrNodeColumnValue.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Gives the three validated columns a three-decimal, digit-grouped display in their
    ''' DoubleInput editor. Other columns keep their default editor.
    ''' </summary>
    Private Sub ctrNodeColumnValue_PrepareCellEditor(ByVal sender As Object, ByVal e As PrepareCellEditorEventArgs)

        If e.EditedCell.ColumnHeader.Text = "LzZ" _
            OrElse e.EditedCell.ColumnHeader.Text = "mDp" OrElse e.EditedCell.ColumnHeader.Text = "MDQ" Then

            Dim Edi As DevComponents.Editors.DoubleInput = e.Editor
            If Not Edi Is Nothing Then Edi.DisplayFormat = "#,##,##0.000"
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Simulates a button press. An empty folio box fires the first custom button, which opens the
    ''' search. A filled folio box fires the second one, which requests the next folio. The client
    ''' and article boxes always fire the first button.
    ''' </summary>
    Private Sub ctrTextBoxX_PerformButtonCustomClick(ByVal sender As Object)
        Select Case True
            Case sender Is ctrTextBoxFolio
                If ctrTextBoxFolio.Text = "" Then
                    ctrTextBoxFolio.PerformButtonCustomClick()
                Else
                    ctrTextBoxFolio.PerformButtonCustom2Click()
                End If
            Case sender Is ctrTextBoxClientes : ctrTextBoxClientes.PerformButtonCustomClick()
            Case sender Is ctrTextBoxArticulo : ctrTextBoxArticulo.PerformButtonCustomClick()
        End Select
    End Sub

    Private Sub ctrTextBoxX_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs)

        ' The folio guard tests ButtonCustom2, while the client and article guards test
        ' ButtonCustom.
        If sender Is ctrTextBoxFolio AndAlso Not sender.ButtonCustom2.Enabled Then Exit Sub
        If sender Is ctrTextBoxClientes AndAlso Not sender.ButtonCustom.Enabled Then Exit Sub
        If sender Is ctrTextBoxArticulo AndAlso Not sender.ButtonCustom.Enabled Then Exit Sub

        If sender Is ctrTextBoxFolio AndAlso ctrTextBoxFolio.Text.Trim.Length = 0 Then

            ' The "^.*$" pattern matches any record. The search is limited to the document type
            ' parsed from the combo's selected Nombre, so a type must be selected.
            objRegistro = CType(BuscarRegistro(Me, AplicacionesEnum.VENDOC _
                                               , ModificadoresSqlEnum.Iguales,
                                               "^.*$", CInt(ctrComboBoxTipoDocumento.SelectedItem.Nombre), "", False),
                                Database.Módulos.Ventas.Documentos.Registro)

            If Not objRegistro Is Nothing Then
                AsignarRegistro(ctrTextBoxFolio, objRegistro)
                ctrTextBoxFolio.RegistroSeleccionado = objRegistro
                ' TextChanged runs before the action switches to Consultando, so the save and
                ' print state it computes uses the action in effect beforehand.
                ctrTextBoxX_TextChanged(sender, EventArgs.Empty)
                FormularioAcción = FormularioAcciónEnum.Consultando
                MostrarRegistro()
                ctrNodeColumnValue.Focus()
            End If

        ElseIf sender Is ctrTextBoxClientes AndAlso ctrTextBoxClientes.Text.Trim.Length = 0 Then

            ' The last argument is True only when the sales configuration's special parameters
            ' contain ParámetrosEspeciales_VTA_CobrarDeOtrasSucursales.
            Dim RegistroSeleccionado As Object = BuscarRegistro(Me, AplicacionesEnum.VENCLI _
                                                  , ModificadoresSqlEnum.Iguales,
                                                  "^.*$", 0, "",
                objConfiguraciónVentas.ParámetrosEspeciales _
.Contains(ParámetrosEspeciales_VTA_CobrarDeOtrasSucursales))

            If Not RegistroSeleccionado Is Nothing Then
                ctrTextBoxClientes.RegistroSeleccionado = RegistroSeleccionado
                AsignarRegistro(ctrTextBoxClientes, RegistroSeleccionado)
                ctrTextBoxX_TextChanged(sender, EventArgs.Empty)
            End If

        ElseIf sender Is ctrTextBoxArticulo AndAlso ctrTextBoxArticulo.Text.Trim.Length = 0 Then

            ' The article search is filtered by the selected client's Codigo, so a client must be
            ' chosen before an article can be searched.
            Dim RegistroSeleccionado As Object = BuscarRegistro(Me, AplicacionesEnum.INVART _
                                                  , ModificadoresSqlEnum.Iguales,
                                                  "^.*$", 0, CStr(ctrTextBoxClientes.RegistroSeleccionado.Codigo), False)
            If Not RegistroSeleccionado Is Nothing Then
                ctrTextBoxArticulo.RegistroSeleccionado = RegistroSeleccionado
                AsignarRegistro(ctrTextBoxArticulo, RegistroSeleccionado)
                ctrTextBoxX_TextChanged(sender, EventArgs.Empty)
            End If

        Else

            ' Locks the controls and shows progress and a searching message. Refresh repaints the
            ' form before the background work begins.
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(MensajeBuscandoInformación)
            Refresh()

            Dim Args As [Argumentos] = Nothing

            Select Case True
                Case sender Is ctrTextBoxClientes : Args = New [Argumentos] _
                    With {.Operación = OperacionesEnum.GetCliente}
                Case sender Is ctrTextBoxFolio : Args = New [Argumentos] _
                    With {.Operación = OperacionesEnum.GetRegistro}
                Case sender Is ctrTextBoxArticulo : Args = New [Argumentos] _
                    With {.Operación = OperacionesEnum.GetArtículo}
            End Select

            ' If the worker is already busy, the request is dropped rather than queued.
            If Not Args Is Nothing AndAlso Not ctrBackgroundWorker.IsBusy Then

                Call ctrBackgroundWorker.RunWorkerAsync(Args)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Only the folio box maps to an operation here: it asks the worker for the next folio. The
    ''' guard checks the first custom button, not the second.
    ''' </summary>
    Private Sub ctrTextBoxX_ButtonCustom2Click(ByVal sender As Object, e As EventArgs)

        If Not sender.ButtonCustom.Enabled Then Exit Sub

        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeBuscandoInformación)
        Refresh()

        Dim Args As [Argumentos] = Nothing

        Select Case True
            Case sender Is ctrTextBoxFolio : Args = New [Argumentos] _
                    With {.Operación = OperacionesEnum.GetSiguienteFolio}
        End Select

        If Not Args Is Nothing AndAlso Not ctrBackgroundWorker.IsBusy Then

            Call ctrBackgroundWorker.RunWorkerAsync(Args)

        End If

    End Sub
    ''' <summary>
    ''' Shows a used/limit counter, for example "12/50" for 12 characters in a 50-character box. The
    ''' status bar layout is recalculated only when the counter's visibility actually changes.
    ''' </summary>
    Private Sub ctrTextBoxX_Enter(ByVal sender As Object, ByVal e As EventArgs)

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse (TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then
            ctrStatusBarCaracteresDisponibles.Text =
                FormatNumber(sender.Text.Length, 0) + "/" +
                             FormatNumber(sender.LimiteCaracteres, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If

        ' Entering the read-only observations or article box switches the form to Editando.
        If sender.[ReadOnly] AndAlso (sender Is ctrTextBoxObservaciones OrElse sender Is ctrTextBoxArticulo) Then _
            FormularioAcción = FormularioAcciónEnum.Editando

    End Sub
    ''' <summary>
    ''' Hides the character counter and recalculates the status bar only if it was showing.
    ''' </summary>
    Private Sub ctrTextBoxX_Leave(ByVal sender As Object, ByVal e As EventArgs)
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub
    Private Sub ctrTextBoxX_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Read-only boxes do not count as edits and leave every flag untouched.
        If Not CType(sender, Object).ReadOnly Then

            Modificado = True
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse (TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then _
                ctrStatusBarCaracteresDisponibles.Text =
                    FormatNumber(sender.Text.Length, 0) + "/" +
                                 FormatNumber(sender.LimiteCaracteres, 0)
            ChangeNotificación(MensajeNuevoRegistro)
            ' Printing is allowed while inserting or editing.
            ctrToolItemPrint.Enabled = FormularioAcción = FormularioAcciónEnum.Insertando _
                OrElse FormularioAcción = FormularioAcciónEnum.Editando

            ' Saving needs all of the following: the form is in Editando, a client is selected
            ' whose NombreFiscal is not the MensajeBuscando placeholder, at least one grid row
            ' exists, and the subtotal is above zero. For example, a subtotal of 0 keeps CanSave
            ' False even when the other conditions hold.
            CanSave = FormularioAcción = FormularioAcciónEnum.Editando
            CanSave = CanSave AndAlso Not ctrTextBoxClientes.RegistroSeleccionado Is Nothing _
                AndAlso CType(ctrTextBoxClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).NombreFiscal <> MensajeBuscando
            CanSave = CanSave AndAlso ctrNodeColumnValue.Nodes.Count > 0
            CanSave = CanSave AndAlso Convert.ToDouble(ctrTextBoxSubtotal.Value) > 0

            ' The options ribbon is enabled only when saving is possible.
            ctrRibbonBarOpciones.Enabled = CanSave


        End If


    End Sub

    ''' <summary>
    ''' Any selected document type makes the folio search button visible and enabled.
    ''' </summary>
    Private Sub ctrComboBoxTipoDocumento_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        If Not ctrComboBoxTipoDocumento.SelectedItem Is Nothing Then

            Dim TipoDocumento As Integer = CInt(ctrComboBoxTipoDocumento.SelectedItem.Nombre)
            ctrTextBoxFolio.ButtonCustom.Visible = True
            ctrTextBoxFolio.ButtonCustom.Enabled = ctrTextBoxFolio.ButtonCustom.Visible

        End If

    End Sub

    ''' <summary>
    ''' Shows or hides every grid column whose header text equals the menu button's text, following
    ''' the button's checked state. An exception inside the loop is swallowed, and columns after the
    ''' failing one keep their current visibility.
    ''' </summary>
    Private Sub ctrButtonItemColumna_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim Botón As ButtonItem = CType(sender, ButtonItem)
        Dim Texto As String = Botón.Text

        Try
            For Each Columna As DevComponents.AdvTree.ColumnHeader In ctrNodeColumnValue.Columns
                If Columna.Text = Texto Then Columna.Visible = Botón.Checked
            Next
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ctrButtonItemColumnas_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Clicking the Columnas menu only opens it; a click never collapses it.
        If Not ctrButtonItemColumnas.Expanded Then ctrButtonItemColumnas.Expanded = True

    End Sub

#End Region


End Class
End Namespace
