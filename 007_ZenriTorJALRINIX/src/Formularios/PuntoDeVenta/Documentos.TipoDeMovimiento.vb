Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Office
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Contabilidad.Bancos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Caja
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Configuración
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Configuración.Movimientos
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Configuración.Venta
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Cortes
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Turnos
Imports ZenriTor.JALRINIX.Database.Módulos.Sistema.Configuración
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores
Imports ZenriTor.JALRINIX.Formularios.Catálogos.Inventarios
Imports ZenriTor.JALRINIX.Formularios.Catálogos.Inventarios.Artículos
Imports ZenriTor.JALRINIX.Formularios.Especiales
Imports ZenriTor.JALRINIX.Formularios.Productos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports System.ComponentModel
Imports System.Web
Imports Constantes = ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos.ConstantesCaptura
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    Inherits CatalogForm

#Region "Campos"
    ''' <summary>
    ''' Code of the related document. While it equals Constantes.Vacío,
    ''' Formulario_ToolBarItemActionChange keeps the Asignar toolbar item disabled.
    ''' </summary>
    Private strDocumentoRelacionado As String
    ''' <summary>
    ''' Selected till code. It is handed to the NombreTicket dialog and placed unquoted in the
    ''' temporary lookup filter, next to the branch code.
    ''' </summary>
    Private CajaSeleccionada As String
    ''' <summary>
    ''' Display text of the till, used as the prefix of the temporary caption in the form "till:
    ''' reference".
    ''' </summary>
    Private txtCajaSeleccionada As String
    ''' <summary>
    ''' While True, CmbTiposDeMovimiento_SelectedIndexChanged returns at once, so filling the combo
    ''' does not start the capture flow.
    ''' </summary>
    Private blnCargando As Boolean
    ''' <summary>
    ''' Reference name of the current temporary document, taken from the NombreTicket result.
    ''' </summary>
    Private txtReferencia As String
#End Region

#Region "Propiedades"
#End Region

#Region "Métodos"
#Region "Control"
    ''' <summary>
    ''' Starts capture after a movement type is chosen in cmbCaja. It applies the type, switches to
    ''' Editar, then asks in turn for a salesperson, a ticket reference (possibly resuming a saved
    ''' temporary) and a customer, and finally adds the type's extra charge article. A cancelled
    ''' salesperson, reference or retail-customer step returns the form to Buscar.
    ''' </summary>
    Private Sub CmbTiposDeMovimiento_SelectedIndexChanged(sender As Object, e As EventArgs)
        If blnCargando Then
            Exit Sub
        ElseIf cmbCaja.SelectedItem Is Nothing Then
            Exit Sub
        Else
            ' The combo items are cast to movement configuration records, not to tills.
            EstablecerTipoDeMovimiento(CType(cmbCaja.SelectedItem, ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro))
        End If
        FormularioAcción = FormularioAcciónEnum.Editar
        CargarMostrar()

        ' When the local configuration asks for a salesperson, capture is abandoned if no
        ' salesperson code results.
        If ConfiguraciónLocal.SolicitarVendedor Then
            Dim objFormulario As SolicitarRegistro = New SolicitarRegistro
            objFormulario.Parámetros = Parámetros
            objFormulario.HelpId = HelpId
            objFormulario.Acción = Aplicaciones.AplicacionesEnum.VENVEN
            If objFormulario.ShowDialog(ParentForm) = DialogResult.Yes Then
                Dim objOrigen As ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores.Registro = CType(objFormulario.objRegistro, ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores.Registro)
                Dim objDestino As ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores.Registro = VendedorInformación
                ' The dialog's record is applied through Clonar onto the VendedorInformación
                ' instance before EstablecerVendedor.
                objOrigen.Clonar(objDestino)
                EstablecerVendedor(objDestino)
            End If
            objFormulario.Dispose()
            objFormulario = Nothing
            ' Cancelling the dialog, or picking a record without a code, leaves no salesperson, so
            ' the form goes back to Buscar.
            If VendedorInformación Is Nothing OrElse VendedorInformación.Código = Constantes.Vacío Then
                FormularioAcción = FormularioAcciónEnum.Buscar
                CargarMostrar()
                cmbCaja.Focus()
                Exit Sub
            End If
            ctrStatusBarArea1.Text = "Vendedor: " & VendedorInformación.Nombre & "."
            ctrStatusBar.RecalcLayout()
        End If

        ' _Configuración holds the movement type's flags for the rest of the method and is cleared
        ' at the end.
        Dim _Configuración = TipoDeMovimiento
        If _Configuración.SolicitarNombre Then
            ' intResultado is a late-bound Object. It may end up as a Temporales.Registro or as
            ' the plain reference text typed in NombreTicket, and its members are resolved at run
            ' time.
            Dim intResultado = Nothing
            ChangeNotificación(Constantes.MensajeEsperandoNombreReferencia)
            Dim objReferencia As New NombreTicket
            objReferencia.HelpId = HelpId
            objReferencia.Caja = CajaSeleccionada
            If objReferencia.ShowDialog(Me) = System.Windows.Forms.DialogResult.Yes Then
                intResultado = objReferencia.Referencia
            End If
            objReferencia.Dispose()
            objReferencia = Nothing
            ' No reference means the dialog was cancelled. Nuevo followed by Buscar clears the
            ' capture, and the combo is dropped down again for a new choice.
            If intResultado Is Nothing Then
                FormularioAcción = FormularioAcciónEnum.Nuevo
                CargarMostrar()
                FormularioAcción = FormularioAcciónEnum.Buscar
                CargarMostrar()
                ChangeNotificación("Se ha cancelado el guardado temporal, el documento actual continúa como si nada hubiera ocurrido.")
                Cursor = Cursors.Default
                cmbCaja.Focus()
                cmbCaja.DroppedDown = True
                Exit Sub
            ElseIf TypeOf (intResultado) Is ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales.Registro Then
                tlbItem_Temporal.Text = txtCajaSeleccionada & ": " & intResultado.Nombre.ToString
                txtReferencia = intResultado.Nombre.ToString
            Else
                ' For a typed reference, this branch looks up a temporary of this branch and till
                ' with that Referencia. Backslashes and single quotes are doubled before the text
                ' goes inside the quoted literal, so O'Neil becomes O''Neil.
                tlbItem_Temporal.Text = txtCajaSeleccionada & ": " & intResultado
                txtReferencia = intResultado
                Dim objTmp As New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales.Registro
                Try
                    Dim objRelleno As ZenriTor.Core.Database.Parámetros = New ZenriTor.Core.Database.Parámetros
                    objRelleno.Where = "SucursalCódigoOut = " & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & " and CajaCódigoOut = " & CajaSeleccionada & " and Referencia = '" & CStr(intResultado).Replace("\", "\\").Replace("'", "''") & "'"
                    objTmp.FillRecord(objRelleno)
                    ' intResultado is replaced by the filled record so the check below reads its
                    ' Usuario.
                    If objTmp IsNot Nothing Then intResultado = objTmp
                Catch ex As Exception
                    ' A failed lookup shows the message and ends the handler, leaving the form in
                    ' Editar.
                    Cursor = Cursors.Default
                    Mensajes.Show(ex.Message, Me, "Guardando temporal", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Advertencia", True, Nothing, 0)
                    Exit Sub
                End Try
            End If
            tlbItem_Temporal.Visible = True
            ' Tmp becomes True only when the temporary's Usuario differs from Constantes.Vacío,
            ' PermitirTomarTemporal allows taking it, and Cargar completes. A Cargar exception is
            ' swallowed and capture continues as a new document.
            Dim Tmp As Boolean = False
            If intResultado.Usuario <> Constantes.Vacío AndAlso PermitirTomarTemporal(intResultado.Usuario) Then
                Try
                    intResultado.Cargar()
                    intResultado = Nothing
                    Tmp = True
                Catch ex As Exception
                End Try
            End If
            ' Resuming a temporary reloads the form in Editar, rebuilds the detail grid, selects
            ' and scrolls to its last row, and focuses the article or quantity box according to
            ' UnoDefault. The customer and extra-charge steps are skipped.
            If Tmp Then
                FormularioAcción = FormularioAcciónEnum.Editar
                CargarMostrar()
                CargarDetalles()
                If dtgDetalle.Nodes.Count > 0 Then
                    dtgDetalle.SelectedNode = dtgDetalle.Nodes.Item(dtgDetalle.Nodes.Count - 1)
                    dtgDetalle.SelectedNode.EnsureVisible()
                End If
                Control_Enter(dtbCantidad, EventArgs.Empty)
                If ConfiguraciónCaptura.UnoDefault Then
                    txtArtículo.Focus()
                Else
                    dtbCantidad.Focus()
                End If
                Exit Sub
            End If
        End If

        ' AndAlso binds tighter than OrElse. The customer dialog therefore opens when the type
        ' asks for a customer, or when the document still has the retail customer and the retail
        ' special action is not granted.
        If _Configuración.SolicitarCliente OrElse Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.ClienteAlMenudeo) AndAlso ClienteInformación IsNot Nothing AndAlso ClienteInformación.Código = Constantes.ClienteAlMenudeo Then
            tlbCliente.PerformClick()
        End If

        ' Without that special action, a retail-customer document may not proceed. The information
        ' button is offered, and if the customer is still the retail code the form is reset to
        ' Buscar.
        If Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.ClienteAlMenudeo) AndAlso ClienteInformación IsNot Nothing AndAlso ClienteInformación.Código = Constantes.ClienteAlMenudeo Then
            If tlbItem_Información.Enabled Then
                tlbItem_Información.PerformClick()
            End If
            If ClienteInformación.Código = Constantes.ClienteAlMenudeo Then
                FormularioAcción = FormularioAcciónEnum.Nuevo
                CargarMostrar()
                FormularioAcción = FormularioAcciónEnum.Buscar
                CargarMostrar()
                cmbCaja.Focus()
                Exit Sub
            End If
        End If

        ' An extra charge applies only with a positive amount and an article code on the movement
        ' type different from Constantes.Vacío.
        If _Configuración.ImporteAdicional > 0 AndAlso _Configuración.ArtículoAdicional <> Constantes.Vacío Then
            ' If the cached ArtículoAdicional already matches, the row is added directly.
            ' Otherwise the controls are locked and the worker is started with OtrosUsos1.
            If ArtículoAdicional IsNot Nothing AndAlso ArtículoAdicional.Código = _Configuración.ArtículoAdicional Then
                Dim objInfo As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro = ArtículoAdicional
                ' ImpuestosInformación is indexed by ImpuestoDeVenta - 1, so tax 1 reads element
                ' 0. Amount, tax and total use dtbCantidad.Value: with ImporteAdicional 10, factor
                ' 16 and quantity 2, the amount is 20, the tax 3.2 and the total 23.2. The unit
                ' tax argument is 10 × 16 / 100 = 1.6.
                AgregarRegistro(1, objInfo.UnidadDeVenta, objInfo.Código, objInfo.Nombre, CDbl(TipoDeMovimiento.ImporteAdicional), CDbl(TipoDeMovimiento.ImporteAdicional * ImpuestosInformación(CInt(objInfo.ImpuestoDeVenta - 1)).Factor / 100), CDbl(TipoDeMovimiento.ImporteAdicional) * dtbCantidad.Value, 0, CDbl(TipoDeMovimiento.ImporteAdicional) * dtbCantidad.Value * CDbl(ImpuestosInformación(CInt(objInfo.ImpuestoDeVenta - 1)).Factor / 100), 0, 0, CDbl(TipoDeMovimiento.ImporteAdicional) * dtbCantidad.Value * CDbl(1 + ImpuestosInformación(CInt(objInfo.ImpuestoDeVenta - 1)).Factor / 100), ArtículoAdicional, False)
                objInfo = Nothing
                CargarMostrar()
            Else
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeCargandoInformación)
                Refresh()
                Dim objA As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos
                objA.Operación = ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1
                ' RunWorkerAsync is called only when the worker is idle; no second run is queued.
                If Not ControlDeHilos1.IsBusy Then ControlDeHilos1.RunWorkerAsync(objA)
            End If
        End If
        _Configuración = Nothing
    End Sub

    Private Sub Controles_SizeChanged(sender As Object, e As EventArgs)
        If sender Is pnlIndicadores Then
            ' Keeps pnlIndicadores 20 px from the right edge of pnlEncabezado whenever it resizes.
            ' With a header 800 wide and a panel 200 wide, X becomes 580; Y is unchanged.
            sender.Location = New Point(CInt(pnlEncabezado.Width - sender.Width - 20), CInt(sender.Location.Y))
        End If
    End Sub

    Private Sub EsperandoSelección(sender As Object) Handles objRegistro.EstatusChanged
        ' Each status change of objRegistro puts the waiting-for-selection message in the
        ' notification area.
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    Private Sub ValidarArtículo(sender As Object, e As Object) Handles Me.FormClosing
        ' The checks run only when sender is txtArtículo and its text was modified. Blocked
        ' articles are refused, and new rows also need a price unless selling at zero is allowed.
        ' Articles with stock control are checked against the total quantity, and whole-unit
        ' articles refuse fractions before AgregarArtículo.
        If sender Is txtArtículo Then
            If Not sender.Modified Then Exit Sub
            If txtArtículo.RegistroSeleccionado IsNot Nothing AndAlso txtArtículo.RegistroSeleccionado.Código <> Constantes.Vacío Then
                Dim objArtículo As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro = CType(txtArtículo.RegistroSeleccionado, ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro)
                Dim objNodo As DevComponents.AdvTree.Node = Nothing
                ' With duplicates disallowed, objNodo finds an existing row with the same code and
                ' name. With duplicates allowed it stays Nothing, so every entry goes through the
                ' new-row branch and its price check.
                If Not ConfiguraciónDetalle.PermitirDuplicados Then
                    objNodo = dtgDetalle.GetRowWithValue(New String() {"Código", "Nombre"}, New String() {objArtículo.Código, txtArtículo.RegistroSeleccionado.Nombre})
                End If
                If objArtículo.BloquearMovimientos = TipoArtículosBloqueoMovimientosEnum.Ventas_y_Salidas OrElse objArtículo.BloquearMovimientos = TipoArtículosBloqueoMovimientosEnum.Todos Then
                    Mensajes.Show("El artículo tiene bloqueadas las ventas y salidas.", Me, "Artículo bloqueado", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Advertencia", True, Nothing, 0)
                    txtArtículo.Text = Constantes.Vacío
                    txtArtículo.Focus()
                    ChangeNotificación("Se ha cancelado el guardado temporal, el documento actual continúa como si nada hubiera ocurrido.")
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                If objNodo Is Nothing Then
                    ' A zero price passes only if the local configuration, the special actions or
                    ' the article's special parameters allow selling at zero.
                    If objArtículo.Precio = 0 AndAlso Not ConfiguraciónLocal.VenderACero AndAlso Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.VenderPrecioCero) AndAlso Not objArtículo.ParámetrosEspeciales.Parámetros.Contains(Constantes.ParámetrosEspeciales_INVART_VenderPrecioCero) Then
                        Mensajes.Show("El artículo no tiene precio asignado.", Me, "Artículo sin precio", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Advertencia", True, Nothing, "PrecioCero")
                        txtArtículo.Text = Constantes.Vacío
                        txtArtículo.Focus()
                        ChangeNotificación("Se ha cancelado el guardado temporal, el documento actual continúa como si nada hubiera ocurrido.")
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                    If objArtículo.ControlDeExistencias Then
                        ' Stock is checked for the total after adding: rows already holding this
                        ' code plus the new quantity. For example, 3 in the grid and 2 typed
                        ' validates 5.
                        Dim dblCantidad As Double = dtgDetalle.SumarColumnaWhere("Cantidad", "Código", txtArtículo.RegistroSeleccionado.Código) + dtbCantidad.Value
                        If Not ValidarExistencias(CType(txtArtículo.RegistroSeleccionado, ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro), dblCantidad, Constantes.Vacío) Then
                            txtArtículo.Text = Constantes.Vacío
                            txtArtículo.RegistroSeleccionado = Nothing
                            txtArtículo.Focus()
                            txtArtículo.CausesValidation = True
                            Exit Sub
                        End If
                    End If
                    ' Fractions are refused only when PermitirFracciones is not granted, the unit
                    ' is PZA or PIEZA, and the quantity has a remainder. For example, 1.5 Mod 1 =
                    ' 0.5 fails, while 2 passes.
                    If (Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.PermitirFracciones) AndAlso (objArtículo.UnidadDeVenta = "PZA" OrElse objArtículo.UnidadDeVenta = "PIEZA")) And Not (dtbCantidad.Value Mod 1 = 0) Then
                        Mensaje.Show(Me, "La unidad de venta del artículo no permite cantidades fraccionarias.", "Cantidad no válida", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Alerta", True, Nothing, 0, Constantes.Vacío, Constantes.Vacío, Constantes.Vacío, Constantes.Vacío, True)
                        txtArtículo.Text = Constantes.Vacío
                        txtArtículo.RegistroSeleccionado = Nothing
                        txtArtículo.Focus()
                        txtArtículo.CausesValidation = True
                        Exit Sub
                    End If
                    AgregarArtículo()
                Else
                    ' An existing row with this article skips the price check but still checks
                    ' stock and fractions.
                    If objArtículo.ControlDeExistencias Then
                        Dim dblCantidad As Double = dtgDetalle.SumarColumnaWhere("Cantidad", "Código", txtArtículo.RegistroSeleccionado.Código) + dtbCantidad.Value
                        If Not ValidarExistencias(CType(txtArtículo.RegistroSeleccionado, ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro), dblCantidad, Constantes.Vacío) Then
                            txtArtículo.Text = Constantes.Vacío
                            txtArtículo.RegistroSeleccionado = Nothing
                            txtArtículo.Focus()
                            txtArtículo.CausesValidation = True
                            Exit Sub
                        End If
                    End If
                    If (Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.PermitirFracciones) AndAlso (objArtículo.UnidadDeVenta = "PZA" OrElse objArtículo.UnidadDeVenta = "PIEZA")) And Not (dtbCantidad.Value Mod 1 = 0) Then
                        Mensaje.Show(Me, "La unidad de venta del artículo no permite cantidades fraccionarias.", "Cantidad no válida", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Alerta", True, Nothing, 0, Constantes.Vacío, Constantes.Vacío, Constantes.Vacío, Constantes.Vacío, True)
                        txtArtículo.Text = Constantes.Vacío
                        txtArtículo.RegistroSeleccionado = Nothing
                        txtArtículo.Focus()
                        txtArtículo.CausesValidation = True
                        Exit Sub
                    End If
                    AgregarArtículo()
                End If
                objArtículo = Nothing
            Else
                ' With no selected record, or a code equal to Constantes.Vacío, the box is cleared
                ' and focus returns to it.
                txtArtículo.Text = Constantes.Vacío
                txtArtículo.Focus()
                ChangeNotificación("Se ha cancelado el guardado temporal, el documento actual continúa como si nada hubiera ocurrido.")
                Cursor = Cursors.Default
            End If
        End If
        ' CausesValidation is restored and Control_Enter is rerun for the sender on each path that
        ' reaches the end.
        sender.CausesValidation = True
        Control_Enter(sender, EventArgs.Empty)
    End Sub

    Private Sub ConfirmarEliminarRenglones(ByRef Cancelar As Boolean)
        ' Cancelar is set to True when the user declines the deletion, or when authorization is
        ' needed and SolicitarAutorización fails. SolicitarAutorización is called only without the
        ' EliminarSinAutorización action, and Cancelar is never reset to False.
        If Mensajes.ShowEliminarRenglonesSeleccionados(HelpId, Me).Resultado = DialogResult.Yes Then
            If Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.EliminarSinAutorización) AndAlso Not SolicitarAutorización() Then
                Cancelar = True
            End If
        Else
            Cancelar = True
        End If
    End Sub

    Private Sub Formulario_ToolBarItemActionChange(sender As Object) Handles Me.ToolBarItemActionChange
        ' After a toolbar action the document is marked modified, and an emptied grid resets the
        ' form to Buscar. Details are then reloaded, and each button is enabled by its visibility,
        ' the row count and the special action that blocks it. Recuperar is enabled only when the
        ' grid is empty.
        Modificado = True
        If dtgDetalle.Nodes.Count = 0 Then
            FormularioAcción = FormularioAcciónEnum.Nuevo
            CargarMostrar()
            FormularioAcción = FormularioAcciónEnum.Buscar
            CargarMostrar()
            cmbCaja.Focus()
        End If
        CargarDetalles()
        Control_Enter(dtbCantidad, EventArgs.Empty)
        tlbCliente.Enabled = Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.BloquearCliente)
        tlbItem_Descuento.Enabled = tlbItem_Descuento.Visible AndAlso dtgDetalle.Nodes.Count > 0 AndAlso Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.BloquearDescuento)
        tlbItem_Asignar.Enabled = tlbItem_Asignar.Visible AndAlso dtgDetalle.Nodes.Count > 0 AndAlso strDocumentoRelacionado <> Constantes.Vacío AndAlso Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.BloquearAsignar)
        tlbItem_Eliminar.Enabled = tlbItem_Eliminar.Visible AndAlso dtgDetalle.Nodes.Count > 0
        tlbItem_Recuperar.Enabled = tlbItem_Recuperar.Visible AndAlso dtgDetalle.Nodes.Count = 0 AndAlso Not AccionesEspeciales.Contains(Constantes.PuntoDeVenta.EspecialesDocumentos.BloquearRecuperar)
    End Sub

    Private Sub dtgDetalle_SelectionChanged(sender As Object, e As EventArgs)
        ' The detail toggle appears only while editing with a row selected, and hides when the
        ' grid loses focus.
        tlbMostrar_Detalle.Visible = FormularioAcción = FormularioAcciónEnum.Editar AndAlso dtgDetalle.SelectedNode IsNot Nothing
    End Sub

    Private Sub dtgDetalle_Leave(sender As Object, e As EventArgs)
        tlbMostrar_Detalle.Visible = False
    End Sub
#End Region
#End Region
End Class
End Namespace
