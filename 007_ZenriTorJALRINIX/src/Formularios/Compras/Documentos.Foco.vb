' Handles the input and focus events of the purchase documents form for the supplier,
' reference/folio, article and cost fields. A field left empty opens a search dialog and loads the
' chosen record directly. A filled field locks the form, shows progress and hands a lookup
' operation to objBackGroundWorker. Leaving the cost field writes a tax-free price back to the
' article's price list, and data changes recompute whether printing and saving are allowed. The
' handlers share FormularioAcción, Modificado, CanSave and objRegistro, so the order in which they
' set these matters.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports DGP = DevComponents.Editors.DateTimeAdv
Imports ZenriTor.JALRINIX.Database.Factura
Imports ZenriTor.Core.Database.ValueObjects
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Compras
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports System.Windows.Forms
Imports CFDI = CFDI4_VB.Comprobante
Imports System.ServiceModel

Namespace Formularios.Compras
    Partial Public Class Documentos
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Eventos"

#Region "Eventos para el Cambio de Foco"

        ''' <summary>
        ''' Runs when one of the lookup fields starts input; the first matching branch of the
        ''' If/ElseIf chain decides between a search dialog, the cost update and a background
        ''' lookup.
        ''' </summary>
        Private Sub OnInputInicio(sender As Object, e As System.EventArgs)

            ' Each of the four fields continues only while its late-bound access flag is true; the
            ' reference field reads it from ModificadorAccesoReferencia instead of
            ' ModificadorAcceso.
            If sender Is cmbProveedor AndAlso Not sender.ModificadorAcceso.ModificadorDeAcceso Then Exit Sub
            If sender Is txtReferenciaFolio AndAlso Not sender.ModificadorAccesoReferencia.ModificadorDeAcceso Then Exit Sub
            If sender Is cmbArtículo AndAlso Not sender.ModificadorAcceso.ModificadorDeAcceso Then Exit Sub
            If sender Is txtCosto AndAlso Not sender.ModificadorAcceso.ModificadorDeAcceso Then Exit Sub

            'Obtener Registro de Proveedor
            If sender Is cmbProveedor AndAlso cmbProveedor.Text.Trim.Length = 0 Then

                Dim objProveedor As Object = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.COMPRO, Core.Database.Enumeraciones.ModificadoresSqlEnum.Todos,
                                                                      Compras.Documentos.Modificadores, 0, MensajeEstablecerRegistro, False)

                ' If the dialog returns Nothing, no other branch runs, so the handler ends without
                ' starting a background lookup.
                If objProveedor IsNot Nothing Then

                    'Obtener Proveedor
                    cmbProveedor.RegistroSeleccionado = objProveedor

                    InputInicio(cmbProveedor, objProveedor)
                    OnDataChanged(sender, System.EventArgs.Empty)

                    Exit Sub

                End If

            ElseIf sender Is txtReferenciaFolio AndAlso txtReferenciaFolio.Text.Trim.Length = 0 Then

                'Obtener Registro
                ' With no supplier chosen yet, the search gets the empty reference code that is
                ' its default.
                objRegistro = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.COMDOC, Core.Database.Enumeraciones.ModificadoresSqlEnum.Todos,
                                                             Compras.Documentos.Modificadores, CInt(cmbAlmacén.SelectedItem.Identificador), If(cmbProveedor.RegistroSeleccionado Is Nothing, String.Empty, CStr(cmbProveedor.RegistroSeleccionado.Identificador)), False), 
                                    ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Registro)

                'Validar 
                If objRegistro IsNot Nothing Then

                    InputInicio(txtReferenciaFolio, objRegistro)

                    'Asignar Registro,cargar información
                    txtReferenciaFolio.RegistroSeleccionado = objRegistro

                    OnDataChanged(sender, System.EventArgs.Empty)

                    ' This runs after OnDataChanged, so the print and save flags that were just
                    ' computed still reflect the previous form action.
                    FormularioAcción = FormularioAcciónEnum.ConsultaInicial
                    ChangeFormularioAcción()

                    'Aplicar Foco
                    trListaArtículos.Focus()

                    Exit Sub

                End If

            ElseIf sender Is cmbArtículo AndAlso cmbArtículo.Text.Trim.Length = 0 Then

                Dim objArtículo As Object = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVART, Core.Database.Enumeraciones.ModificadoresSqlEnum.Todos,
                                                                     Articulos.Modificadores, 0, MensajeEstablecerRegistro, False)

                If objArtículo IsNot Nothing Then

                    'Finalizar Input
                    cmbArtículo.RegistroSeleccionado = objArtículo

                    InputInicio(cmbArtículo, objArtículo)
                    OnDataChanged(sender, System.EventArgs.Empty)

                    Exit Sub

                End If

            ElseIf sender Is txtCosto Then

                ' This branch runs whenever the sender is txtCosto, whether or not the field is
                ' empty.
                Dim objListaDePrecio As New ListaDePrecios.Registro

                With objListaDePrecio
                    .Código = 1
                    .Artículo = cmbArtículo.RegistroSeleccionado.Identificador
                    ' The tax code is 1-based and the tax array is 0-based, hence the - 1. For
                    ' example, a cost of 116 with a factor of 16 gives 116 / 1.16 = 100 as the
                    ' stored price.
                    .Precio = CDec(txtCosto.Value / (1 + _arrListaImpuestoVenta(CType(cmbArtículo.RegistroSeleccionado, Artículos.Registro).ImpuestoDeVenta - 1).Factor / 100))
                    ' Sends the article's current Costo as the original record alongside the new
                    ' price for UpdateRecord.
                    .RegistroOriginal = New ListaDePrecios.Registro
                    .RegistroOriginal.Código = 1
                    .RegistroOriginal.Artículo = cmbArtículo.RegistroSeleccionado.Identificador
                    .RegistroOriginal.Precio = cmbArtículo.RegistroSeleccionado.Costo
                End With

                'Actualizar Precio en Catalogo de Articulos si Cambio
                Me.Cursor = Cursors.WaitCursor

                Try
                    objListaDePrecio.UpdateRecord()
                Catch ex As Exception

                    'Restaurar Cursor
                    Me.Cursor = Cursors.Default

                    ' The cursor is reset before the message box so the dialog does not show a
                    ' wait cursor. The Enter key below is still sent after a failure.
                    ShowErrorMessage(New Exception(FuncionesGenerales.ObtenerMensaje(MensajesEnum.ErrorShowMessageListaDePreciosCambioExternoError)),
                                     Me, MensajeErrorInesperado,
                                     True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, sAuthor, True, Nothing, 0)

                End Try

                'Restaurar Cursor
                Me.Cursor = Cursors.Default
                'Aplicar Cambios
                SendKeys.Send(TeclasEnum.Enter)
                Exit Sub

            Else

                ' Reached only when the field already holds text, so the typed value is resolved
                ' in the background instead of through a dialog.
                BloquearControles(True)

                'Iniciar Progreso
                ChangeProgresoControl(True, True)

                'Cambiar Notificación
                ChangeNotificación(MensajeBuscandoInformación)

                Me.Refresh()

                Dim objArgumentos As Clases.BackgroundWorker.Argumentos = Nothing

                ' Select Case True takes the first Case whose condition is true, mapping each
                ' field to one worker operation.
                Select Case True

                    Case sender Is cmbProveedor
                        objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetProveedor}

                    Case sender Is txtReferenciaFolio
                        objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}

                    Case sender Is cmbArtículo
                        objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetArtículo}

                End Select

                ' While the worker is busy, the request is not queued and no worker operation is
                ' started.
                If objArgumentos IsNot Nothing AndAlso Not objBackGroundWorker.IsBusy Then

                    'Ejecutar Operación
                    objBackGroundWorker.RunWorkerAsync(objArgumentos)

                End If

            End If

        End Sub

        ''' <summary>
        ''' Runs when input ends; only the reference field maps to an operation, which asks the
        ''' worker for the next folio.
        ''' </summary>
        Private Sub OnInputTermino(sender As Object, e As System.EventArgs)

            ' Unlike OnInputInicio, the access-flag check here applies to every sender.
            If Not sender.ModificadorAcceso.ModificadorDeAcceso Then Exit Sub

            BloquearControles(True)

            'Iniciar Progreso
            ChangeProgresoControl(True, True)

            'Cambiar Notificación
            ChangeNotificación(MensajeBuscandoInformación)

            Me.Refresh()

            Dim objArgumentos As Clases.BackgroundWorker.Argumentos = Nothing
            Select Case True

                Case sender Is txtReferenciaFolio
                    objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}

            End Select

            If objArgumentos IsNot Nothing AndAlso Not objBackGroundWorker.IsBusy Then

                'Ejecutar Operación
                objBackGroundWorker.RunWorkerAsync(objArgumentos)

            End If

        End Sub

        ''' <summary>
        ''' For text boxes, shows "length de MaxLength" in the status bar. Entering txtCantidad or
        ''' cmbArtículo while the late-bound ModificadoresDeAcceso flag is true also switches the
        ''' form to insertion mode.
        ''' </summary>
        Private Sub OnFocus(sender As Object, e As System.EventArgs)

            If TypeOf (sender) Is TextBoxX OrElse TypeOf (sender) Is PasswordTextBoxX Then

                'Dar Formato al Valor
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)

                'Validar Visible
                If Not ctrStatusBarCaracteresDisponibles.Visible Then

                    ctrStatusBarCaracteresDisponibles.Visible = True

                    ' The status bar only relays out when the counter first becomes visible, not
                    ' on every focus change.
                    ctrStatusBar.RecalcLayout()

                End If

            End If

            'Cambiar Formulario Acción
            If sender.ModificadoresDeAcceso AndAlso (sender Is txtCantidad OrElse sender Is cmbArtículo) Then FormularioAcción = FormularioAcciónEnum.Inserción

        End Sub

        Private Sub OnLostFocus(sender As Object, e As System.EventArgs)

            ' Both statements after Then belong to the single-line If, so the layout is
            ' recalculated only when the counter was actually hidden.
            If ctrStatusBarCaracteresDisponibles.Visible Then ctrStatusBarCaracteresDisponibles.Visible = False : ctrStatusBar.RecalcLayout()

        End Sub

        ''' <summary>
        ''' Marks the form modified and recomputes the print and save buttons from the current form
        ''' action and contents.
        ''' </summary>
        Private Sub OnDataChanged(sender As Object, e As System.EventArgs)

            ' Returns while the sender's ModificadorDeAcceso flag is true, leaving Modificado and
            ' the buttons unchanged.
            If sender.ModificadorDeAcceso Then Exit Sub

            Modificado = True

            If TypeOf (sender) Is TextBoxX OrElse TypeOf (sender) Is PasswordTextBoxX Then

                'Dar Formato al Valor
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)

            End If

            ChangeNotificación(MensajeModificado)

            ' Printing is allowed only while viewing a document, either in Consulta or in
            ' ConsultaInicial.
            ctrToolItemPrint.Enabled = FormularioAcción = FormularioAcciónEnum.Consulta Or FormularioAcción = FormularioAcciónEnum.ConsultaInicial

            CanSave = FormularioAcción = FormularioAcciónEnum.Inserción

            ' Saving requires insertion mode, a selected supplier whose Identificador differs from
            ' MensajeEstablecerRegistro, and at least one article node in the tree.
            CanSave = CanSave AndAlso Not cmbProveedor.RegistroSeleccionado Is Nothing AndAlso cmbProveedor.RegistroSeleccionado.Identificador <> MensajeEstablecerRegistro
            CanSave = CanSave AndAlso trListaArtículos.Nodes.Count > 0

            ctrButtonGuardar.Enabled = CanSave

        End Sub

        ''' <summary>
        ''' When the selected warehouse has Identificador 3 or 4, the reference field's custom
        ''' button is hidden and disabled; for any other value it is shown and enabled.
        ''' </summary>
        Private Sub OnSelectComboBox(sender As Object, e As System.EventArgs)

            If cmbAlmacén.SelectedItem IsNot Nothing Then

                'Obtener Identificador
                Dim intOperación As Integer = CInt(cmbAlmacén.SelectedItem.Identificador)

                'Mostrar/Ocultar Control
                txtReferenciaFolio.ButtonCustom.Visible = Not (intOperación = 3 OrElse intOperación = 4)
                txtReferenciaFolio.ButtonCustom.Enabled = txtReferenciaFolio.ButtonCustom.Visible

            End If

        End Sub

        ''' <summary>
        ''' Matches the clicked menu button's Text against each column header's text and sets that
        ''' column's visibility from the button's Checked state; any exception is ignored.
        ''' </summary>
        Private Sub OnItemClick(sender As Object, e As System.EventArgs)

            Dim tlb As ButtonItem = CType(sender, ButtonItem)
            Dim strColumna As String = tlb.Text

            'Mostrar/Ocultar Columna
            Try
                ' Every column with matching text is toggled, so headers that share a name change
                ' together.
                For Each column As DevComponents.AdvTree.ColumnHeader In trListaArtículos.Columns
                    If column.Text = strColumna Then column.Visible = tlb.Checked
                Next
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Re-expands the options bar whenever it is collapsed, so it stays open.
        ''' </summary>
        Private Sub OnCloseExpandedGroup(sender As Object, e As System.EventArgs)

            If Not ctrBarOpciones.Expanded Then ctrBarOpciones.Expanded = True

        End Sub

#End Region

#End Region

    End Class

End Namespace
