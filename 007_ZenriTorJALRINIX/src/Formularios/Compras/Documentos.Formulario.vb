' Drives the purchase-document capture form. On load it applies the work user's permissions for
' this form's key, builds the capture grid columns and a menu that shows or hides them, copies any
' visible download actions from the owning main form, and starts in query mode. Once shown, it
' locks the controls and loads data on a background worker. The Enter, F6 and F10 keys move the
' user through the header and item fields, and Enter on the cost field checks the item before the
' line is added. Closing acts as a step back through the form modes. Each mode change is followed
' by ConfiguraControles.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos


Namespace Formularios.Compras
Partial Public Class Documentos
    Inherits CatalogForm

    Private Sub Documentos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each right is granted when the user's action parameters do not contain the matching
        ' constant, so the presence of the parameter removes the right.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' These two panels are registered in ControlesABloquear. Shown later calls
        ' BloquearControles(True) while the data loads.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrPanelCaptura)

        ' The registry folder is made from the authorized key, so each form key keeps its own
        ' column layout and visibility.
        ctrColumnasControl.CarpetaRegEdit = Comp.irv & Me.ClaveAutorizada
        Dim Columnas As New List(Of CaptureGrid.Columna)
        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.ird, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = Comp.irb})
        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.irw, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda, .Formato = Comp.hen})

        ' This column and the next are the only ones with ChecarDuplicados set. The next one also
        ' uses a host control.
        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.htv, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda, .Formato = Comp.hen, .ChecarDuplicados = True})
        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.irx, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda, .Formato = Comp.hen, .ChecarDuplicados = True, .UseHostControl = True})

        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.iry, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = Comp.iqj})
        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.irz, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = Comp.iqj})
        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.isa, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = Comp.iqj})
        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.isb, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = Comp.iqj})
        Columnas.Add(New CaptureGrid.Columna With {.Texto = Comp.isc, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = Comp.iqj})

        ' The grid is initialized before the loop below, which reads ShowInGrid to decide which
        ' columns get a menu entry.
        ctrColumnasControl.InicializaColumnas(Columnas)
        For Each columnaActual As CaptureGrid.Columna In Columnas
            If columnaActual.ShowInGrid Then
                Dim TextoLocal = columnaActual.Texto
                Dim it As New ButtonItem With {.Text = TextoLocal, .AutoCheckOnClick = True, .ButtonStyle = eButtonStyle.ImageAndText}
                it.AutoCollapseOnClick = False
                ' The checked state is read from the registry under the column's folder, with True
                ' passed as the last argument.
                it.Checked = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & ctrColumnasControl.CarpetaRegEdit, columnaActual.Texto & Comp.isd, True)
                ' ShowHideColumn reacts to each toggle, and AutoCollapseOnClick is False so
                ' several columns can be toggled without the menu closing.
                AddHandler it.CheckedChanged, AddressOf ShowHideColumn
                ctrToolItemColumnas.SubItems.Add(it)
            End If
        Next
        ctrProgresoControl.Visible = False
        ctrContenedorControles.Enabled = False
        ' New, Edit and Delete share one OptionGroup and all start unchecked.
        ctrToolItemNew.OptionGroup = Comp.hen
        ctrToolItemEdit.OptionGroup = Comp.hen
        ctrToolItemDelete.OptionGroup = Comp.hen
        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False
        ctrToolItemDelete.Text = Comp.ikv

        ' The column control is stretched to end 10 pixels above ctrControlesAlmacen.
        ctrColumnasControl.Height = ctrControlesAlmacen.Top - ctrColumnasControl.Top - 10

        'Obteniendo las acciones incorporadas
        If CType(Me.Owner, Principal).ctrToolItemDownloadCatalogs.Visible Then
            ' The owner must be a Principal form, or the CType cast fails. The owner's download
            ' button is copied by text, tag and symbol into the special-actions menu.
            With ctrToolItemEspeciales.SubItems
                Dim Item As New ButtonItem With {.Text = CType(Me.Owner, Principal).ctrToolItemDownloadCatalogs.Text}
                Item.Tag = CType(Me.Owner, Principal).ctrToolItemDownloadCatalogs.Tag
                Item.Symbol = CType(Me.Owner, Principal).ctrToolItemDownloadCatalogs.Symbol
                Item.SymbolSize = CType(Me.Owner, Principal).ctrToolItemDownloadCatalogs.SymbolSize

                'Agregando los subitems a este grupo de acciones especiales
                .Add(Item)
            End With
            ' The special-actions menu is shown only when at least one owner action was copied
            ' into it.
            ctrToolItemEspeciales.Visible = True
            ctrToolItemEspeciales.Enabled = True
        End If
        If CType(Me.Owner, Principal).ctrToolItemDownloadMovements.Visible Then
            With ctrToolItemEspeciales.SubItems
                Dim Item As New ButtonItem With {.Text = CType(Me.Owner, Principal).ctrToolItemDownloadMovements.Text}
                Item.Tag = CType(Me.Owner, Principal).ctrToolItemDownloadMovements.Tag
                Item.Symbol = CType(Me.Owner, Principal).ctrToolItemDownloadMovements.Symbol
                Item.SymbolSize = CType(Me.Owner, Principal).ctrToolItemDownloadMovements.SymbolSize

                'Agregando los subitems a este grupo de acciones especiales
                .Add(Item)
            End With
            ctrToolItemEspeciales.Visible = True
            ctrToolItemEspeciales.Enabled = True
        End If

        ' The date-capture filter is hidden when the action parameters contain this value.
        ctrCheckFiltrarFechasCaptura.Visible = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Comp.ise)
        ctrFechasCapturaControl.Visible = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Comp.ise)

        ' The date button stays disabled until Enter on the cost field moves focus to the date
        ' control.
        ctrFechasCapturaControl.ButtonCustom.Enabled = False
        ' The form starts in query mode, and ConfiguraControles applies that mode to the controls.
        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Consultar
        ConfiguraControles()

        ' Show and Refresh paint the form before the Shown event starts the background load.
        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub Documentos_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        ' Controls are locked, the progress bar is shown and the loading message is painted before
        ' the worker starts.
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()
        Dim args As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        ' RunWorkerAsync throws on a worker that is already running, so a busy worker is left
        ' alone.
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(args)
        End If

    End Sub

    Private Sub Documentos_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        ' Character 13 is Enter. Handling it here turns Enter into field navigation.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            ' Select Case True runs the first branch whose condition holds.
            Select Case True
                ' Enter on the folio switches to edit mode and jumps to the supplier.
                Case Me.ActiveControl Is ctrTextFolio
                    Me.FormularioAcción = FormularioAcciónEnum.Editar
                    ConfiguraControles()
                    ctrTextProveedor.Focus()
                Case Me.ActiveControl Is ctrTextProveedor
                    ' Enter in the header and quantity fields moves to the next control in tab
                    ' order.
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextReferencia
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrFechaDocumento
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextObservaciones
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDoubleCantidad
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextArtículo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDoubleCosto Or Me.ActiveControl Is ctrFechasCapturaControl
                    ' With the date filter visible, the first Enter on cost only moves to the date
                    ' control and enables its button. Enter on the date control then runs the
                    ' checks below.
                    If Me.ActiveControl Is ctrDoubleCosto AndAlso ctrFechasCapturaControl.Visible Then
                        ctrFechasCapturaControl.Focus()
                        ctrFechasCapturaControl.ButtonCustom.Enabled = True
                    ElseIf CallByName(ctrTextArtículo.RegistroSeleccionado, Comp.isf, CallType.Get) = Enumeraciones.TipoArtículosBloqueoMovimientosEnum.Compras_y_Entradas OrElse CallByName(ctrTextArtículo.RegistroSeleccionado, Comp.isf, CallType.Get) = Enumeraciones.TipoArtículosBloqueoMovimientosEnum.Todos Then
                        Mensajes.Show(Comp.isg, Me, Comp.ish, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Comp.het, True, Nothing, 0)
                        Me.FormularioAcción = FormularioAcciónEnum.Cancelar
                        ConfiguraControles()
                        LimpiaCapturaArtículo(ctrDoubleCantidad, EventArgs.Empty)
                        ctrDoubleCantidad.Focus()
                    ElseIf ConfiguraciónCompras.ModificarCosto = Enumeraciones.ModificarCostoEnum.Inferior_Al_Actual Then
                        Dim costoActual As Double = CDbl(CallByName(ctrTextArtículo.RegistroSeleccionado, Comp.isi, CallType.Get))
                        If ctrDoubleCosto.Value > costoActual Then
                            Mensajes.Show(Comp.isj, Me, Comp.isk, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Comp.het, True, Nothing, Comp.isl)
                            ctrDoubleCosto.Value = costoActual
                        Else
                            AgregaPartida()
                        End If
                    Else
                        AgregaPartida()
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' F6 opens the lookup of the focused supplier, reference or item field. The reference field
    ''' uses its second custom button.
    ''' </summary>
    Private Sub Documentos_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ActiveControl Is ctrTextProveedor Then
                    ctrTextProveedor.PerformButtonCustomClick()
                ElseIf Me.ActiveControl Is ctrTextReferencia Then
                    ctrTextReferencia.PerformButtonCustom2Click()
                ElseIf Me.ActiveControl Is ctrTextArtículo Then
                    ctrTextArtículo.PerformButtonCustomClick()
                End If
            Case Keys.F10
                e.Handled = True
                e.SuppressKeyPress = True
                ' F10 acts only on the date control and calls its button handler directly.
                If Me.ActiveControl Is ctrFechasCapturaControl Then
                    ctrFechasCapturaControl_ButtonCustomClick(ctrFechasCapturaControl, EventArgs.Empty)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Closing works as a step back: most modes move to a previous mode and cancel the close.
    ''' </summary>
    Private Sub Documentos_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' The form cannot close while the background worker is running.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If
        ' From process mode the form goes back to the reference field in delete mode.
        If Me.FormularioAcción = FormularioAcciónEnum.Procesar Then
            Me.FormularioAcción = FormularioAcciónEnum.Eliminar
            ConfiguraControles()
            ctrTextReferencia.Focus()
            e.Cancel = True
            Exit Sub
        End If
        ' While an item or cost is being typed, closing cancels that line and returns to quantity.
        If Me.ActiveControl Is ctrTextArtículo OrElse Me.ActiveControl Is ctrDoubleCosto Then
            Me.FormularioAcción = FormularioAcciónEnum.Cancelar
            ConfiguraControles()
            ctrDoubleCantidad.Focus()
            e.Cancel = True
            Exit Sub
        End If
        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.Editar
                Me.FormularioAcción = FormularioAcciónEnum.Agregar
                ConfiguraControles()
                ctrTextFolio.Focus()
                e.Cancel = True
            Case FormularioAcciónEnum.Eliminar
                Me.FormularioAcción = FormularioAcciónEnum.Editar
                ConfiguraControles()
                ctrTextProveedor.Focus()
                e.Cancel = True
            ' In save or cancel mode, the user must confirm discarding unsaved data. Only Yes
            ' moves the form to the reference field, and the close is still cancelled.
            Case FormularioAcciónEnum.Guardar, FormularioAcciónEnum.Cancelar
                If Mensajes.ShowNotSaveMessage(Me, Comp.ijd, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, Comp.het, True, Nothing, 0).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
                Me.FormularioAcción = FormularioAcciónEnum.Eliminar
                ConfiguraControles()
                ctrTextReferencia.Focus()
                e.Cancel = True
            Case Else
                ' In any other mode the column layout is saved and the form closes.
                ctrColumnasControl.SaveColumnas()
        End Select

    End Sub

End Class
End Namespace
