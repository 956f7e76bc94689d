' Handles the end of every background job on the purchase documents form and applies its outcome
' to the screen. Each job returns a BackgroundWorker.Argumentos in e.Result, which carries the
' operation kind, a success flag, a result and any exception. The Select Case then takes one
' branch per operation: initial load, save, delete, next folio, document lookup, supplier lookup
' and invoice lookup. These branches share form state with the rest of the class, namely
' objRegistro, FormularioAcción, Modificado, the cursor and the notification bar.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos
Imports ZenriTor.JALRINIX.Database.Módulos.Configuración
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos
Imports system.Threading.thread
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos.HelpClass
Imports ZenriTor.Core.Office
Imports ZenriTor.Core.FElectronica
Imports ZenriTor.JALRINIX.Database.Módulos.Compras

Namespace Formularios.Compras
    Partial Public Class Documentos
        Inherits CatalogForm

#Region "Propiedades"


#End Region

#Region "Funciones y Procedimientos"

#Region "Eventos BackGroundWorker"

        ''' <summary>
        ''' Runs on the UI thread once the worker finishes, so it is the only place where background
        ''' results reach the controls.
        ''' </summary>
        Private Sub WorkEnd(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

            ' The cast assumes the job always stores an Argumentos in Result; any other object
            ' here would throw before any branch runs.
            Dim arg As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)


            ' Only a successful job clears the modified flag, removes the progress indicator and
            ' unlocks the base controls. A failed job goes to the exception branch instead.
            If arg.OperaciónCorrecta Then

                Modificado = False
                ChangeProgresoControl()
                MyBase.DesbloquearControles(True)
                Select Case arg.Operación

                    Case BackgroundWorker.OperacionesEnum.CargandoInformación

                        ' With no branches to work in, the form cannot be used. It tells the user
                        ' no movements are authorised, sets the database action to None and closes
                        ' before any binding is done.
                        If Sucursales.Count = 0 Then
                            ChangeNotificación(Nothing)
                            Cursor = Cursors.Default
                            ShowSinMovimientosAutorizados(Me)
                            DatabaseAcción = CatalogForm.DatabaseAcciónEnum.None
                            Close()
                            Exit Sub

                        End If

                        ' The grid takes its duplicate and multiselect rules from the table
                        ' configuration loaded by this job.
                        tvwRegistros.PermitirDuplicados = Tabla.PermitirDuplicados
                        tvwRegistros.MultiSelect = Tabla.PermitirMultiselección

                        ' DisplayMember and ValueMember are set before DataSource, so the combo
                        ' shows branch names and returns branch codes from the moment it binds.
                        cmbSucursales.DisplayMember = Sucursales.iProp_SucursalNombre
                        cmbSucursales.ValueMember = Sucursales.iProp_SucursalCodigo
                        cmbSucursales.DataSource = Sucursales

                        ' AndAlso binds tighter than OrElse, so each permission is paired only
                        ' with its own action. For example, CanEdit with an Update request opens a
                        ' new entry, but CanEdit with an Insert request does not.
                        If CanAddNew AndAlso DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Insert OrElse
                            CanEdit AndAlso DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Update OrElse
                            CanDelete AndAlso DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Delete Then

                            ' The form starts a blank record in Modify mode and then resets
                            ' Modificado, because filling the blank record would otherwise mark
                            ' the form dirty.
                            AddNewRegistro()
                            FormularioAcción = CatalogForm.FormularioAcciónEnum.Modify
                            DesbloquearControles()
                            Modificado = False

                            cmbSucursales.Focus()

                        End If

                        ChangeNotificación(Nothing)
                        Cursor = Cursors.Default


                    ' No screen change is made when notifications finish loading.
                    Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                        'Nada por el momento

                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación


                        'Actualización de los costos en la ventana
                        For Each objNode In tvwRegistros.Nodes
                            ' Each grid node's Tag holds the article record, and it receives the
                            ' unit cost typed in that node's cost column.
                            With DirectCast(objNode.Tag, Database.Módulos.Inventarios.Artículos.Registro)
                                .UpdateCosto(tvwRegistros.GetColumnaValue(objNode, tctCostoUnitario))
                            End With
                        Next

                        'Actualización de los costos del artículo
                        For Each objRenglon As Renglones.Registro In objRegistro.Renglones
                            ' Every line of the saved document has the package costs of its
                            ' article recalculated by article code.
                            Database.Módulos.Inventarios.Artículos.Registro.RecalcularCostoPaquetes(NoFound, objRenglon.Artículo.Código)
                        Next

                        ' Prices are recalculated only when the global setting asks for it. The
                        ' mode Si_Costo_Cambia fires on any difference between the grid cost and
                        ' the article's Costo. The mode Si_Costo_Es_Superior fires only when the
                        ' grid cost is higher, so with a grid cost of 12 against a Costo of 10
                        ' both modes recalculate, and with 8 against 10 only the first does.
                        If VariablesGlobales.EstructuraGlobal.RecalcularPrecios Then
                            For Each objNode In tvwRegistros.Nodes
                                If VariablesGlobales.EstructuraGlobal.RecalcularPrecios = Enumeraciones.RecalcularPreciosEnum.Si_Costo_Cambia Then
                                    If tvwRegistros.GetColumnaValue(objNode, tctCostoUnitario) <> DirectCast(objNode.Tag, Database.Módulos.Inventarios.Artículos.Registro).Costo Then
                                        Database.Módulos.Inventarios.Artículos.Registro.RecalcularPrecios(tvwRegistros.GetColumnaValue(objNode, tncArticuloCodigo))
                                    End If
                                ElseIf VariablesGlobales.EstructuraGlobal.RecalcularPrecios = Enumeraciones.RecalcularPreciosEnum.Si_Costo_Es_Superior Then
                                    If tvwRegistros.GetColumnaValue(objNode, tctCostoUnitario) > DirectCast(objNode.Tag, Database.Módulos.Inventarios.Artículos.Registro).Costo Then
                                        Database.Módulos.Inventarios.Artículos.Registro.RecalcularPrecios(tvwRegistros.GetColumnaValue(objNode, tncArticuloCodigo))
                                    End If
                                End If
                            Next
                        End If


                        ' A report value of 0 means the document type prints nothing after saving.
                        If ctrComboTipo.SelectedItem.Reporte <> 0 Then
                            ' The notification bar shows the report message while the report query
                            ' is built.
                            ChangeNotificación(MensajeGenerandoReporte)
                            'Impresión del reporte


                            Dim param As New Parámetros
                            ' The filter joins branch, document type, supplier and folio so the
                            ' report covers only the document just saved. The folio is escaped
                            ' because it is the only free-text value in the string.
                            param.Where = tncSucursalCodigo & objRegistro.Sucursal.Código & " AND " & tntCodigo & objRegistro.Tipo.Código & " AND " & tncProveedorCodigo & objRegistro.Proveedor.Código & " AND " & tncFolio & MySqlHelper.EscapeString(objRegistro.Folio) & "'"
                            ' The report lines are grouped and ordered by the same code column.
                            param.GroupBy = tctCodigo
                            param.OrderBy = tctCodigo
                            Dim sql As String = Renglones.Registro.GetSentenciaSelectForReports(param)
                            ' The document type's report number is truncated with Int and started
                            ' with serial numbers included.
                            Módulos.Reportes.IniciaReporte(Int(ctrComboTipo.SelectedItem.Reporte), , Me, sql, , , , , New FiltrosReturn With {.IncluirNúmerosDeSerie = True})

                        End If

                        ' After saving, the form returns to idle and focus goes back to the folio
                        ' box, ready for the next document.
                        FormularioAcción = CatalogForm.FormularioAcciónEnum.None
                        DesbloquearControles()
                        ChangeNotificación(Nothing)
                        Cursor = Cursors.Default

                        txtFolio.Focus()


                    ' A delete ends the same way as a save, but with no cost updates and no
                    ' report.
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                        FormularioAcción = CatalogForm.FormularioAcciónEnum.None
                        DesbloquearControles()
                        ChangeNotificación(Nothing)
                        Cursor = Cursors.Default
                        txtFolio.Focus()

                    Case BackgroundWorker.OperacionesEnum.GetFolio
                        ' An empty result means no folio could be proposed, so the form falls back
                        ' to a first folio instead of leaving the box blank.
                        If arg.Resultado.ToString.Length > 0 Then
                            txtFolio.Text = arg.Resultado.ToString
                            txtFolio.Focus()
                            FormularioAcción = CatalogForm.FormularioAcciónEnum.New_
                            DesbloquearControles()
                            ChangeNotificación(Nothing)
                            Cursor = Cursors.Default
                            cmbTipos.Focus()

                        Else
                            ' The folio is zero-padded to the box's maximum length. With a
                            ' MaxLength of 6 this gives five zeros followed by 1, which is
                            ' "000001".
                            txtFolio.Text = New String("0", txtFolio.MaxLength - 1) & 1
                            txtFolio.Focus()
                            FormularioAcción = CatalogForm.FormularioAcciónEnum.New_
                            DesbloquearControles()
                            ChangeNotificación(Nothing)
                            Cursor = Cursors.Default
                            cmbTipos.Focus()
                        End If


                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        ' A document counts as found only when exactly one record comes back and
                        ' its folio equals the text still in the box. This ignores results for a
                        ' folio the user has since changed.
                        If arg.Resultado IsNot Nothing AndAlso arg.Resultado.Count = 1 AndAlso arg.Resultado(0).Folio = txtFolio.Text Then
                            'El registro existe
                            If arg.Resultado(0).Sucursal.Código = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código Then
                                ' A found document is loaded read-only in ShowProperties mode, but
                                ' only when it belongs to the current working branch.
                                objRegistro = arg.Resultado(0)
                                FormularioAcción = FormularioAcciónEnum.ShowProperties
                                DesbloquearControles()
                                tvwRegistros.Focus()
                            Else
                                ' Documents from other branches cannot be opened, so the user is
                                ' warned and the folio box is reset to NoFound.
                                Mensajes.Show(MensajeNoSePermiteConsultarIntegraciones_MultiSucursales, Me, MensajeTituloModificar,
                                              VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, ConstantMsg, True, Nothing, "")
                                txtFolio.Text = NoFound
                                txtFolio.Focus()
                            End If

                        Else
                            ' When no matching document exists, the selected branch code decides
                            ' the path. For codes 3 and 4 the typed folio is kept and a new
                            ' document is opened. For any other code the folio is reset to
                            ' NoFound.
                            If cmbSucursales.SelectedItem.Código = 3 OrElse cmbSucursales.SelectedItem.Código = 4 Then
                                'El registro existe(estaba oculto pero podemos modificarlo)
                                'Existe pero estaba oculto
                                txtFolio.Focus()
                                FormularioAcción = FormularioAcciónEnum.New_
                                DesbloquearControles()
                                ChangeNotificación(Nothing)
                                Cursor = Cursors.Default
                                cmbTipos.Focus()


                            Else
                                'No existe el registro
                                txtFolio.Text = NoFound
                                txtFolio.Focus()
                            End If
                        End If


                    Case BackgroundWorker.OperacionesEnum.GetProveedor
                        'La idea de esto es traer el solo el nombre del Proveedor
                        If txtProveedorCodigo.Text.Length > 0 Then
                            ' A supplier is accepted directly only when exactly one record comes
                            ' back and its code equals the typed text. Accepting it fires the same
                            ' selection handler as choosing it from the list.
                            If arg.Resultado IsNot Nothing AndAlso arg.Resultado.Count = 1 AndAlso arg.Resultado(0).Código = txtProveedorCodigo.Text Then
                                txtProveedorCodigo.RegistroSeleccionado = arg.Resultado(0)
                                OnValueSelected_SearchTextBoxes(txtProveedorCodigo, txtProveedorCodigo.RegistroSeleccionado)

                            Else

                                ' Otherwise the candidates are shown in a picker with a code
                                ' column 100 wide and a name column 300 wide.
                                txtProveedorCodigo.ShowControls(arg.Resultado, New String() {tncCodigo, tctNombre}, New Integer() {100, 300})

                            End If
                        Else


                            ' With an empty box, any returned list is offered for the user to
                            ' choose from.
                            If arg.Resultado IsNot Nothing Then
                                txtProveedorCodigo.ShowControls(arg.Resultado, New String() {tncCodigo, tctNombre}, New Integer() {100, 300})
                            End If
                        End If




                    Case BackgroundWorker.OperacionesEnum.GetFactura
                        'La idea de esta búsqueda es cargar el registro que concuerde con el FACTURA, independientemente del proveedor.


                        If txtFactura.Text.Length > 0 Then
                            ' The invoice lookup ignores the supplier and compares against the
                            ' trimmed text, so surrounding spaces still give a direct match.
                            If arg.Resultado IsNot Nothing AndAlso arg.Resultado.Count = 1 AndAlso arg.Resultado(0).Código = txtFactura.Text.Trim Then

                                txtFactura.RegistroSeleccionado = arg.Resultado(0)
                                OnValueSelected_SearchTextBoxes(txtFactura, txtFactura.RegistroSeleccionado)


                            Else
                                txtFactura.ShowControls(arg.Resultado, New String() {tncCodigo, tctNombre}, New Integer() {100, 300})

                            End If
                        Else
                            If arg.Resultado IsNot Nothing Then
                                txtFactura.ShowControls(arg.Resultado, New String() {tncCodigo, tctNombre}, New Integer() {100, 300})
                            End If
                        End If

                End Select
            Else

                ' A failure that carries no exception changes nothing on screen.
                If arg.HasExcepción Then


                    ' A MySqlException is reported with its details. Any other exception restores
                    ' the controls, cursor and notification and is reported with its message.
                    If TypeOf arg.Excepción Is MySqlException Then
                        ChangeNotificación(Nothing)
                        ChangeProgresoControl()
                        MyBase.DesbloquearControles(True)
                        Cursor = Cursors.Default
                        ShowErrorMessage(DirectCast(arg.Excepción, MySqlException), Me, MensajeErrorInesperado)

                    Else

                        ChangeNotificación(Nothing)
                        ChangeProgresoControl()
                        MyBase.DesbloquearControles(True)
                        Cursor = Cursors.Default
                        ShowErrorMessage(arg.Excepción, Me, MensajeErrorInesperado)

                    End If
                End If

            End If

            ' This check runs whether or not the job succeeded, so a CloseForm job always closes
            ' the form with no database action pending.
            If arg.Operación = BackgroundWorker.OperacionesEnum.CloseForm Then
                DatabaseAcción = CatalogForm.DatabaseAcciónEnum.None
                Close()
            End If

        End Sub
#End Region

#End Region

    End Class
End Namespace
