' Switches the inventory article catalog form between its screen states and keeps its toolbar,
' input controls and status panel in line with each one. Form_FormularioAcciónChanged reacts to
' the form action. The initial state clears the inputs and applies defaults, and the add state
' unlocks the fields and gates extra buttons on the database action and the AccionesEspeciales
' list. The record view fills the controls from objRegistro, and the search state leaves
' everything untouched. Forms_DatabaseAcciónChanged runs on the database action event and sets the
' code box icon and the visibility of the stock and price-type controls; it does not recompute the
' button rules the add state derived from DatabaseAcción.
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Sat
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones

Namespace Formularios.Inventarios
Partial Public Class Artículos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Classification record put back into txtClasificacionCodigo when the form returns to its
    ''' initial state, under the condition checked there.
    ''' </summary>
    Private objRegistroClasificación As Database.Módulos.Inventarios.Clasificaciones.Registro
    ''' <summary>
    ''' SAT unit record put back into txtSatUnidadCódigo in the initial state, under the same kind
    ''' of condition as the classification.
    ''' </summary>
    Private objRegistroUnidadSat As Unidad.Registro
    ''' <summary>
    ''' SAT product record put back into txtSatProductoCódigo in the initial state, under the same
    ''' kind of condition as the classification.
    ''' </summary>
    Private objRegistroProductoSat As Producto.Registro
    ''' <summary>
    ''' Long description of the article: reset to a single space in the initial state and loaded
    ''' from objRegistro.Descripción when a record is shown.
    ''' </summary>
    Private strDescripción As String
    ''' <summary>
    ''' Color passed to Funciones.Imágenes.ChangeColor when the code box button icon is built in
    ''' Forms_DatabaseAcciónChanged.
    ''' </summary>
    Private objColorEtiqueta As Object
    ''' <summary>
    ''' Stock record of the current article; the initial state drops it by setting it to Nothing.
    ''' </summary>
    Private objExistenciasRegistro As Existencias.Registro
    ''' <summary>
    ''' Price list names collection; also set to Nothing in the initial state so no list carries
    ''' over to the next article.
    ''' </summary>
    Private objListasDePrecios As ListaDePrecios.Nombres.Colección


    ''' <summary>
    ''' Applies the control layout for the current FormularioAcción. Each case sets the toolbar
    ''' through OnToolBarItemActionChange, then the enabled state of every input, then the status
    ''' panel and side buttons. Most cases finish by calling txtArtCodigo_TextChanged and clearing
    ''' Modificado.
    ''' </summary>
    Private Sub Form_FormularioAcciónChanged()

        Select Case FormularioAcción
            Case FormularioAcciónEnum.Inicial
                ' Of the seven toolbar flags only the second is True in the initial state.
                OnToolBarItemActionChange(False, True, False, False, False, False, False)

                ' Dropping the current record and its stock and price list data keeps anything
                ' from the previous article out of the cleared form.
                objRegistro = Nothing

                objExistenciasRegistro = Nothing

                objListasDePrecios = Nothing

                txtArtCodigo.Enabled = False

                lblTitulo.Text = Nombres.TituloBaseDeDatos

                txtClasificacionCodigo.Enabled = False
                txtArtDescripcion.Enabled = False
                txtArtUnidadDeCompra.Enabled = False
                txtArtUnidadDeVenta.Enabled = False
                capFactorDeConversión.Enabled = False
                capCosto.Enabled = False
                cmbArtImpuestoDeCompra.Enabled = False
                cmbArtImpuestoDeVenta.Enabled = False
                swEsModificable.Enabled = False
                swControlDeExistencias.Enabled = False
                swArtEsKit.Enabled = False
                swArtControlDeSeries.Enabled = False
                capLongitud.Enabled = False
                swEtiquetable.Enabled = False
                txtSatUnidadCódigo.Enabled = False
                txtSatProductoCódigo.Enabled = False
                cmbArtMarca.Enabled = False
                cmbArtBloquearMovimientos.Enabled = False
                btnArtDescripción.Enabled = False

                with panelEstado
                    .StopFlash()
                    .Visible = False
                end with

                btnAceptar.Enabled = False
                btnAplicar.Enabled = False
                btnSeries.Enabled = False
                chkArtExistencias.Enabled = False
                btnTiposDePrecio.Enabled = False

                ' Text boxes are reset to a single space; the same convention is used for every
                ' text field here and for strDescripción below.
                txtArtCodigo.Text = " "

                txtClasificacionCodigo.Text = " "
                txtClasificacionCodigo.RegistroSeleccionado = Nothing

                ' The stored classification is restored only when it is non-null and its Código
                ' equals Clasificaciones.CódigoRegistroVacio. Any other stored record leaves the
                ' box blank with no selection.
                if not objRegistroClasificación is nothing andalso objRegistroClasificación.Código = Clasificaciones.CódigoRegistroVacio Then
                    txtClasificacionCodigo.Text = objRegistroClasificación.Código
                    txtClasificacionCodigo.RegistroSeleccionado = objRegistroClasificación
                End If

                txtArtDescripcion.Text = " "
                txtArtUnidadDeCompra.Text = " "
                txtArtUnidadDeVenta.Text = " "
                capFactorDeConversión.Value = 0
                capCosto.Value = 0

                ' Default tax selection: with two or more entries the second one (index 1) is
                ' chosen, and with exactly one entry index 0 is chosen. With an empty list
                ' SelectedIndex is left untouched, which avoids an out of range error. Example:
                ' three tax entries give index 1.
                If cmbArtImpuestoDeCompra.Items.Count > 1 Then
                    cmbArtImpuestoDeCompra.SelectedIndex = 1
                Else
                    If cmbArtImpuestoDeCompra.Items.Count > 0 Then
                        cmbArtImpuestoDeCompra.SelectedIndex = 0
                    End If
                End If

                If cmbArtImpuestoDeVenta.Items.Count > 1 Then
                    cmbArtImpuestoDeVenta.SelectedIndex = 1
                Else
                    If cmbArtImpuestoDeVenta.Items.Count > 0 Then
                        cmbArtImpuestoDeVenta.SelectedIndex = 0
                    End If
                End If

                swEsModificable.Value = False
                ' Stock control is the only switch that defaults to on for a new article; the
                ' others start off.
                swControlDeExistencias.Value = True
                swArtEsKit.Value = False
                swArtControlDeSeries.Value = False
                capLongitud.Value = 0
                swEtiquetable.Value = False

                cmbArtMarca.Text = " "
                txtSatUnidadCódigo.Text = " "
                txtSatUnidadCódigo.RegistroSeleccionado = Nothing

                ' Same rule as the classification: the SAT unit and product boxes are refilled
                ' only from a stored record whose Código equals that type's CódigoRegistroVacio.
                if not objRegistroUnidadSat is nothing andalso objRegistroUnidadSat.Código = Unidad.CódigoRegistroVacio Then
                    txtSatUnidadCódigo.Text = objRegistroUnidadSat.Código
                    txtSatUnidadCódigo.RegistroSeleccionado = objRegistroUnidadSat
                End If

                txtSatProductoCódigo.Text = " "
                txtSatProductoCódigo.RegistroSeleccionado = Nothing

                if not objRegistroProductoSat is nothing andalso objRegistroProductoSat.Código = Producto.CódigoRegistroVacio Then
                    txtSatProductoCódigo.Text = objRegistroProductoSat.Código
                    txtSatProductoCódigo.RegistroSeleccionado = objRegistroProductoSat
                End If

                ' Index 0 must exist in the lock-movements list; an empty list would make this
                ' assignment throw.
                cmbArtBloquearMovimientos.SelectedIndex = 0

                strDescripción = " "

                ' Invokes the code text handler directly so whatever it derives from the code box
                ' is recomputed for this state, whether or not the text assignment above raised
                ' the event.
                txtArtCodigo_TextChanged(txtArtCodigo, EventArgs.Empty)

                ' Cleared after every assignment and the handler call, so the form ends this state
                ' unmodified whatever those steps set.
                Modificado = False
            Case FormularioAcciónEnum.Visualizar
                ' Add, edit and delete follow the Can* permissions, while search is offered only
                ' when the database action is Agregar or Visualizar_Registro.
                OnToolBarItemActionChange(False, True, CanAddNew, CanEdit, CanDelete, _
                    CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Agregar OrElse DatabaseAcción = DatabaseAcciónEnum.Visualizar_Registro), False)

                ' Only the code box is editable here; values already in the controls are kept, not
                ' cleared.
                txtArtCodigo.Enabled = True

                lblTitulo.Text = Nombres.TituloBaseDeDatos

                txtClasificacionCodigo.Enabled = False
                txtArtDescripcion.Enabled = False
                txtArtUnidadDeCompra.Enabled = False
                txtArtUnidadDeVenta.Enabled = False
                capFactorDeConversión.Enabled = False
                capCosto.Enabled = False
                cmbArtImpuestoDeCompra.Enabled = False
                cmbArtImpuestoDeVenta.Enabled = False
                swEsModificable.Enabled = False
                swControlDeExistencias.Enabled = False
                swArtEsKit.Enabled = False
                swArtControlDeSeries.Enabled = False
                capLongitud.Enabled = False
                swEtiquetable.Enabled = False
                txtSatUnidadCódigo.Enabled = False
                txtSatProductoCódigo.Enabled = False
                cmbArtMarca.Enabled = False
                cmbArtBloquearMovimientos.Enabled = False
                btnArtDescripción.Enabled = False

                with panelEstado
                    .StopFlash()
                    .Visible = False
                end with

                btnAceptar.Enabled = False
                btnAplicar.Enabled = False
                btnSeries.Enabled = False
                chkArtExistencias.Enabled = False
                btnTiposDePrecio.Enabled = False

                txtArtCodigo_TextChanged(txtArtCodigo, EventArgs.Empty)

                Modificado = False

            Case FormularioAcciónEnum.Agregar
                ' Saving is allowed only when CanSave holds and the description has non-blank text
                ' after trimming. A description of only spaces, such as the single space written
                ' by the initial state, keeps save off.
                OnToolBarItemActionChange(CanSave AndAlso txtArtDescripcion.Text.Trim.Length > 0, True, False, False, False, False, False)

                txtArtCodigo.Enabled = False

                ' The clone title is shown when the database action is Agregar and INVARTCLO is
                ' absent from AccionesEspeciales; otherwise the normal title is used.
                If DatabaseAcción = DatabaseAcciónEnum.Agregar AndAlso Not AccionesEspeciales.Contains(AplicacionesEnum.INVARTCLO.ToString()) Then
                    lblTitulo.Text = Nombres.TituloBaseDeDatosClon
                Else
                    lblTitulo.Text = Nombres.TituloBaseDeDatos
                End If

                txtClasificacionCodigo.Enabled = True
                txtArtDescripcion.Enabled = True
                txtArtUnidadDeCompra.Enabled = True
                txtArtUnidadDeVenta.Enabled = True
                ' Conversion factor, kit flag and series length stay locked even while the other
                ' fields are editable.
                capFactorDeConversión.Enabled = False
                capCosto.Enabled = True
                cmbArtImpuestoDeCompra.Enabled = True
                cmbArtImpuestoDeVenta.Enabled = True
                swEsModificable.Enabled = True
                swControlDeExistencias.Enabled = True
                swArtEsKit.Enabled = False
                swArtControlDeSeries.Enabled = True
                capLongitud.Enabled = False
                swEtiquetable.Enabled = True
                txtSatUnidadCódigo.Enabled = True
                txtSatProductoCódigo.Enabled = True
                cmbArtMarca.Enabled = True
                cmbArtBloquearMovimientos.Enabled = True
                ' Each extra button below is enabled from the database action plus the absence of
                ' one AplicacionesEnum code in AccionesEspeciales, so listing a code there
                ' switches that button off.
                btnArtDescripción.Enabled = (DatabaseAcción = DatabaseAcciónEnum.Visualizar OrElse DatabaseAcción = DatabaseAcciónEnum.Agregar) AndAlso Not AccionesEspeciales.Contains(AplicacionesEnum.INVARTPRE.ToString())

                With panelEstado
                    ' The status panel is shown and flashes exactly when the description button is
                    ' enabled, tying the panel to that button.
                    .Visible = btnArtDescripción.Enabled
                End With
                If btnArtDescripción.Enabled Then
                    panelEstado.StartFlash(-1)
                End If

                btnAceptar.Enabled = Not AccionesEspeciales.Contains(AplicacionesEnum.INVARTKIT.ToString())
                ' Apply also needs the stock control switch on. The value read is the one already
                ' in the control, since this state does not reset it.
                btnAplicar.Enabled = (DatabaseAcción = DatabaseAcciónEnum.Visualizar OrElse DatabaseAcción = DatabaseAcciónEnum.Agregar) AndAlso swControlDeExistencias.Value AndAlso Not AccionesEspeciales.Contains(AplicacionesEnum.INVARTSUC.ToString())
                btnSeries.Enabled = (DatabaseAcción = DatabaseAcciónEnum.Visualizar OrElse DatabaseAcción = DatabaseAcciónEnum.Agregar) AndAlso Not AccionesEspeciales.Contains(AplicacionesEnum.INVARTDES.ToString())
                ' The stock checkbox and price types button need Agregar specifically; Visualizar
                ' alone is not enough, matching the visibility set in Forms_DatabaseAcciónChanged.
                chkArtExistencias.Enabled = DatabaseAcción = DatabaseAcciónEnum.Agregar AndAlso Not AccionesEspeciales.Contains(AplicacionesEnum.INVARTMAR.ToString())
                btnTiposDePrecio.Enabled = DatabaseAcción = DatabaseAcciónEnum.Agregar AndAlso Not AccionesEspeciales.Contains(AplicacionesEnum.INVARTPARESP.ToString())

                ' Here the description box is passed as the sender, while the other states pass
                ' the code box.
                txtArtCodigo_TextChanged(txtArtDescripcion, EventArgs.Empty)

                Modificado = False

            Case FormularioAcciónEnum.Buscar
                ' Leaves every control, the toolbar and Modificado as they were.
                Exit Sub
            Case FormularioAcciónEnum.VisualizarRegistro
                OnToolBarItemActionChange(False, True, False, False, False, False, False)

                txtArtCodigo.Enabled = False

                lblTitulo.Text = Nombres.TituloBaseDeDatos

                txtClasificacionCodigo.Enabled = False
                txtArtDescripcion.Enabled = False
                txtArtUnidadDeCompra.Enabled = False
                txtArtUnidadDeVenta.Enabled = False
                capFactorDeConversión.Enabled = False
                capCosto.Enabled = False
                cmbArtImpuestoDeCompra.Enabled = False
                cmbArtImpuestoDeVenta.Enabled = False
                swEsModificable.Enabled = False
                swControlDeExistencias.Enabled = False
                swArtEsKit.Enabled = False
                swArtControlDeSeries.Enabled = False
                capLongitud.Enabled = False
                swEtiquetable.Enabled = False
                txtSatUnidadCódigo.Enabled = False
                txtSatProductoCódigo.Enabled = False
                cmbArtMarca.Enabled = False
                cmbArtBloquearMovimientos.Enabled = False
                btnArtDescripción.Enabled = False

                with panelEstado
                    .Visible = False
                    .StopFlash()
                end with

                btnAceptar.Enabled = False
                btnAplicar.Enabled = False
                btnSeries.Enabled = False
                chkArtExistencias.Enabled = False
                btnTiposDePrecio.Enabled = False

                ' objRegistro and its Clasificación, SatUnidad and SatProducto members are read
                ' without null checks, so a record must be loaded before this state is entered.
                with objRegistro
                    txtArtCodigo.Text = .Código

                    txtClasificacionCodigo.Text = .Clasificación.Código
                    txtClasificacionCodigo.RegistroSeleccionado = .Clasificación

                    txtArtDescripcion.Text = .Nombre
                    txtArtUnidadDeCompra.Text = .UnidadDeCompra
                    txtArtUnidadDeVenta.Text = .UnidadDeVenta
                    capFactorDeConversión.Value = .FactorDeConversión
                    capCosto.Value = .Costo

                    ' Index 0 is selected first as the fallback, then the loop moves the selection
                    ' to the entry whose Código matches the record's tax code. Example: if the
                    ' third entry matches, i is 2 when the loop exits and SelectedIndex becomes 2;
                    ' with no match it stays 0.
                    If cmbArtImpuestoDeCompra.Items.Count > 0 Then
                        cmbArtImpuestoDeCompra.SelectedIndex = 0
                    End If

                    Dim i As Integer = 0
                    ' Each item is typed as Impuestos.Registro in the loop, so the combo must hold
                    ' only such records or the cast fails.
                    For Each itmRegistro As Impuestos.Registro In cmbArtImpuestoDeCompra.Items
                        If itmRegistro.Código = .ImpuestoDeCompra Then
                            cmbArtImpuestoDeCompra.SelectedIndex = i
                            Exit For
                        End If

                        i = i + 1
                    Next

                    If cmbArtImpuestoDeVenta.Items.Count > 0 Then
                        cmbArtImpuestoDeVenta.SelectedIndex = 0
                    End If

                    i = 0
                    For Each itmRegistro As Impuestos.Registro In cmbArtImpuestoDeVenta.Items
                        If itmRegistro.Código = .ImpuestoDeVenta Then
                            cmbArtImpuestoDeVenta.SelectedIndex = i
                            Exit For
                        End If

                        i = i + 1
                    Next

                    swEsModificable.Value = .EsModificable
                    swControlDeExistencias.Value = .ControlDeExistencias
                    swArtEsKit.Value = .EsKit
                    swArtControlDeSeries.Value = .ControlDeSeries
                    capLongitud.Value = .LongitudDeSeries
                    swEtiquetable.Value = .Etiquetable

                    txtSatUnidadCódigo.Text = .SatUnidad.Código
                    txtSatUnidadCódigo.RegistroSeleccionado = .SatUnidad

                    txtSatProductoCódigo.Text = .SatProducto.Código
                    txtSatProductoCódigo.RegistroSeleccionado = .SatProducto

                    cmbArtMarca.Text = .Marca

                    ' BloquearMovimientos is used directly as the list index and must lie within
                    ' the combo's item range.
                    cmbArtBloquearMovimientos.SelectedIndex = .BloquearMovimientos

                    strDescripción = .Descripción

                End With

                txtArtCodigo_TextChanged(txtArtCodigo, EventArgs.Empty)

                Modificado = False

            Case FormularioAcciónEnum.Modificar
                ' The first toolbar flag is True here, while every field except the code box stays
                ' locked.
                OnToolBarItemActionChange(True, True, False, False, False, False, False)

                txtArtCodigo.Enabled = True

                lblTitulo.Text = Nombres.TituloBaseDeDatos

                txtClasificacionCodigo.Enabled = False
                txtArtDescripcion.Enabled = False
                txtArtUnidadDeCompra.Enabled = False
                txtArtUnidadDeVenta.Enabled = False
                capFactorDeConversión.Enabled = False
                capCosto.Enabled = False
                cmbArtImpuestoDeCompra.Enabled = False
                cmbArtImpuestoDeVenta.Enabled = False
                swEsModificable.Enabled = False
                swControlDeExistencias.Enabled = False
                swArtEsKit.Enabled = False
                swArtControlDeSeries.Enabled = False
                capLongitud.Enabled = False
                swEtiquetable.Enabled = False
                txtSatUnidadCódigo.Enabled = False
                txtSatProductoCódigo.Enabled = False
                cmbArtMarca.Enabled = False
                cmbArtBloquearMovimientos.Enabled = False
                btnArtDescripción.Enabled = False

                with panelEstado
                    .StopFlash()
                    .Visible = False
                end with

                btnAceptar.Enabled = False
                btnAplicar.Enabled = False
                btnSeries.Enabled = False
                chkArtExistencias.Enabled = False
                btnTiposDePrecio.Enabled = False
                ' The options button is disabled only in this state; no other case touches it.
                ' This state also skips the handler call and does not reset Modificado.
                btnOpciones.Enabled = False
        End Select


    End Sub
    ''' <summary>
    ''' Runs on DatabaseActionChanged and adjusts the parts of the form that depend on the database
    ''' action rather than the form state.
    ''' </summary>
    Private Sub Forms_DatabaseAcciónChanged() handles Me.DatabaseActionChanged

        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Visualizar
                ' The icon is resized to 12 by 12 pixels and then recolored by ChangeColor with
                ' objColorEtiqueta. Visualizar uses the information icon, while Agregar and
                ' Visualizar_Registro use the label icon.
                txtArtCodigo.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(Funciones.Imágenes.Resize(My.Resources.Información_11, 12, 12), _
                                                                                       Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorEtiqueta, True)

                ' The stock checkbox and price types button appear only for Agregar; Visualizar
                ' hides them.
                chkArtExistencias.Visible = False
                btnTiposDePrecio.Visible = False
            Case DatabaseAcciónEnum.Agregar
                txtArtCodigo.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(Funciones.Imágenes.Resize(My.Resources.Etiquetar_11, 12, 12), _
                                                                                                Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorEtiqueta, True)

                chkArtExistencias.Visible = True
                btnTiposDePrecio.Visible = True
            ' Buscar changes nothing, so the icon and visibility from the previous action remain.
            Case DatabaseAcciónEnum.Buscar

            ' Visualizar_Registro sets only the icon, keeping the visibility set by the previous
            ' action.
            Case DatabaseAcciónEnum.Visualizar_Registro
                txtArtCodigo.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(Funciones.Imágenes.Resize(My.Resources.Etiquetar_11, 12, 12), _
                                                                                                Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorEtiqueta, True)

        End Select

    End Sub


    ''' <summary>
    ''' Handler attached to ToolBarItemActionChange; its body is empty, so the string argument is
    ''' ignored.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal e As String) Handles Me.ToolBarItemActionChange
    End Sub

End Class
End Namespace
