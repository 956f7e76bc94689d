' Runs the sales-documents window: it builds the line grid and its column-visibility menu, applies
' the user's permissions, and loads data on a background worker once the form is shown. A
' FormularioAcción state plus EstablecerEstado() drives what is editable. Enter and F6 move
' capture forward field by field. Closing steps back one state at a time and does not close the
' form. The form only really closes from a resting state, and then it saves the grid's column
' layout. The form must be opened with a Principal owner, because Load copies menu items from it.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles.CaptureGrid.Columna
Imports ZenriTor.Core.Forms.Controles.CaptureGrid
Imports ZenriTor.Core
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Namespace Formularios.Ventas
Partial Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Private mostrarPanelEstadosEjecutados As Boolean

#Region "Métodos"

''' <summary>
''' Sets up permissions, grid columns, menus and toolbar before the first paint. The data itself is
''' loaded later, in Shown, so this handler stays quick.
''' </summary>
Private Sub Documentos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' The action parameters act as a denial list: each capability is granted only when its
        ' parameter is absent. For example, a list holding only ParámetroEliminar gives CanAddNew
        ' = True, CanEdit = True and CanDelete = False.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)
        ' These controls are registered so they can be locked as a group; Shown calls
        ' BloquearControles(True) before the background load starts.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(grdTable)
        ' Concatenating onto a string turns the key into text. It becomes the registry subfolder
        ' from which each column's visibility is read below.
        grdGrid.CarpetaRegEdit = "" & ClaveAutorizada
        ' The order of this list fixes the column indexes used just after InicializaColumnas.
        Dim _Columnas As New List(Of Columna)
        _Columnas.Add(New Columna() With {.Texto = Departamento, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Texto})
        _Columnas.Add(New Columna() With {.Texto = Folio, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Texto})
        _Columnas.Add(New Columna() With {.Texto = Cliente, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Texto, .ChecarDuplicados = True})
        _Columnas.Add(New Columna() With {.Texto = Concepto, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Texto, .ChecarDuplicados = True, .UseHostControl = True})
        _Columnas.Add(New Columna() With {.Texto = Cantidad, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Precisión2decimales})
        _Columnas.Add(New Columna() With {.Texto = Precio, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Precisión2decimales})
        _Columnas.Add(New Columna() With {.Texto = DescuentoPorcentaje, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Precisión2decimales})
        _Columnas.Add(New Columna() With {.Texto = DescuentoMonetario, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Precisión2decimales})
        _Columnas.Add(New Columna() With {.Texto = ImpuestoDelRenglón, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Precisión2decimales})
        _Columnas.Add(New Columna() With {.Texto = Promotor, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Precisión2decimales})
        _Columnas.Add(New Columna() With {.Texto = Gerente, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Precisión2decimales})
        _Columnas.Add(New Columna() With {.Texto = FacultadosReales, .Alineación = AlineaciónColumnaEnum.Central, .Formato = Precisión2decimales})
        grdGrid.InicializaColumnas(_Columnas)
        ' Counting the list above from zero, indexes 7, 9 and 10 fall on DescuentoMonetario,
        ' Promotor and Gerente (discount, ISR and IVA withheld), amounts with cents. Reordering or
        ' inserting columns moves these decimal editors onto other columns.
        CType(grdGrid, AdvTree).Columns(7).EditorType = eCellEditorType.NumericDouble
        CType(grdGrid, AdvTree).Columns(7).Editable = True
        CType(grdGrid, AdvTree).Columns(9).EditorType = eCellEditorType.NumericDouble
        CType(grdGrid, AdvTree).Columns(9).Editable = True
        CType(grdGrid, AdvTree).Columns(10).EditorType = eCellEditorType.NumericDouble
        CType(grdGrid, AdvTree).Columns(10).Editable = True
        ' Only columns with ShowInGrid get a check item in the column menu. Hidden-by-design
        ' columns therefore cannot be toggled back on by the user.
        For Each _Columna As Columna In _Columnas
            If _Columna.ShowInGrid Then
                Dim _Texto As String = _Columna.Texto
                Dim _Button As New ButtonItem With {.Text = _Texto, .AutoCheckOnClick = True, .ButtonStyle = eButtonStyle.ImageAndText}
                _Button.AutoCollapseOnClick = False
                ' Each column's checked state comes from the registry, under the column text plus
                ' DescripciónEstado. The default is True, so a column with no stored value starts
                ' visible.
                _Button.Checked = CType(Registro.Windows.Leer(RegistroWindows.Path & grdGrid.CarpetaRegEdit, _Columna.Texto & DescripciónEstado, True), Boolean)
                ' The handler is attached after Checked is set. Setting the initial state
                ' therefore does not fire the visibility handler.
                AddHandler _Button.CheckedChanged, AddressOf mnuVisibilidadColumna_CheckedChanged
                mnuListaColumnas.SubItems.Add(_Button)
            End If
        Next
        ctrPanelActions.Visible = False
        ctrComboImprimir.Enabled = False
        ctrSpeedButtonHistóricoFiscal.Enabled = False
        ' Putting New, Edit and Delete in one OptionGroup makes DotNetBar treat them like radio
        ' buttons, so at most one is checked. All three start unchecked.
        ctrToolItemNew.OptionGroup = Texto
        ctrToolItemEdit.OptionGroup = Texto
        ctrToolItemDelete.OptionGroup = Texto
        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False
        ctrToolItemDelete.Text = ""
        ' Stretches the grid down to 10 pixels above the totals panel.
        grdGrid.Height = ctrPanelTotales.Top - grdGrid.Top - 10
        ' CType(Owner, Principal) fails when the owner is missing or is another form type. Each
        ' special item is mirrored only when the matching item is visible on the main window. Its
        ' text, tag and symbol are copied, so the submenu matches the owner's entry.
        If CType(Owner, Principal).ctrToolItemEliminarHistóricoFiscal.Visible Then
            ctrToolItemEspeciales.SubItems.Add(New ButtonItem() With {.Text = CType(Owner, Principal).ctrToolItemEliminarHistóricoFiscal.Text, .Tag = CType(Owner, Principal).ctrToolItemEliminarHistóricoFiscal.Tag, .Symbol = CType(Owner, Principal).ctrToolItemEliminarHistóricoFiscal.Symbol, .SymbolSize = CType(Owner, Principal).ctrToolItemEliminarHistóricoFiscal.SymbolSize})
            ctrToolItemEspeciales.Visible = True
            ctrToolItemEspeciales.Enabled = True
        End If
        If CType(Owner, Principal).ctrToolItemModificarPrecioDeArtículos.Visible Then
            ctrToolItemEspeciales.SubItems.Add(New ButtonItem() With {.Text = CType(Owner, Principal).ctrToolItemModificarPrecioDeArtículos.Text, .Tag = CType(Owner, Principal).ctrToolItemModificarPrecioDeArtículos.Tag, .Symbol = CType(Owner, Principal).ctrToolItemModificarPrecioDeArtículos.Symbol, .SymbolSize = CType(Owner, Principal).ctrToolItemModificarPrecioDeArtículos.SymbolSize})
            ctrToolItemEspeciales.Visible = True
            ctrToolItemEspeciales.Enabled = True
        End If
        ' Starts in the neutral state. Show and Refresh then paint the form before Shown begins
        ' the slow load.
        FormularioAcción = FormularioAcciónEnum.Ninguna
        EstablecerEstado()
        Show()
        Refresh()
    End Sub

    Private Sub Documentos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Locks the registered controls and shows progress. Refresh paints the notice now, because
        ' the UI thread is not repainted again until the worker reports.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)
        Refresh()
        mostrarPanelEstadosEjecutados = Registro.Windows.Leer(RegistroWindows.Path & "" & EstructuraGlobal.DirectorioRegEdit, "", True)
        Dim _Argumentos As New Argumentos With {.Operación = OperacionesEnum.CargandoInformación}
        ' RunWorkerAsync throws when the worker is already running, so the IsBusy guard avoids a
        ' second launch.
        If Not bgwSlave.IsBusy Then
            bgwSlave.RunWorkerAsync(_Argumentos)
        End If
    End Sub

    ''' <summary>
    ''' Enter is consumed here and used to move through capture. On most capture controls it acts
    ''' like Tab, moving focus forward.
    ''' </summary>
    Private Sub Documentos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            Select Case True
                ' Enter on the folio field is what opens header capture; focus then goes to the
                ' customer box.
                Case ActiveControl Is ctrConsecutivo
                    FormularioAcción = FormularioAcciónEnum.CapturandoEncabezado
                    EstablecerEstado()
                    ctrTextBoxCliente.Focus()
                    Exit Select
                Case ActiveControl Is ctrTextBoxCliente
                    ProcessTabKey(True)
                    Exit Select
                Case ActiveControl Is ctrTextBoxObservaciones
                    ProcessTabKey(True)
                    Exit Select
                Case ActiveControl Is ctrTextBoxReferencias
                    ProcessTabKey(True)
                    Exit Select
                Case ActiveControl Is ctrTextBoxOrdenCompra
                    ProcessTabKey(True)
                    Exit Select
                Case ActiveControl Is ctrSpeedButtonEliminarRenglones
                    ProcessTabKey(True)
                    Exit Select
                Case ActiveControl Is ctrComboBoxExArticulos
                    ProcessTabKey(True)
                    Exit Select
                ' Enter on the price runs the checks in order. Any failed check stops with Exit
                ' Sub, so the line is only accepted when every check passes.
                Case ActiveControl Is ctrTextBoxExPrecio
                    If ctrComboBoxExArticulos.RegistroSeleccionado.TipoDeArtículo = TipoArtículosBloqueoMovimientosEnum.Ventas_y_Salidas OrElse ctrComboBoxExArticulos.RegistroSeleccionado.TipoDeArtículo = TipoArtículosBloqueoMovimientosEnum.Todos Then
                        Mensajes.Show("", Me, "", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                        FormularioAcción = FormularioAcciónEnum.Modificando
                        EstablecerEstado()
                        ctrSpeedButtonEliminarRenglones_Click(ctrSpeedButtonEliminarRenglones, EventArgs.Empty)
                        ctrSpeedButtonEliminarRenglones.Focus()
                        Exit Sub
                    End If
                    ' A zero price is refused unless the company allows selling at zero. The field
                    ' is then reset to the article's list price.
                    If ctrTextBoxExPrecio.Value = 0 AndAlso Not EmpresaSeleccionada.VenderACero Then
                        Mensajes.Show("", Me, "", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, "")
                        ctrTextBoxExPrecio.Value = ctrComboBoxExArticulos.RegistroSeleccionado.Precio
                        Exit Sub
                    End If
                    Select Case EmpresaSeleccionada.ModificarPrecio
                        Case ModificarPrecioEnum.Superior_Al_Costo
                            Dim _Costo As Double = ctrComboBoxExArticulos.RegistroSeleccionado.Costo
                            ' Under Superior_Al_Costo the price must be strictly above cost. With
                            ' a cost of 80, an entry of 80 or 79.99 is refused and the field is
                            ' set to 80.
                            If ctrTextBoxExPrecio.Value <= _Costo Then
                                Mensajes.Show("", Me, "", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, "")
                                ctrTextBoxExPrecio.Value = _Costo
                                Exit Sub
                            End If
                        Case ModificarPrecioEnum.Superior_Al_Actual
                            Dim _Precio As Double = ctrComboBoxExArticulos.RegistroSeleccionado.Precio
                            ' Under Superior_Al_Actual, an equal price is allowed. With a list
                            ' price of 100, an entry of 99.50 is refused and reset to 100, while
                            ' 100 passes.
                            If ctrTextBoxExPrecio.Value < _Precio Then
                                Mensajes.Show("", Me, "", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, "")
                                ctrTextBoxExPrecio.Value = _Precio
                                Exit Sub
                            End If
                    End Select
                    ' Reached only when none of the price checks above exited.
                    Call EstablecerPrimerRenglónVacioGridDetalle()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 opens the lookup button attached to the focused box. For the customer box it is the
    ''' second custom button. SuppressKeyPress stops F6 from also reaching the control.
    ''' </summary>
    Private Sub Documentos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If ActiveControl Is ctrTextBoxObservaciones Then
                    CType(ctrTextBoxObservaciones, TextBoxX).PerformButtonCustomClick()
                ElseIf ActiveControl Is ctrTextBoxCliente Then
                    CType(ctrTextBoxCliente, TextBoxX).PerformButtonCustom2Click()
                ElseIf ActiveControl Is ctrComboBoxExArticulos Then
                    CType(ctrComboBoxExArticulos, TextBoxX).PerformButtonCustomClick()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Closing works as a step back, and the busy check comes first so the form cannot go away
    ''' while the worker still reports to it. Fiscal history returns to header capture before the
    ''' focus checks are made.
    ''' </summary>
    Private Sub Documentos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bgwSlave.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If
        If FormularioAcción = FormularioAcciónEnum.HistorialFiscal Then
            FormularioAcción = FormularioAcciónEnum.CapturandoEncabezado
            EstablecerEstado()
            ctrTextBoxCliente.Focus()
            e.Cancel = True
            Exit Sub
        End If
        ' While the focus is on the article or price editors, closing only abandons the line being
        ' captured and returns to Modificando.
        If ActiveControl Is ctrComboBoxExArticulos OrElse ActiveControl Is ctrTextBoxExPrecio Then
            FormularioAcción = FormularioAcciónEnum.Modificando
            EstablecerEstado()
            ctrSpeedButtonEliminarRenglones.Focus()
            e.Cancel = True
            Exit Sub
        End If
        Select Case FormularioAcción
            Case FormularioAcciónEnum.CapturandoEncabezado
                FormularioAcción = FormularioAcciónEnum.Consultando
                EstablecerEstado()
                ctrConsecutivo.Focus()
                e.Cancel = True
                Exit Select
            Case FormularioAcciónEnum.CapturandoDetalle
                FormularioAcción = FormularioAcciónEnum.CapturandoEncabezado
                EstablecerEstado()
                ctrTextBoxCliente.Focus()
                e.Cancel = True
                Exit Select
            Case FormularioAcciónEnum.Revisando, FormularioAcciónEnum.Modificando
                ' Leaving review or modification needs a Yes to the not-saved prompt. Any other
                ' answer keeps the current state. After a Yes the form still stays open and goes
                ' back to detail capture.
                If Mensajes.ShowNotSaveMessage(Me, "", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "", True, Nothing, 0).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
                FormularioAcción = FormularioAcciónEnum.CapturandoDetalle
                EstablecerEstado()
                ctrTextBoxObservaciones.Focus()
                e.Cancel = True
                Exit Select
            Case Else
                ' Only states not listed above, such as Consultando or Ninguna, let the close go
                ' ahead. In that case the grid's column layout is saved first.
                grdGrid.SaveColumnas()
        End Select
    End Sub

#End Region

End Class
End Namespace
