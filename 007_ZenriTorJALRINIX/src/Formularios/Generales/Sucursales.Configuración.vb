' Drives the branch catalog form: which fields and toolbar buttons are usable in each screen
' state, postal-code lookup, and choosing a record to edit or delete. ConfigurarFormulario maps
' each FormularioAcción value to field enablement, toolbar state and field contents. The
' code-selection handler calls it more than once in a row: it first loads the record into the
' controls, then switches state, so checks made while switching see the filled-in controls.
' Postal-code validation is split in two. The Validating handler locks the form, and every path of
' the Validated handler fills the address and unlocks it again. Deletion is handed to
' BackgroundWorker1.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Controles
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales
Imports ZenriTor.JALRINIX.Formularios.Especiales
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales


Namespace Formularios.Generales
Partial Public Class Sucursales
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm


#Region "Propiedades"

    ''' <summary>
    ''' Target colour passed to Imágenes.ChangeColor when the code field's button icon is recoloured
    ''' in ActualizarImagenBotónCódigo.
    ''' </summary>
    Private objColor As Object

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Applies the current FormularioAcción to the screen. It sets the toolbar through the
    ''' seven-flag Toolbar overload and turns each field on or off. In the Ninguna and
    ''' VisualizarEliminar states it also writes the field contents. Every branch ends by calling
    ''' ctrCódigo_Enter and setting Modificado to False, so switching state never leaves the form
    ''' marked as changed.
    ''' </summary>
    Private Sub ConfigurarFormulario()
        Select Case Me.FormularioAcción
            ' Empty state: only Close stays enabled, the current record is dropped and every field
            ' is blanked, with the postal code set to 0 rather than to text.
            Case FormularioAcciónEnum.Ninguna
                Toolbar(False, True, False, False, False, False, False)
                Me.objRegistro = Nothing
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False
                Me.ctrCalle.Enabled = False
                Me.ctrNumeroExterior.Enabled = False
                Me.ctrNumeroInterior.Enabled = False
                Me.ctrCódigoPostal.Enabled = False
                Me.ctrColonia.Enabled = False
                Me.ctrCiudad.Enabled = False
                Me.ctrMunicipio.Enabled = False
                Me.ctrEstado.Enabled = False
                Me.ctrPais.Enabled = False
                Me.ctrTelefono1.Enabled = False
                Me.ctrTelefono2.Enabled = False
                Me.ctrCliente.Enabled = False
                Me.ctrCódigo.Text = Cadena.Vacia
                Me.ctrNombre.Text = Cadena.Vacia
                Me.ctrCalle.Text = Cadena.Vacia
                Me.ctrNumeroExterior.Text = Cadena.Vacia
                Me.ctrNumeroInterior.Text = Cadena.Vacia
                Me.ctrCódigoPostal.Value = 0
                Me.ctrColonia.Text = Cadena.Vacia
                Me.ctrCiudad.Text = Cadena.Vacia
                Me.ctrMunicipio.Text = Cadena.Vacia
                Me.ctrEstado.Text = Cadena.Vacia
                Me.ctrPais.Text = Cadena.Vacia
                Me.ctrTelefono1.Text = Cadena.Vacia
                Me.ctrTelefono2.Text = Cadena.Vacia
                Me.ctrCliente.Text = Cadena.Vacia
                Me.ctrCódigo_Enter(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
            ' Browsing state: only the code field accepts input. New, Edit and Delete follow the
            ' permission properties. Search is enabled only when the database action is Siguiente
            ' or Buscar, so Anterior leaves it off.
            Case FormularioAcciónEnum.Navegar
                Toolbar(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Siguiente OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Buscar), False)
                Me.ctrCódigo.Enabled = True
                Me.ctrNombre.Enabled = False
                Me.ctrCalle.Enabled = False
                Me.ctrNumeroExterior.Enabled = False
                Me.ctrNumeroInterior.Enabled = False
                Me.ctrCódigoPostal.Enabled = False
                Me.ctrColonia.Enabled = False
                Me.ctrCiudad.Enabled = False
                Me.ctrMunicipio.Enabled = False
                Me.ctrEstado.Enabled = False
                Me.ctrPais.Enabled = False
                Me.ctrTelefono1.Enabled = False
                Me.ctrTelefono2.Enabled = False
                Me.ctrCliente.Enabled = False
                Me.ctrCódigo_Enter(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
            ' Edit state: Save is enabled only if saving is permitted and the name has at least
            ' one non-blank character. Because the name is read when this branch runs, a record
            ' must already be loaded into ctrNombre for Save to come on.
            Case FormularioAcciónEnum.AgregarEditar
                Toolbar(Me.CanSave AndAlso Me.ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = True
                ' Address fields stay locked for the branch whose code equals
                ' SucursalDeTrabajoInicial; its address is taken from Licencia.Sucursal in the
                ' VisualizarEliminar branch instead of being typed.
                Me.ctrCalle.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrNumeroExterior.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrNumeroInterior.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrCódigoPostal.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrColonia.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrCiudad.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrMunicipio.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrEstado.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrPais.Enabled = Me.ctrCódigo.Text <> SucursalDeTrabajoInicial
                Me.ctrTelefono1.Enabled = True
                Me.ctrTelefono2.Enabled = True
                ' The client field can only be enabled if it is shown, so a hidden field stays
                ' disabled.
                Me.ctrCliente.Enabled = Me.ctrCliente.Visible
                ' Unlike the other branches, this passes ctrNombre as the sender.
                Me.ctrCódigo_Enter(Me.ctrNombre, EventArgs.Empty)
                Me.Modificado = False
            ' View/delete state: all fields are locked and the current record in objRegistro is
            ' copied into them. objRegistro must be set before this branch runs.
            Case FormularioAcciónEnum.VisualizarEliminar
                Toolbar(False, True, False, False, False, False, False)
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False
                Me.ctrCalle.Enabled = False
                Me.ctrNumeroExterior.Enabled = False
                Me.ctrNumeroInterior.Enabled = False
                Me.ctrCódigoPostal.Enabled = False
                Me.ctrColonia.Enabled = False
                Me.ctrCiudad.Enabled = False
                Me.ctrMunicipio.Enabled = False
                Me.ctrEstado.Enabled = False
                Me.ctrPais.Enabled = False
                Me.ctrTelefono1.Enabled = False
                Me.ctrTelefono2.Enabled = False
                Me.ctrCliente.Enabled = False
                With Me.objRegistro
                    ' For the initial working branch, the record's address is overwritten from the
                    ' licence's branch address before display. This changes the record object
                    ' itself, not only the screen.
                    If .Código = SucursalDeTrabajoInicial Then
                        .Domicilio.Calle = Licencia.Sucursal.Domicilio.Calle
                        .Domicilio.NúmeroExterior = Licencia.Sucursal.Domicilio.NúmeroExterior
                        .Domicilio.NúmeroInterior = Licencia.Sucursal.Domicilio.NúmeroInterior
                        .Domicilio.Colonia = Licencia.Sucursal.Domicilio.Colonia
                        .Domicilio.CódigoPostal = Licencia.Sucursal.Domicilio.CódigoPostal
                        .Domicilio.Ciudad = Licencia.Sucursal.Domicilio.Ciudad
                        .Domicilio.Municipio = Licencia.Sucursal.Domicilio.Municipio
                        .Domicilio.Estado = Licencia.Sucursal.Domicilio.Estado
                        .Domicilio.País = Licencia.Sucursal.Domicilio.País
                    End If
                    Me.ctrCódigo.Text = .Código
                    Me.ctrNombre.Text = .Nombre
                    Me.ctrCalle.Text = .Domicilio.Calle
                    Me.ctrNumeroExterior.Text = .Domicilio.NúmeroExterior
                    Me.ctrNumeroInterior.Text = .Domicilio.NúmeroInterior
                    ' A postal code that IsNumeric rejects, for example "C.P.", is shown as 0
                    ' instead of raising a conversion error. Verificado is then set so the loaded
                    ' value is treated as already checked.
                    Me.ctrCódigoPostal.Value = IIf(IsNumeric(.Domicilio.CódigoPostal), .Domicilio.CódigoPostal, 0)
                    Me.ctrCódigoPostal.Verificado = True
                    Me.ctrColonia.Text = .Domicilio.Colonia
                    Me.ctrCiudad.Text = .Domicilio.Ciudad
                    Me.ctrMunicipio.Text = .Domicilio.Municipio
                    Me.ctrEstado.Text = .Domicilio.Estado
                    Me.ctrPais.Text = .Domicilio.País
                    Me.ctrTelefono1.Text = .Teléfono1
                    Me.ctrTelefono2.Text = .Teléfono2
                    Me.ctrCliente.Text = .ClienteParaAplicaciones
                End With
                Me.ctrCódigo_Enter(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Runs whenever the database action changes and picks the code button's icon. The bitmap is
    ''' shrunk to 12×12, and ChangeColor is called with transparent black, opaque white and
    ''' objColor.
    ''' </summary>
    Private Sub ActualizarImagenBotónCódigo() Handles Me.DatabaseActionChanged
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Anterior
                Me.ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Anterior_Inactive, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColor, True)
            Case DatabaseAcciónEnum.Siguiente
                Me.ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Siguiente_Inactive, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColor, True)
            Case DatabaseAcciónEnum.Buscar
                ' Buscar reuses the Siguiente bitmap, so the two actions show the same icon.
                Me.ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Siguiente_Inactive, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColor, True)
        End Select
    End Sub

    ''' <summary>
    ''' A call to Toolbar with one String argument binds to this overload and changes nothing on the
    ''' toolbar.
    ''' </summary>
    Private Sub Toolbar(ByVal Msg As String)
        'Implementado para no llevar a cabo la accion
    End Sub

    ''' <summary>
    ''' Every flag defaults to True, so Toolbar() with no arguments enables every visible item.
    ''' </summary>
    Private Sub Toolbar(Optional ByVal Save As Boolean = True, Optional ByVal Close As Boolean = True, Optional ByVal [New] As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True, Optional ByVal Search As Boolean = True, Optional ByVal Print As Boolean = True)
        Me.ctrToolItemSave.Enabled = Save
        ' The separate Save and Close controls follow their toolbar items, so the two always
        ' match.
        Me.ctrSave.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = Close
        Me.ctrClose.Enabled = Me.ctrToolItemClose.Enabled
        ' New, Edit, Delete, Search and Print are enabled only when both visible and requested, so
        ' a hidden item can never end up enabled.
        Me.ctrToolItemNew.Enabled = Me.ctrToolItemNew.Visible AndAlso [New]
        Me.ctrToolItemEdit.Enabled = Me.ctrToolItemEdit.Visible AndAlso Edit
        Me.ctrToolItemDelete.Enabled = Me.ctrToolItemDelete.Visible AndAlso Delete
        Me.ctrToolItemSearch.Enabled = Me.ctrToolItemSearch.Visible AndAlso Search
        Me.ctrToolItemPrint.Enabled = Me.ctrToolItemPrint.Visible AndAlso Print
    End Sub

    ''' <summary>
    ''' The postal-code button only shows a message; it does no lookup itself.
    ''' </summary>
    Private Sub ctrCódigoPostal_ButtonCustomClick(ByVal sender As Object)
        Mensajes.ShowClaveLadaNoLocalizada(Me)
    End Sub

    ''' <summary>
    ''' Restarts the postal-code control's validation whenever its enabled state changes, for
    ''' example on every ConfigurarFormulario switch.
    ''' </summary>
    Private Sub ctrCódigoPostal_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.ctrCódigoPostal.IniciaValidación()
    End Sub

    ''' <summary>
    ''' Locks the form and shows a progress and searching notice before the lookup. Refresh forces a
    ''' repaint so the notice appears while the lookup runs. The matching unlock happens in the
    ''' Validated handler.
    ''' </summary>
    Private Sub ctrCódigoPostal_Validating(ByVal sender As Object)
        Me.BloquearControles()
        Me.ChangeProgresoControl()
        Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Chooses what to do from how many colonias the lookup returned: exactly one, several, or
    ''' none. Every branch clears the progress indicator, unlocks the controls and moves focus, so
    ''' the lock set in Validating is always released.
    ''' </summary>
    Private Sub ctrCódigoPostal_Validated(ByVal sender As Object)
        ' One match: colonia, city, municipality and state are copied from that row in upper case,
        ' the country comes from ConfigPais, and focus moves on to the first phone.
        If Me.ctrCódigoPostal.Colonias.Rows.Count = 1 Then
            Me.ctrColonia.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigColonia).ToString.ToUpper
            Me.ctrCiudad.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigCiudad).ToString.ToUpper
            Me.ctrMunicipio.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigMunicipio).ToString.ToUpper
            Me.ctrEstado.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigEstado).ToString.ToUpper
            Me.ctrPais.Text = Especiales.CodigoPostalSepomex.ConfigPais
            Me.ChangeNotificación(Constantes.MensajeRegistroModificado)
            Me.ChangeProgresoControl(False)
            Me.DesbloquearControles()
            Me.ctrTelefono1.Focus()
        ElseIf Me.ctrCódigoPostal.Colonias.Rows.Count > 1 Then
            Me.ctrCiudad.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigCiudad).ToString.ToUpper
            Me.ctrMunicipio.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigMunicipio).ToString.ToUpper
            Me.ctrEstado.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigEstado).ToString.ToUpper
            Me.ctrPais.Text = Especiales.CodigoPostalSepomex.ConfigPais
            Me.ChangeNotificación(Constantes.MensajeEsperandoSelecciónColonia)
            Dim objListadoColonias As New SeleccionarColonia
            ' Fills the dialog from the rows returned by Select, ordered by the ConfigCódigoPostal
            ' sort expression, with each colonia name upper-cased.
            For Each Colonia As DataRow In Me.ctrCódigoPostal.Colonias.Select(Cadena.Vacia, ConfigCódigoPostal)
                objListadoColonias.CargarColonia(Colonia(Especiales.CodigoPostalSepomex.ConfigColonia).ToString.ToUpper)
            Next
            Me.ctrColonia.Text = Cadena.Vacia
            ' Only a Yes result copies the chosen colonia. Any other result leaves ctrColonia as
            ' it was cleared just above.
            If objListadoColonias.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
                Me.ctrColonia.Text = objListadoColonias._Colonia
            End If
            objListadoColonias.Dispose()
            objListadoColonias = Nothing
            ' If no colonia was chosen, the postal code is reset to 0 and focus returns to it, so
            ' a code without a colonia is not kept.
            If Me.ctrColonia.Text = Cadena.Vacia Then
                Me.ctrCódigoPostal.Value = 0
                Me.ChangeNotificación(Constantes.MensajeRegistroModificado)
                Me.ChangeProgresoControl(False)
                Me.DesbloquearControles()
                Me.ctrCódigoPostal.Focus()
                Exit Sub
            End If
            Me.ChangeNotificación(Constantes.MensajeRegistroModificado)
            Me.ChangeProgresoControl(False)
            Me.DesbloquearControles()
            Me.ctrTelefono1.Focus()
        Else
            Me.Cursor = Cursors.Default
            If Mensajes.ShowCódigoPostalNoLocalizado().Resultado = Windows.Forms.DialogResult.No Then
                Me.ctrCódigoPostal.Value = 0
                Me.ChangeNotificación(Constantes.MensajeRegistroModificado)
                Me.ChangeProgresoControl(False)
                Me.DesbloquearControles()
                Me.ctrCódigoPostal.Focus()
                Exit Sub
            End If
            Me.ChangeNotificación(Constantes.MensajeRegistroModificado)
            Me.ChangeProgresoControl(False)
            Me.DesbloquearControles()
            Me.ctrColonia.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shows the waiting-for-selection notice.
    ''' </summary>
    Private Sub MostrarNotificaciónInicial(ByVal sender As Object)
        Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Receives the record chosen in the code field; e is stored as objRegistro. Nothing means no
    ''' record was chosen: the form stays in its state, and focus returns to the code field if that
    ''' field is enabled.
    ''' </summary>
    Private Sub ctrCódigo_RegistroSeleccionado(ByVal sender As Object, ByVal e As Object)
        Me.objRegistro = e
        If Me.objRegistro Is Nothing Then
            Me.ChangeNotificación(Constantes.MensajeRegistroModificado)
            If Me.ctrCódigo.Enabled Then Me.ctrCódigo.Focus()
            Exit Sub
        End If
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Siguiente
                ' Siguiente opens the record for editing. It is displayed first so that ctrCódigo
                ' and ctrNombre hold its values. The edit state then checks them to decide whether
                ' the address is locked and whether Save is enabled.
                Me.FormularioAcción = FormularioAcciónEnum.VisualizarEliminar
                Me.ConfigurarFormulario()
                Me.objRegistro = e
                Me.FormularioAcción = FormularioAcciónEnum.AgregarEditar
                Me.ConfigurarFormulario()
                Me.ctrNombre.Focus()
            ' Buscar is the delete path: the record is shown read-only before the confirmation
            ' prompts.
            Case DatabaseAcciónEnum.Buscar
                Me.FormularioAcción = FormularioAcciónEnum.VisualizarEliminar
                Me.ConfigurarFormulario()
                Me.objRegistro = e
                ' The branch currently being worked in cannot be deleted. The selection is cleared
                ' and the form passes through Ninguna, which blanks the fields, and then Navegar,
                ' which reopens the code field.
                If Me.objRegistro.Código = EstructuraGlobal.SucursalDeTrabajo.Código Then
                    Mensajes.ShowImposibleEliminarRegistro(Me.objRegistro, Me)
                    Me.ctrCódigo.RegistroSeleccionado = Nothing
                    Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                    Me.ConfigurarFormulario()
                    Me.FormularioAcción = FormularioAcciónEnum.Navegar
                    Me.ConfigurarFormulario()
                    Me.ctrCódigo.Focus()
                    Exit Sub
                End If
                ' On confirmation the form is locked and deletion runs on BackgroundWorker1 with
                ' the EliminandoInformación operation.
                If Mensajes.ShowEliminarRegistro(Me.objRegistro, Me).Resultado = Windows.Forms.DialogResult.Yes Then
                    Me.BloquearControles()
                    Me.ChangeProgresoControl()
                    Me.ChangeNotificación(Constantes.MensajeEliminandoInformación)
                    Me.Refresh()
                    Dim objArgumentos As New BackgroundWorker.Argumentos
                    objArgumentos.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación
                    ' If the worker is already busy, nothing is started and the form stays locked.
                    If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync(objArgumentos)
                Else
                    ' Declining the deletion resets the form the same way as the refusal above.
                    Me.ctrCódigo.RegistroSeleccionado = Nothing
                    Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                    Me.ConfigurarFormulario()
                    Me.FormularioAcción = FormularioAcciónEnum.Navegar
                    Me.ConfigurarFormulario()
                    Me.ctrCódigo.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clicking the code field's button forwards the click to the control's own
    ''' PerformButtonCustomClick.
    ''' </summary>
    Private Sub ctrCódigo_ButtonCustomClick(ByVal sender As Object)
        Me.ctrCódigo.PerformButtonCustomClick()
    End Sub

#End Region

End Class
End Namespace
