' Sets up the sales document form's controls from the current FormularioAcción value, with one
' branch per mode. Add, Search, Edit and Delete each clear the loaded record and every header,
' pricing and detail field. Each of those four then enables only its starting control: none for
' Add, the client combo for Search, the folio box for Edit and the client code box for Delete. Ver
' unlocks the header fields once a client is selected, and Salir resets the pricing fields and
' replays the detail tree's change handler. Detalle fills everything from objRegistro, including
' rows, totals and a flashing status caption, and Delete may prompt for a salesperson before
' falling back into Search.
Imports System.Drawing
Imports System.Windows.Forms

Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.Editors

Imports ZenriTor.Core
Imports ZenriTor.Core.Directory.Windows
Imports ZenriTor.Core.Database.Data




Namespace Formularios.Ventas

    Partial Public Class Documentos
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Métodos "

        ''' <summary>
        ''' Callers set FormularioAcción first, and the branch taken decides what each control shows
        ''' and whether it is enabled. Every branch except Salir ends with Modificado = False, so
        ''' the state it has just shown does not count as an unsaved edit.
        ''' </summary>
        Private Sub MostrarEstatusForma()

            '// Checar la acción del Formulario

            Select Case FormularioAcción

                ' Add mode leaves every header control disabled, the client combo included. It is
                ' also the only reset branch that makes the status bar area visible.
                Case FormularioAcciónEnum.Añadir

                    ' The reset branches and Ver pass the same flag pattern to FrmDetalle. Only
                    ' Detalle passes CanDelete in the fifth position.
                    FrmDetalle(False, True, False, False, False, False, False)
                    ' objRegistro is cleared before MostrarObjRegistro(Nothing), so no previously
                    ' loaded document stays attached to the blank form.
                    Me.objRegistro = Nothing
                    MostrarObjRegistro(Nothing)
                    Me.ctrStatusBarArea1.Text = Base.GetMessage("CLIEMPTY")
                    Me.ctrStatusBarArea1.Visible = True
                    ' RecalcLayout follows the text change so the status bar re-lays out around
                    ' the new message.
                    Me.ctrStatusBar.RecalcLayout()
                    Me.ctrComboBoxClient.Enabled = False
                    Me.ctrTextBoxFolio.Enabled = False
                    Me.ctrTextBoxClientCode.Enabled = False
                    Me.ctrTextBoxBusiness.Enabled = False
                    Me.ctrSpecialDateTimeFecha.Enabled = False
                    Me.ctrSpecialValueDescuentoPorcentual.Enabled = False
                    Me.ctrTextBoxListaPrecio.Enabled = False
                    Me.ctrTextBoxCategoria.Enabled = False
                    Me.ctrSpecialValueDescuentoDocumento.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.Enabled = False
                    ' Text fields get the CAPTIONEMPTY message and lookup selections are dropped,
                    ' which is the value that comparisons such as the salesperson code and
                    ' reference folio checks treat as empty.
                    Me.ctrTextBoxFolio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxClientCode.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxClientCode.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxBusiness.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialDateTimeFecha.Value = Now
                    ' In every reset branch and in Salir, the percent discount goes back to 1.0
                    ' and the document discount to 0.0.
                    Me.ctrSpecialValueDescuentoPorcentual.Value = 1.0
                    Me.ctrTextBoxListaPrecio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxListaPrecio.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxCategoria.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxCategoria.Tag = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialValueDescuentoDocumento.Value = 0.0
                    ' Clearing the nodes removes rows left from a previously shown document.
                    ' CanDeleteWithSuprim is set back to True because Detalle turns it off.
                    Me.ctrAdvTreeDetalleDocumento.Nodes.Clear()
                    Me.ctrButtonAgregarRenglon.Enabled = False
                    Me.ctrButtonQuitarUnRenglon.Enabled = False
                    Me.ctrToolItemDelete.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.CanDeleteWithSuprim = True
                    ' Detalle is the branch that shows and starts this label flashing, so each
                    ' reset stops the flash and hides the label.
                    Me.ctrSuperLabelStatusDocumento.StopFlash()
                    Me.ctrSuperLabelStatusDocumento.Visible = False
                    Modificado = False
                    ' MostrarPermisos runs after all the enable settings above, so whatever it
                    ' sets overrides them.
                    MostrarPermisos()

                ' Search mode does the same reset as Add but enables the client combo as the
                ' starting control.
                Case FormularioAcciónEnum.Buscar

                    FrmDetalle(False, True, False, False, False, False, False)
                    Me.objRegistro = Nothing
                    MostrarObjRegistro(Nothing)
                    Me.ctrStatusBarArea1.Text = Base.GetMessage("CLIEMPTY")
                    Me.ctrStatusBar.RecalcLayout()
                    Me.ctrComboBoxClient.Enabled = True
                    Me.ctrTextBoxFolio.Enabled = False
                    Me.ctrTextBoxClientCode.Enabled = False
                    Me.ctrTextBoxBusiness.Enabled = False
                    Me.ctrSpecialDateTimeFecha.Enabled = False
                    Me.ctrSpecialValueDescuentoPorcentual.Enabled = False
                    Me.ctrTextBoxListaPrecio.Enabled = False
                    Me.ctrTextBoxCategoria.Enabled = False
                    Me.ctrSpecialValueDescuentoDocumento.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.Enabled = False
                    Me.ctrTextBoxFolio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxClientCode.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxClientCode.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxBusiness.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialDateTimeFecha.Value = Now
                    Me.ctrSpecialValueDescuentoPorcentual.Value = 1.0
                    Me.ctrTextBoxListaPrecio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxListaPrecio.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxCategoria.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxCategoria.Tag = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialValueDescuentoDocumento.Value = 0.0
                    Me.ctrAdvTreeDetalleDocumento.Nodes.Clear()
                    Me.ctrButtonAgregarRenglon.Enabled = False
                    Me.ctrButtonQuitarUnRenglon.Enabled = False
                    Me.ctrToolItemDelete.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.CanDeleteWithSuprim = True
                    Me.ctrSuperLabelStatusDocumento.StopFlash()
                    Me.ctrSuperLabelStatusDocumento.Visible = False
                    FormularioAcción = FormularioAcciónEnum.Buscar
                    Modificado = False

                    MostrarPermisos()

                ' Edit mode does the same reset but enables the folio box for entry.
                Case FormularioAcciónEnum.Editar

                    FrmDetalle(False, True, False, False, False, False, False)
                    Me.objRegistro = Nothing
                    MostrarObjRegistro(Nothing)
                    Me.ctrStatusBarArea1.Text = Base.GetMessage("CLIEMPTY")
                    Me.ctrStatusBar.RecalcLayout()
                    Me.ctrComboBoxClient.Enabled = False
                    Me.ctrTextBoxFolio.Enabled = True
                    Me.ctrTextBoxClientCode.Enabled = False
                    Me.ctrTextBoxBusiness.Enabled = False
                    Me.ctrSpecialDateTimeFecha.Enabled = False
                    Me.ctrSpecialValueDescuentoPorcentual.Enabled = False
                    Me.ctrTextBoxListaPrecio.Enabled = False
                    Me.ctrTextBoxCategoria.Enabled = False
                    Me.ctrSpecialValueDescuentoDocumento.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.Enabled = False
                    Me.ctrTextBoxFolio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxClientCode.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxClientCode.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxBusiness.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialDateTimeFecha.Value = Now
                    Me.ctrSpecialValueDescuentoPorcentual.Value = 1.0
                    Me.ctrTextBoxListaPrecio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxListaPrecio.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxCategoria.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxCategoria.Tag = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialValueDescuentoDocumento.Value = 0.0
                    Me.ctrAdvTreeDetalleDocumento.Nodes.Clear()
                    Me.ctrButtonAgregarRenglon.Enabled = False
                    Me.ctrButtonQuitarUnRenglon.Enabled = False
                    Me.ctrToolItemDelete.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.CanDeleteWithSuprim = True
                    Me.ctrSuperLabelStatusDocumento.StopFlash()
                    Me.ctrSuperLabelStatusDocumento.Visible = False
                    FormularioAcción = FormularioAcciónEnum.Editar
                    ' The form's Activated handler is invoked directly, with the folio box as
                    ' sender and empty event args, instead of waiting for the form event to fire.
                    Me_Activated(Me.ctrTextBoxFolio, EventArgs.Empty)
                    Modificado = False

                    MostrarPermisos()

                ' Delete mode resets with the client code box enabled. It can then ask for a
                ' salesperson before continuing.
                Case FormularioAcciónEnum.Eliminar

                    FrmDetalle(False, True, False, False, False, False, False)
                    Me.objRegistro = Nothing
                    MostrarObjRegistro(Nothing)
                    Me.ctrStatusBarArea1.Text = Base.GetMessage("CLIEMPTY")
                    Me.ctrStatusBar.RecalcLayout()
                    Me.ctrComboBoxClient.Enabled = False
                    Me.ctrTextBoxFolio.Enabled = False
                    Me.ctrTextBoxClientCode.Enabled = True
                    Me.ctrTextBoxBusiness.Enabled = False
                    Me.ctrSpecialDateTimeFecha.Enabled = False
                    Me.ctrSpecialValueDescuentoPorcentual.Enabled = False
                    Me.ctrTextBoxListaPrecio.Enabled = False
                    Me.ctrTextBoxCategoria.Enabled = False
                    Me.ctrSpecialValueDescuentoDocumento.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.Enabled = False
                    Me.ctrTextBoxFolio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxClientCode.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxClientCode.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxBusiness.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialDateTimeFecha.Value = Now
                    Me.ctrSpecialValueDescuentoPorcentual.Value = 1.0
                    Me.ctrTextBoxListaPrecio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxListaPrecio.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxCategoria.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxCategoria.Tag = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialValueDescuentoDocumento.Value = 0.0
                    Me.ctrAdvTreeDetalleDocumento.Nodes.Clear()
                    Me.ctrButtonAgregarRenglon.Enabled = False
                    Me.ctrButtonQuitarUnRenglon.Enabled = False
                    Me.ctrToolItemDelete.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.CanDeleteWithSuprim = True
                    Me.ctrSuperLabelStatusDocumento.StopFlash()
                    Me.ctrSuperLabelStatusDocumento.Visible = False
                    FormularioAcción = FormularioAcciónEnum.Eliminar
                    Me_Activated(Me.ctrTextBoxFolio, EventArgs.Empty)
                    Modificado = False

                    MostrarPermisos()

                    ' Only when the configuration requires a salesperson does a modal
                    ' SolicitarRegistro dialog, set to the VENVEN application, ask for one.
                    If Configuraciones.SolicitarVendedor Then
                        Dim frm As New Formularios.Especiales.SolicitarRegistro
                        frm.Parámetros = Parámetros
                        frm.HelpId = Me.HelpId
                        frm.Acción = JALRINIX.Módulos.Aplicaciones.AplicacionesEnum.VENVEN
                        ' Only a Yes result acts on the choice. The dialog's objRegistro is cast
                        ' to a Vendedores record, Clonar is called on it with the current Vendedor
                        ' reference, and that reference is passed to MostrarObjRegistro. Any other
                        ' result leaves Vendedor untouched.
                        If frm.ShowDialog(ParentForm) = DialogResult.Yes Then
                            Dim m = CType(frm.objRegistro, JALRINIX.Database.Módulos.Ventas.Vendedores.Registro)
                            Dim VendedorSeleccionado As JALRINIX.Database.Módulos.Ventas.Vendedores.Registro = Vendedor
                            m.Clonar(VendedorSeleccionado)
                            MostrarObjRegistro(VendedorSeleccionado)
                        End If
                        ' The dialog is disposed whether or not it was accepted.
                        frm.Dispose()
                        frm = Nothing

                        ' With no salesperson, or one whose code equals CAPTIONEMPTY, the mode
                        ' switches to Buscar and this method calls itself. That runs the Search
                        ' branch, which resets the form again and does not recurse further, and
                        ' focus then moves to the client combo.
                        If Vendedor Is Nothing OrElse Vendedor.Código = Base.GetMessage("CAPTIONEMPTY") Then
                            Me.FormularioAcción = FormularioAcciónEnum.Buscar
                            MostrarEstatusForma()
                            Me.ctrComboBoxClient.Focus()
                        Else
                            ' Otherwise the status bar shows the salesperson's name between the
                            ' CLISEARCH and CLIRB messages, the same format Detalle uses.
                            Me.ctrStatusBarArea1.Text = Base.GetMessage("CLISEARCH") & Vendedor.Nombre & Base.GetMessage("CLIRB")
                            Me.ctrStatusBar.RecalcLayout()
                        End If
                    End If

                ' Ver mode expects the client code box to already hold a selected record, because
                ' its Código and NombreFiscal are read without a Nothing check. The business text
                ' is built as code, OPEN message, fiscal name, CLOSE message. Detalle builds it
                ' from fiscal name and RFC instead.
                Case FormularioAcciónEnum.Ver

                    FrmDetalle(False, True, False, False, False, False, False)
                    Me.ctrTextBoxBusiness.Text = Me.ctrTextBoxClientCode.RegistroSeleccionado.Código & Base.GetMessage("OPEN") & Me.ctrTextBoxClientCode.RegistroSeleccionado.NombreFiscal & Base.GetMessage("CLOSE")
                    Me.ctrComboBoxClient.Enabled = False
                    Me.ctrTextBoxFolio.Enabled = False
                    Me.ctrTextBoxClientCode.Enabled = False
                    Me.ctrTextBoxBusiness.Enabled = False
                    ' Only the date, percent discount, price list and detail tree are enabled
                    ' here. The document discount and both row buttons stay disabled.
                    Me.ctrSpecialDateTimeFecha.Enabled = True
                    Me.ctrSpecialValueDescuentoPorcentual.Enabled = True
                    Me.ctrTextBoxListaPrecio.Enabled = True
                    Me.ctrSpecialValueDescuentoDocumento.Enabled = False
                    Me.ctrAdvTreeDetalleDocumento.Enabled = True
                    Me.ctrButtonAgregarRenglon.Enabled = False
                    Me.ctrButtonQuitarUnRenglon.Enabled = False
                    FormularioAcción = FormularioAcciónEnum.Ver
                    Me_Activated(Me.ctrTextBoxFolio, EventArgs.Empty)
                    Modificado = False

                ' Salir does not touch objRegistro, the header or Modificado. It only resets and
                ' re-enables the pricing fields.
                Case FormularioAcciónEnum.Salir

                    Me.ctrSpecialValueDescuentoPorcentual.Value = 1.0
                    Me.ctrTextBoxListaPrecio.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxListaPrecio.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxCategoria.Text = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrTextBoxCategoria.Tag = Base.GetMessage("CAPTIONEMPTY")
                    Me.ctrSpecialValueDescuentoDocumento.Value = 0.0
                    Me.ctrSpecialValueDescuentoPorcentual.Enabled = True
                    Me.ctrTextBoxListaPrecio.Enabled = True
                    Me.ctrSpecialValueDescuentoDocumento.Enabled = False
                    ' The tree's Changed handler is called directly, so its logic runs on the
                    ' current rows against the reset pricing values just as if the tree had
                    ' changed.
                    ctrAdvTreeDetalleDocumento_Changed(Me.ctrAdvTreeDetalleDocumento, EventArgs.Empty)

                ' Detalle mode reads Folio, Cliente and Fecha through With objRegistro with no
                ' Nothing checks. It therefore expects a loaded record with a client.
                Case FormularioAcciónEnum.Detalle

                    ' This is the only FrmDetalle call that passes CanDelete rather than False in
                    ' the fifth position.
                    FrmDetalle(False, True, False, False, CanDelete, False, False)

                    Me.ctrTextBoxFolio.Enabled = False

                    With objRegistro

                        Me.ctrTextBoxFolio.Text = .Folio
                        Me.ctrTextBoxClientCode.Text = .Cliente.Código
                        Me.ctrTextBoxBusiness.Text = .Cliente.NombreFiscal & Base.GetMessage("OPEN") & .Cliente.RFC & Base.GetMessage("CLOSE")
                        Me.ctrSpecialDateTimeFecha.Value = .Fecha

                        ' The salesperson appears only when one is present and its code is not
                        ' CAPTIONEMPTY, the same test the Delete branch applies.
                        If .Vendedor IsNot Nothing AndAlso .Vendedor.Código <> Base.GetMessage("CAPTIONEMPTY") Then
                            Me.ctrStatusBarArea1.Text = Base.GetMessage("CLISEARCH") & .Vendedor.Nombre & Base.GetMessage("CLIRB")
                        Else
                            Me.ctrStatusBarArea1.Text = Base.GetMessage("CLIEMPTY")
                        End If
                        Me.ctrStatusBar.RecalcLayout()

                        ' Rows are appended in stored order as twelve column values, and this
                        ' order must match the tree's column layout. Each new node becomes
                        ' selected in turn, so after the loop the last row is selected until the
                        ' check below changes it.
                        For Each Detalle In .Renglones

                            Me.ctrAdvTreeDetalleDocumento.SelectedNode = Me.ctrAdvTreeDetalleDocumento.AddNewRow(New Object() _
                                                                    {Detalle.Cantidad, _
                                                                     Detalle.Unidad, _
                                                                     Detalle.Artículo.Código, _
                                                                     Detalle.Descripción, _
                                                                     Detalle.SubTotalUnitario, _
                                                                     Detalle.ImpuestoUnitario, _
                                                                     Detalle.SubTotalTotal, _
                                                                     Detalle.Descuento, _
                                                                     Detalle.ImpuestoTotal, _
                                                                     Detalle.ISRRetenido, _
                                                                     Detalle.IVARetenido, _
                                                                     Detalle.Total})
                        Next Detalle

                        ' This guard covers documents with no rows, where Nodes.Item(0) would
                        ' fail. Otherwise the first row becomes the selection, replacing the last
                        ' one chosen in the loop.
                        If Me.ctrAdvTreeDetalleDocumento.Nodes.Count > 0 Then
                            Me.ctrAdvTreeDetalleDocumento.SelectedNode = Me.ctrAdvTreeDetalleDocumento.Nodes.Item(0)
                        End If


                        ' Rows of a stored document cannot be removed with the Supr key while it
                        ' is shown. Every reset branch turns this back on.
                        Me.ctrAdvTreeDetalleDocumento.CanDeleteWithSuprim = False
                        Me.ctrAdvTreeDetalleDocumento.Enabled = True
                        ' The general totals come straight from the record's stored values,
                        ' converted to Double for the value controls, rather than being summed
                        ' from the tree rows.
                        Me.ctrTextBoxSubTotalGeneral.Value = Convert.ToDouble(.SubTotal)
                        Me.ctrTextBoxDescuentoGeneral.Value = Convert.ToDouble(.Descuento)
                        Me.ctrTextBoxImpuestoGeneral.Value = Convert.ToDouble(.Impuesto)
                        Me.ctrTextBoxRetIsrGeneral.Value = Convert.ToDouble(.ISRRetenido)
                        Me.ctrTextBoxRetIvaGeneral.Value = Convert.ToDouble(.IVARetenido)
                        Me.ctrTextBoxTotalGeneral.Value = Convert.ToDouble(.Total)

                        ' Estatus starts as CAPTIONEMPTY, so a status matching none of the five
                        ' constants leaves that message as the caption.
                        Dim Estatus As String = Base.GetMessage("CAPTIONEMPTY")
                        Select Case .Estatus

                            Case JALRINIX.Módulos.Constantes.EstatusActivo
                                Estatus = Base.GetMessage("EstatusActivo")
                            Case JALRINIX.Módulos.Constantes.EstatusCancelado
                                Estatus = Base.GetMessage("EstatusCancelado")
                            Case JALRINIX.Módulos.Constantes.EstatusPedido
                                Estatus = Base.GetMessage("EstatusPedido")
                            Case JALRINIX.Módulos.Constantes.EstatusRemisionado
                                Estatus = Base.GetMessage("EstatusRemisionado")
                            Case JALRINIX.Módulos.Constantes.EstatusFacturado
                                Estatus = Base.GetMessage("EstatusFacturado")

                        End Select

                        ' When the record has a reference folio, it is appended between the
                        ' TOPAREN and CLOSE messages. For example, a facturado document with a
                        ' reference folio shows the facturado message followed by that folio.
                        If .ReferenciaFolio <> Base.GetMessage("CAPTIONEMPTY") Then
                            Estatus = Estatus & Base.GetMessage("TOPAREN") & .ReferenciaFolio & Base.GetMessage("CLOSE")
                        End If

                        Me.ctrSuperLabelStatusDocumento.Text = Estatus
                        Me.ctrSuperLabelStatusDocumento.Visible = True
                        ' The label stays visible and flashing until a reset branch calls
                        ' StopFlash.
                        Me.ctrSuperLabelStatusDocumento.StartFlash(-1)
                        ' Delete needs both the CanDelete permission and a status other than
                        ' cancelled. A cancelled document viewed with CanDelete True still has
                        ' Delete disabled.
                        Me.ctrToolItemDelete.Enabled = CanDelete AndAlso .Estatus <> JALRINIX.Módulos.Constantes.EstatusCancelado

                    End With

                    Modificado = False

            End Select

        End Sub

#End Region

    End Class

End Namespace
