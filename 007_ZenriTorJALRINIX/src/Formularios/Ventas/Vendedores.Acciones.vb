' Drives the salesperson catalog form by enabling, clearing and filling its employee, address,
' phone, branch and password controls according to the form state (FormularioAcción) and the
' database mode (DatabaseAcción). Callers set FormularioAcción and then call ChangeEstado, which
' reads the shared objRegistro. A record chosen by search reaches objRegistro through
' _FormularioAcciónModelChanged. Accepting with a code in hand starts BackgroundWorker1 instead.
' The postal-code handlers lock the UI while a lookup runs, then fill the address from the
' control's Colonias table and unlock it again.
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Namespace Formularios.Ventas
Partial Public Class Vendedores
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Button tint used when recoloring the code box's button icon. It is held as Object and
    ''' unboxed to Color each time ChangeImagenBotónCódigo runs.
    ''' </summary>
    Private ColorBotón As Object

#Region "Métodos generador"
    ''' <summary>
    ''' Applies the current FormularioAcción. Inicio disables and clears everything and leaves only
    ''' Close active. ListadoDeRegistros enables only the code box. Edición unlocks the detail
    ''' fields. EditandoRegistro makes all fields read-only and copies objRegistro into them, so
    ''' objRegistro must be non-null for that state. Any other state leaves the form untouched.
    ''' </summary>
    Private Sub ChangeEstado()
        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.Inicio
                ChangeAcción(False, True, False, False, False, False, False)
                ' Inicio is the only state that drops the current record, so later states start
                ' without one.
                Me.objRegistro = Nothing
                ctrTextBoxEmpleadoCódigo.Enabled = False
                ctrTextBoxEmpleadoNombre.Enabled = False
                ctrTextBoxDomicilioCalle.Enabled = False
                ctrTextBoxDomicilioNúmeroExterior.Enabled = False
                ctrTextBoxDomicilioNúmeroInterior.Enabled = False
                ctrIntInputDomicilioCódigoPostal.Enabled = False
                ctrTextBoxDomicilioColonia.Enabled = False
                ctrTextBoxDomicilioCiudad.Enabled = False
                ctrTextBoxDomicilioMunicipio.Enabled = False
                ctrTextBoxDomicilioEstado.Enabled = False
                ctrTextBoxDomicilioPaís.Enabled = False
                ctrMaskTextBoxAdvTeléfono1.Enabled = False
                ctrMaskTextBoxAdvTeléfono2.Enabled = False
                ctrTextBoxSucursal.Enabled = False
                ctrTextBoxContraseña.Enabled = False
                ctrTextBoxEmpleadoCódigo.Text = ""
                ctrTextBoxEmpleadoNombre.Text = ""
                ctrTextBoxDomicilioCalle.Text = ""
                ctrTextBoxDomicilioNúmeroExterior.Text = ""
                ctrTextBoxDomicilioNúmeroInterior.Text = ""
                ' The postal-code input is numeric, so 0 is its blank value rather than an empty
                ' string.
                ctrIntInputDomicilioCódigoPostal.Value = 0
                ctrTextBoxDomicilioColonia.Text = ""
                ctrTextBoxDomicilioCiudad.Text = ""
                ctrTextBoxDomicilioMunicipio.Text = ""
                ctrTextBoxDomicilioEstado.Text = ""
                ctrTextBoxDomicilioPaís.Text = ""
                ctrMaskTextBoxAdvTeléfono1.Text = ""
                ctrMaskTextBoxAdvTeléfono2.Text = ""
                ctrTextBoxSucursal.Text = ""
                ctrTextBoxContraseña.Text = ""
                ' Runs the text-changed handler directly so its logic sees the values just set,
                ' not only text the user types.
                ctrTextBox_TextChanged(ctrTextBoxEmpleadoCódigo, EventArgs.Empty)
                ' Clearing or loading fields by code is not a user edit, so the dirty flag is
                ' reset after the controls change.
                Me.Modificado = False
            Case FormularioAcciónEnum.ListadoDeRegistros
                ' Search is offered only in Edición or Eliminación mode, and only when CanSearch
                ' allows it. Add, edit and delete follow their permission flags.
                ChangeAcción(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Edición OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Eliminación), False)
                ctrTextBoxEmpleadoCódigo.Enabled = True
                ctrTextBoxEmpleadoNombre.Enabled = False
                ctrTextBoxDomicilioCalle.Enabled = False
                ctrTextBoxDomicilioNúmeroExterior.Enabled = False
                ctrTextBoxDomicilioNúmeroInterior.Enabled = False
                ctrIntInputDomicilioCódigoPostal.Enabled = False
                ctrTextBoxDomicilioColonia.Enabled = False
                ctrTextBoxDomicilioCiudad.Enabled = False
                ctrTextBoxDomicilioMunicipio.Enabled = False
                ctrTextBoxDomicilioEstado.Enabled = False
                ctrTextBoxDomicilioPaís.Enabled = False
                ctrMaskTextBoxAdvTeléfono1.Enabled = False
                ctrMaskTextBoxAdvTeléfono2.Enabled = False
                ctrTextBoxSucursal.Enabled = False
                ctrTextBoxContraseña.Enabled = False
                ctrTextBox_TextChanged(ctrTextBoxEmpleadoCódigo, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.Edición
                ' Save needs both permission and a name that is non-blank after trimming. A name
                ' of "   " trims to length 0, so Save and Accept stay disabled.
                ChangeAcción(Me.CanSave AndAlso ctrTextBoxEmpleadoNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                ctrTextBoxEmpleadoCódigo.Enabled = False
                ctrTextBoxEmpleadoNombre.Enabled = True
                ctrTextBoxDomicilioCalle.Enabled = True
                ctrTextBoxDomicilioNúmeroExterior.Enabled = True
                ctrTextBoxDomicilioNúmeroInterior.Enabled = True
                ctrIntInputDomicilioCódigoPostal.Enabled = True
                ctrTextBoxDomicilioColonia.Enabled = True
                ctrTextBoxDomicilioCiudad.Enabled = True
                ctrTextBoxDomicilioMunicipio.Enabled = True
                ctrTextBoxDomicilioEstado.Enabled = True
                ctrTextBoxDomicilioPaís.Enabled = True
                ctrMaskTextBoxAdvTeléfono1.Enabled = True
                ctrMaskTextBoxAdvTeléfono2.Enabled = True
                ' The branch and password boxes become editable only when visible, so hidden
                ' fields can never be enabled.
                ctrTextBoxSucursal.Enabled = ctrTextBoxSucursal.Visible
                ctrTextBoxContraseña.Enabled = ctrTextBoxContraseña.Visible
                ctrTextBox_TextChanged(ctrTextBoxEmpleadoNombre, EventArgs.Empty)
                Me.Modificado = False
            ' Only this state copies objRegistro into the controls. Callers therefore pass through
            ' it before switching to Edición.
            Case FormularioAcciónEnum.EditandoRegistro
                ChangeAcción(False, True, False, False, False, False, False)
                ctrTextBoxEmpleadoCódigo.Enabled = False
                ctrTextBoxEmpleadoNombre.Enabled = False
                ctrTextBoxDomicilioCalle.Enabled = False
                ctrTextBoxDomicilioNúmeroExterior.Enabled = False
                ctrTextBoxDomicilioNúmeroInterior.Enabled = False
                ctrIntInputDomicilioCódigoPostal.Enabled = False
                ctrTextBoxDomicilioColonia.Enabled = False
                ctrTextBoxDomicilioCiudad.Enabled = False
                ctrTextBoxDomicilioMunicipio.Enabled = False
                ctrTextBoxDomicilioEstado.Enabled = False
                ctrTextBoxDomicilioPaís.Enabled = False
                ctrMaskTextBoxAdvTeléfono1.Enabled = False
                ctrMaskTextBoxAdvTeléfono2.Enabled = False
                ctrTextBoxSucursal.Enabled = False
                ctrTextBoxContraseña.Enabled = False
                With Me.objRegistro
                    ctrTextBoxEmpleadoCódigo.Text = .Código
                    ctrTextBoxEmpleadoNombre.Text = .Nombre
                    ctrTextBoxDomicilioCalle.Text = .Domicilio.Calle
                    ctrTextBoxDomicilioNúmeroExterior.Text = .Domicilio.NúmeroExterior
                    ctrTextBoxDomicilioNúmeroInterior.Text = .Domicilio.NúmeroInterior
                    ' IsNumeric decides whether the stored postal code can be used. For example,
                    ' "45010" becomes 45010, while "", Nothing or a non-numeric text becomes 0.
                    ctrIntInputDomicilioCódigoPostal.Value = CInt(IIf(IsNumeric(.Domicilio.CódigoPostal), .Domicilio.CódigoPostal, 0))
                    ctrIntInputDomicilioCódigoPostal.Verificado = True
                    ctrTextBoxDomicilioColonia.Text = .Domicilio.Colonia
                    ctrTextBoxDomicilioCiudad.Text = .Domicilio.Ciudad
                    ctrTextBoxDomicilioMunicipio.Text = .Domicilio.Municipio
                    ctrTextBoxDomicilioEstado.Text = .Domicilio.Estado
                    ctrTextBoxDomicilioPaís.Text = .Domicilio.País
                    ctrMaskTextBoxAdvTeléfono1.Text = .Teléfono1
                    ctrMaskTextBoxAdvTeléfono2.Text = .Teléfono2
                    ctrTextBoxSucursal.Text = .SucursalParaAplicaciones
                    ' The password is stored encrypted and shown here after DescifrarAscii, using
                    ' the global CadenaDeSeguridad string.
                    ctrTextBoxContraseña.Text = ZenriTor.Core.Funciones.Seguridad.DescifrarAscii(.ContraseñaParaAplicaciones, VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad)
                End With
                ' Reapplies text-changed logic after loading, then marks the freshly loaded form
                ' as unmodified.
                ctrTextBox_TextChanged(ctrTextBoxEmpleadoCódigo, EventArgs.Empty)
                Me.Modificado = False
        End Select
    End Sub
    ''' <summary>
    ''' Picks the code button's icon from DatabaseAcción. Nuevo shows the add image, while Edición
    ''' and Eliminación show the search image. Each icon is resized to 12x12 and recolored with
    ''' ColorBotón. Any other mode keeps the current image.
    ''' </summary>
    Private Sub ChangeImagenBotónCódigo()
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Nuevo
                ctrTextBoxEmpleadoCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(CType(My.Resources.Agregar, Image), 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotón, Color), True)
            Case DatabaseAcciónEnum.Edición
                ctrTextBoxEmpleadoCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(CType(My.Resources.Buscar, Image), 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotón, Color), True)
            Case DatabaseAcciónEnum.Eliminación
                ctrTextBoxEmpleadoCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(CType(My.Resources.Buscar, Image), 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotón, Color), True)
        End Select
    End Sub
    Private Sub ChangeEstado(ByVal mensaje As String)
    End Sub
    ''' <summary>
    ''' Every parameter defaults to True, so callers pass all seven positionally. Accept mirrors
    ''' Save and Cancel mirrors Close. A hidden toolbar item is always disabled, whatever its
    ''' argument.
    ''' </summary>
    Private Sub ChangeAcción(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Agregar As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        ctrButtonAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        ctrButtonCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Agregar)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub

    Private Sub CirculoDeProgreso_info_verificado(ByVal sender As Object)
        ' Reports the missing area code through the shared message helper, with this form as
        ' owner.
        Mensajes.ShowClaveLadaNoLocalizada(Me, 0)
    End Sub

    Private Sub ctrIntInputDomicilioCódigoPostal_EnterKeyPressed(sender As Object, e As EventArgs)
        ' Enter in the postal-code box starts the control's own validation instead of waiting for
        ' focus to leave.
        ctrIntInputDomicilioCódigoPostal.IniciaValidación()
    End Sub
    ''' <summary>
    ''' Locks the form and shows a busy indicator while a postal-code lookup runs. Refresh repaints
    ''' at once so the lock is visible before the lookup proceeds.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork_BuscandoDatosEnlaces(ByVal sender As Object)
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Handles the result of a postal-code lookup by the row count of Colonias: one row, several
    ''' rows, or none. Every branch ends by restoring the ready message, stopping the progress
    ''' indicator and unlocking the controls, which undoes
    ''' BackgroundWorker_DoWork_BuscandoDatosEnlaces.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork_BuscandoDatosEnlaces_Verificado(ByVal sender As Object)
        If ctrIntInputDomicilioCódigoPostal.Colonias.Rows.Count = 1 Then
            'Si solo se encontro una Colonia que localiza el código postal 
            ctrTextBoxDomicilioColonia.Text = ctrIntInputDomicilioCódigoPostal.Colonias.Rows(0)(NombreColumnasGen.Colonia).ToString.ToUpper
            ctrTextBoxDomicilioCiudad.Text = ctrIntInputDomicilioCódigoPostal.Colonias.Rows(0)(NombreColumnasGen.Ciudad).ToString.ToUpper
            ctrTextBoxDomicilioMunicipio.Text = ctrIntInputDomicilioCódigoPostal.Colonias.Rows(0)(NombreColumnasGen.Municipio).ToString.ToUpper
            ctrTextBoxDomicilioEstado.Text = ctrIntInputDomicilioCódigoPostal.Colonias.Rows(0)(NombreColumnasGen.Estado).ToString.ToUpper
            ' The country box gets the form's País value, not a value from the lookup table.
            ctrTextBoxDomicilioPaís.Text = País
            Me.ChangeNotificación(EstadoListo)
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            ' With a single match the address is complete, so focus skips ahead to the first
            ' phone.
            ctrMaskTextBoxAdvTeléfono1.Focus()
        ElseIf ctrIntInputDomicilioCódigoPostal.Colonias.Rows.Count > 1 Then
            'Si se encontro variós colonias que localize el código postal
            ctrTextBoxDomicilioCiudad.Text = ctrIntInputDomicilioCódigoPostal.Colonias.Rows(0)(NombreColumnasGen.Ciudad).ToString.ToUpper
            ' With several matches, city, municipality and state are read from the first row only.
            ' The colonia is left for the user to pick.
            ctrTextBoxDomicilioMunicipio.Text = ctrIntInputDomicilioCódigoPostal.Colonias.Rows(0)(NombreColumnasGen.Municipio).ToString.ToUpper
            ctrTextBoxDomicilioEstado.Text = ctrIntInputDomicilioCódigoPostal.Colonias.Rows(0)(NombreColumnasGen.Estado).ToString.ToUpper
            ctrTextBoxDomicilioPaís.Text = País
            Me.ChangeNotificación(Constantes.MensajeEsperandoSelecciónColonia)
            Dim frmSeleccionarColonia As New Especiales.SeleccionarColonia
            ' An empty filter selects every row, sorted by colonia ascending. For example, rows
            ' "Centro" and "Americana" are listed as AMERICANA, then CENTRO.
            Dim Colonias() As DataRow = ctrIntInputDomicilioCódigoPostal.Colonias.Select("", NombreColumnasGen.Colonia & " ASC")
            For Each Fila As DataRow In Colonias
                frmSeleccionarColonia.CargarColonia(Fila(NombreColumnasGen.Colonia).ToString.ToUpper)
            Next
            ' The box is cleared before the dialog, so any result other than Yes leaves it empty
            ' and triggers the reset below.
            ctrTextBoxDomicilioColonia.Text = ""
            If frmSeleccionarColonia.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
                ctrTextBoxDomicilioColonia.Text = frmSeleccionarColonia._Colonia
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly here.
            frmSeleccionarColonia.Dispose()
            frmSeleccionarColonia = Nothing
            ' If the selection dialog is cancelled, the colonia box stays empty, so the postal
            ' code is reset to 0 and focus sent back to it.
            If ctrTextBoxDomicilioColonia.Text = "" Then
                ctrIntInputDomicilioCódigoPostal.Value = 0
                Me.ChangeNotificación(EstadoListo)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                ctrIntInputDomicilioCódigoPostal.Focus()
            Else
                Me.ChangeNotificación(EstadoListo)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                ctrMaskTextBoxAdvTeléfono1.Focus()
            End If
        Else
            ' The wait cursor is reset before the question is shown.
            Me.Cursor = Cursors.Default
            ' No discards the postal code and returns focus to it. Any other answer keeps the code
            ' and sends the user to the colonia box to type it by hand.
            If Mensajes.ShowCódigoPostalNoLocalizado(Nothing, 0).Resultado = Windows.Forms.DialogResult.No Then
                ctrIntInputDomicilioCódigoPostal.Value = 0
                Me.ChangeNotificación(EstadoListo)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                ctrIntInputDomicilioCódigoPostal.Focus()
            Else
                Me.ChangeNotificación(EstadoListo)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                ctrTextBoxDomicilioColonia.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only updates the status text to say the form is waiting for a selection.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork_BuscandoDatos(ByVal sender As Object)
        Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub
#End Region

#Region "Acciones jerarquicas de Formulario"

    ''' <summary>
    ''' When the code box is the default element, its custom button is clicked on the user's behalf,
    ''' so the default action is a search or new-code request.
    ''' </summary>
    Private Sub _FormularioAcciónSetDefaultElement(ByVal sender As Object)
        If sender Is ctrTextBoxEmpleadoCódigo Then
            ctrTextBoxEmpleadoCódigo.PerformButtonCustomClick()
        End If
    End Sub

    Private Sub ctrButtonAceptar_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is resolved late-bound: a disabled sender does nothing.
        If Not sender.Enabled Then Exit Sub

        ' Outside Nuevo mode, a blank code (after trimming) opens the employee search dialog
        ' instead of the worker. A chosen record goes through _FormularioAcciónModelChanged, and a
        ' cancelled search does nothing more.
        If Me.DatabaseAcción <> DatabaseAcciónEnum.Nuevo AndAlso ctrTextBoxEmpleadoCódigo.Text.Trim.Length = 0 Then
            objRegistro = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.VENVEN, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.INICIAL, "Empleado", 0, "", False), ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores.Registro)
            If Not objRegistro Is Nothing Then
                ctrTextBoxEmpleadoCódigo.RegistroSeleccionado = objRegistro
                _FormularioAcciónModelChanged(ctrTextBoxEmpleadoCódigo, ctrTextBoxEmpleadoCódigo.RegistroSeleccionado)
                Exit Sub
            End If
        Else
            ' The form is locked before deciding whether a worker operation applies.
            Me.BloquearControles(True)
            Me.ChangeProgresoControl(True, True)
            Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Me.Refresh()

            ' Stays Nothing unless the sender is the code box, and in that case no background
            ' operation starts.
            Dim objThreadParameter As Clases.BackgroundWorker.Argumentos = Nothing

            If sender Is ctrTextBoxEmpleadoCódigo Then
                ' The length check here does not trim. In Nuevo mode, "" requests the next folio,
                ' while "15" requests record 15. In Edición, "15" also requests that record.
                If Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo AndAlso ctrTextBoxEmpleadoCódigo.Text.Length = 0 Then
                    objThreadParameter = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                Else
                    objThreadParameter = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                End If
            End If

            ' A request is dropped if BackgroundWorker1 is still busy, since it runs one operation
            ' at a time.
            If objThreadParameter IsNot Nothing AndAlso Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync(objThreadParameter)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the branch search. A chosen branch's code goes into the branch box and focus moves to
    ''' the password. The cursor and status are restored whether or not a branch was picked.
    ''' </summary>
    Private Sub ctrButtonBuscarSucursal_Click(sender As Object, e As EventArgs)
        Dim objRegistroSeleccionado As ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro

        Me.Cursor = Cursors.WaitCursor
        Me.ChangeNotificación(Constantes.MensajeEsperando)
        objRegistroSeleccionado = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.GENSUC, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.INICIAL, "Sucursal", 0, "", False), ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro)

        If Not objRegistroSeleccionado Is Nothing Then
            ctrTextBoxSucursal.Text = objRegistroSeleccionado.Código
            ctrTextBoxContraseña.Focus()
        End If

        Me.ChangeNotificación(EstadoListo)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Receives the record picked for the code box. Nothing resets the status and refocuses the
    ''' code box if it is enabled. Otherwise the record is handled by DatabaseAcción. Eliminación
    ''' asks for confirmation before deleting. Edición opens the record for editing. Other modes
    ''' keep objRegistro without changing the form.
    ''' </summary>
    Private Sub _FormularioAcciónModelChanged(ByVal sender As Object, ByVal e As Object)
        Dim objThreadParameter As Clases.BackgroundWorker.Argumentos
        If sender Is ctrTextBoxEmpleadoCódigo Then
            objRegistro = CType(e, ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores.Registro)
            If objRegistro Is Nothing Then
                Me.ChangeNotificación(EstadoListo)
                If ctrTextBoxEmpleadoCódigo.Enabled Then ctrTextBoxEmpleadoCódigo.Focus()
            Else
                Select Case Me.DatabaseAcción
                    Case DatabaseAcciónEnum.Eliminación
                        ' The record is loaded read-only first, so the user sees what the delete
                        ' confirmation refers to.
                        Me.FormularioAcción = FormularioAcciónEnum.EditandoRegistro
                        ChangeEstado()
                        objRegistro = CType(e, ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores.Registro)
                        If Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = Windows.Forms.DialogResult.Yes Then
                            Me.BloquearControles(True)
                            Me.ChangeProgresoControl(True, True)
                            Me.ChangeNotificación(Constantes.MensajeEliminandoInformación)
                            Me.Refresh()
                            ' The delete runs on BackgroundWorker1 with the controls still locked.
                            objThreadParameter = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}
                            If Not BackgroundWorker1.IsBusy Then
                                BackgroundWorker1.RunWorkerAsync(objThreadParameter)
                            End If
                        Else
                            ' On refusal the selection is dropped and the form is reset. Inicio
                            ' clears the fields and objRegistro, then ListadoDeRegistros
                            ' re-enables the code box. Reversing the two calls would leave the
                            ' deleted record's data on screen.
                            ctrTextBoxEmpleadoCódigo.RegistroSeleccionado = Nothing
                            Me.FormularioAcción = FormularioAcciónEnum.Inicio
                            ChangeEstado()
                            Me.FormularioAcción = FormularioAcciónEnum.ListadoDeRegistros
                            ChangeEstado()
                            ctrTextBoxEmpleadoCódigo.Focus()
                        End If
                    Case DatabaseAcciónEnum.Edición
                        ' Passing through EditandoRegistro fills the controls from the record.
                        ' Edición then unlocks them and recomputes Save from the loaded name.
                        Me.FormularioAcción = FormularioAcciónEnum.EditandoRegistro
                        ChangeEstado()
                        objRegistro = CType(e, ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores.Registro)
                        Me.FormularioAcción = FormularioAcciónEnum.Edición
                        ChangeEstado()
                        ctrTextBoxEmpleadoNombre.Focus()
                End Select
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
