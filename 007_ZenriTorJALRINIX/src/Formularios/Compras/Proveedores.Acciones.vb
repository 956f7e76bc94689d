' Drives the supplier catalog form's editing states. One handler, keyed on the form action,
' enables or disables every input, fills the fields from default records or from objRegistro, and
' sets the toolbar through OptimizadoToolbar. A second handler swaps the image on the code box's
' custom button whenever the database action changes. The postal-code box ntxCP runs a lookup: the
' start handler locks the controls and shows progress, and the end handler fills the address
' fields from the returned rows, asks the user to pick a colony when there are several, and in
' every branch unlocks the controls and moves focus.
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones

Namespace Formularios.Compras

    Partial Class Proveedores
        Inherits Global.ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Variables privadas"

        ''' <summary>
        ''' Default rubro. On Inicio it is copied into txtRubro only when it is not Nothing and its
        ''' Código equals ObtenerCódigoBanco(). Otherwise txtRubro stays empty with no selected
        ''' record.
        ''' </summary>
        Private RubroPorOmisión As Global.ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro
        ''' <summary>
        ''' Default tipo. On Inicio it is copied into txtTipo only when its Código equals
        ''' ObtenerCódigoTipo().
        ''' </summary>
        Private TipoPorOmisión As Global.ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Registro
        ''' <summary>
        ''' Default giro. On Inicio it is copied into txtGiro only when its Código equals the value
        ''' returned by ObtenerCódigoTipo().
        ''' </summary>
        Private GiroPorOmisión As Global.ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Registro
        ''' <summary>
        ''' Comments for the current supplier, held outside any control. They are cleared on Inicio
        ''' and loaded from objRegistro.Comentarios on DatosCargados.
        ''' </summary>
        Private ComentariosProveedor As String
        ''' <summary>
        ''' Passed as the final color argument to Imágenes.ChangeColor each time the code-box button
        ''' image is rebuilt.
        ''' </summary>
        Private ColorBotón As Object
        ''' <summary>
        ''' Reset to empty on Inicio.
        ''' </summary>
        Private CorreoAviso As String

        ''' <summary>
        ''' Current supplier record. Inicio sets it to Nothing. DatosCargados dereferences it
        ''' together with its Rubro, Domicilio, Tipo and Giro, so all of these must be set before
        ''' that state is raised, or a NullReferenceException follows.
        ''' </summary>
        Public Overridable Property objRegistro As Global.ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro

#End Region

#Region "Métodos privados"

        ''' <summary>
        ''' Runs on each ToolBarItemActionChange. Every branch ends with Modificado = False, so the
        ''' programmatic field changes made here are not counted as user edits.
        ''' </summary>
        Private Sub Formulario_ToolBarItemActionChange() Handles Me.ToolBarItemActionChange

            ' Inicio locks and clears everything. Navegando unlocks only the code box. Guardando
            ' and CapturandoInformación do the reverse: the code box is locked and the data fields
            ' are unlocked. DatosCargados locks everything and fills the fields from objRegistro.
            Select Case FormularioAcción
                Case FormularioAcciónEnum.Inicio
                    ' Arguments are in the order Guardar, Cerrar, Nuevo, Editar, Eliminar, Buscar,
                    ' Imprimir, so only Close stays enabled here.
                    OptimizadoToolbar(False, True, False, False, False, False, False)
                    objRegistro = Nothing
                    CorreoAviso = ObtenerCadenaVacía()
                    txtCódigo.Enabled = False
                    txtRubro.Enabled = False
                    txtNombreFiscal.Enabled = False
                    txtNombreComercial.Enabled = False
                    txtCalle.Enabled = False
                    txtNumExte.Enabled = False
                    txtNumInte.Enabled = False
                    ntxCP.Enabled = False
                    txtColonia.Enabled = False
                    txtCiudad.Enabled = False
                    txtMunicipio.Enabled = False
                    txtEstado.Enabled = False
                    txtPais.Enabled = False
                    mtxTel1.Enabled = False
                    mtxTel2.Enabled = False
                    txtRFC.Enabled = False
                    ntxDC.Enabled = False
                    txtTipo.Enabled = False
                    txtGiro.Enabled = False
                    btnAvisos.Enabled = False
                    btnComentarios.Enabled = False
                    txtCódigo.Text = ObtenerCadenaVacía()
                    txtRubro.Text = ObtenerCadenaVacía()
                    txtRubro.RegistroSeleccionado = Nothing
                    ' Example: a default rubro whose Código differs from ObtenerCódigoBanco() is
                    ' ignored, and the field stays blank.
                    If RubroPorOmisión IsNot Nothing AndAlso RubroPorOmisión.Código = ObtenerCódigoBanco() Then
                        txtRubro.Text = RubroPorOmisión.Código
                        txtRubro.RegistroSeleccionado = RubroPorOmisión
                    End If
                    txtNombreFiscal.Text = ObtenerCadenaVacía()
                    txtNombreComercial.Text = ObtenerCadenaVacía()
                    txtCalle.Text = ObtenerCadenaVacía()
                    txtNumExte.Text = ObtenerCadenaVacía()
                    txtNumInte.Text = ObtenerCadenaVacía()
                    ntxCP.Value = 0
                    txtColonia.Text = ObtenerCadenaVacía()
                    txtCiudad.Text = ObtenerCadenaVacía()
                    txtMunicipio.Text = ObtenerCadenaVacía()
                    txtEstado.Text = ObtenerCadenaVacía()
                    txtPais.Text = ObtenerCadenaVacía()
                    mtxTel1.Text = ObtenerCadenaVacía()
                    mtxTel2.Text = ObtenerCadenaVacía()
                    txtRFC.Text = ObtenerCadenaVacía()
                    ntxDC.Value = 0
                    txtTipo.Text = ObtenerCadenaVacía()
                    txtTipo.RegistroSeleccionado = Nothing
                    If TipoPorOmisión IsNot Nothing AndAlso TipoPorOmisión.Código = ObtenerCódigoTipo() Then
                        txtTipo.Text = TipoPorOmisión.Código
                        txtTipo.RegistroSeleccionado = TipoPorOmisión
                    End If
                    txtGiro.Text = ObtenerCadenaVacía()
                    txtGiro.RegistroSeleccionado = Nothing
                    If GiroPorOmisión IsNot Nothing AndAlso GiroPorOmisión.Código = ObtenerCódigoTipo() Then
                        txtGiro.Text = GiroPorOmisión.Código
                        txtGiro.RegistroSeleccionado = GiroPorOmisión
                    End If
                    ComentariosProveedor = ObtenerCadenaVacía()
                    ' Called with txtCódigo as the sender. The capture branch passes
                    ' txtNombreFiscal instead.
                    txtCalle_TextChanged(txtCódigo, EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.Navegando
                    ' Search is offered only when CanSearch is True and the database action is
                    ' Editar or Buscar. In Agregar mode it stays off even when CanSearch is True.
                    ' Print is always off here.
                    OptimizadoToolbar(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Editar OrElse DatabaseAcción = DatabaseAcciónEnum.Buscar), False)
                    txtCódigo.Enabled = True
                    txtRubro.Enabled = False
                    txtNombreFiscal.Enabled = False
                    txtNombreComercial.Enabled = False
                    txtCalle.Enabled = False
                    txtNumExte.Enabled = False
                    txtNumInte.Enabled = False
                    ntxCP.Enabled = False
                    txtColonia.Enabled = False
                    txtCiudad.Enabled = False
                    txtMunicipio.Enabled = False
                    txtEstado.Enabled = False
                    txtPais.Enabled = False
                    mtxTel1.Enabled = False
                    mtxTel2.Enabled = False
                    txtRFC.Enabled = False
                    ntxDC.Enabled = False
                    txtTipo.Enabled = False
                    txtGiro.Enabled = False
                    btnAvisos.Enabled = False
                    btnComentarios.Enabled = False
                    txtCalle_TextChanged(txtCódigo, EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.Guardando, FormularioAcciónEnum.CapturandoInformación
                    ' Save needs CanSave and a fiscal name that is not blank after trimming. A
                    ' name of "   " trims to length 0, so Save stays disabled. This is evaluated
                    ' only once, when the state is entered.
                    OptimizadoToolbar(CanSave AndAlso txtNombreFiscal.Text.Trim.Length > 0, True, False, False, False, False, False)
                    txtCódigo.Enabled = False
                    txtRubro.Enabled = True
                    txtNombreFiscal.Enabled = True
                    txtNombreComercial.Enabled = True
                    txtCalle.Enabled = True
                    txtNumExte.Enabled = True
                    txtNumInte.Enabled = True
                    ntxCP.Enabled = True
                    txtColonia.Enabled = True
                    txtCiudad.Enabled = True
                    txtMunicipio.Enabled = True
                    txtEstado.Enabled = True
                    txtPais.Enabled = True
                    mtxTel1.Enabled = True
                    mtxTel2.Enabled = True
                    txtRFC.Enabled = True
                    ntxDC.Enabled = True
                    txtTipo.Enabled = True
                    txtGiro.Enabled = True
                    ' The notices button opens only while adding or editing, and only when
                    ' AccionesEspeciales does not contain the COMPROAVI name. The comments button
                    ' below follows the same rule with COMPROCOM.
                    btnAvisos.Enabled = (DatabaseAcción = DatabaseAcciónEnum.Agregar OrElse DatabaseAcción = DatabaseAcciónEnum.Editar) AndAlso Not AccionesEspeciales.Contains(AplicacionesEnum.COMPROAVI.ToString)
                    btnComentarios.Enabled = (DatabaseAcción = DatabaseAcciónEnum.Agregar OrElse DatabaseAcción = DatabaseAcciónEnum.Editar) AndAlso Not AccionesEspeciales.Contains(AplicacionesEnum.COMPROCOM.ToString)
                    txtCalle_TextChanged(txtNombreFiscal, EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.DatosCargados
                    OptimizadoToolbar(False, True, False, False, False, False, False)
                    txtCódigo.Enabled = False
                    txtRubro.Enabled = False
                    txtNombreFiscal.Enabled = False
                    txtNombreComercial.Enabled = False
                    txtCalle.Enabled = False
                    txtNumExte.Enabled = False
                    txtNumInte.Enabled = False
                    ntxCP.Enabled = False
                    txtColonia.Enabled = False
                    txtCiudad.Enabled = False
                    txtMunicipio.Enabled = False
                    txtEstado.Enabled = False
                    txtPais.Enabled = False
                    mtxTel1.Enabled = False
                    mtxTel2.Enabled = False
                    txtRFC.Enabled = False
                    ntxDC.Enabled = False
                    txtTipo.Enabled = False
                    txtGiro.Enabled = False
                    btnAvisos.Enabled = False
                    btnComentarios.Enabled = False

                    ' Copies every field of the loaded record into its control and keeps the
                    ' Rubro, Tipo and Giro records as the selected records of their lookup boxes.
                    With objRegistro
                        txtCódigo.Text = .Código
                        txtRubro.Text = .Rubro.Código
                        txtRubro.RegistroSeleccionado = .Rubro
                        txtNombreFiscal.Text = .NombreFiscal
                        txtNombreComercial.Text = .NombreComercial
                        txtCalle.Text = .Domicilio.Calle
                        txtNumExte.Text = .Domicilio.NúmeroExterior
                        txtNumInte.Text = .Domicilio.NúmeroInterior
                        ' IIf evaluates both arms before choosing. A non-numeric postal code, such
                        ' as an empty string, is shown as 0.
                        ntxCP.Value = IIf(IsNumeric(.Domicilio.CódigoPostal), .Domicilio.CódigoPostal, 0)
                        ntxCP.Verificado = True
                        txtColonia.Text = .Domicilio.Colonia
                        txtCiudad.Text = .Domicilio.Ciudad
                        txtMunicipio.Text = .Domicilio.Municipio
                        txtEstado.Text = .Domicilio.Estado
                        txtPais.Text = .Domicilio.País
                        mtxTel1.Text = .Teléfono1
                        mtxTel2.Text = .Teléfono2
                        txtRFC.Text = .RFC
                        ntxDC.Value = .DíasDeCrédito
                        txtTipo.Text = .Tipo.Código
                        txtTipo.RegistroSeleccionado = .Tipo
                        txtGiro.Text = .Giro.Código
                        txtGiro.RegistroSeleccionado = .Giro
                        ComentariosProveedor = .Comentarios
                    End With

                    txtCalle_TextChanged(txtCódigo, EventArgs.Empty)
                    Modificado = False
            End Select

        End Sub

        ''' <summary>
        ''' Agregar shows the Siguiente32 image. Editar and Buscar both show Anterior32. Each image
        ''' is resized to 12x12 and recolored with two fixed ARGB colors and ColorBotón. Any other
        ''' action leaves the current image in place.
        ''' </summary>
        Private Sub Formulario_DatabaseActionChanged() Handles Me.DatabaseActionChanged

            Select Case DatabaseAcción

                Case DatabaseAcciónEnum.Agregar
                    txtCódigo.ButtonCustom.Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Siguiente32, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorBotón, True)

                Case DatabaseAcciónEnum.Editar
                    txtCódigo.ButtonCustom.Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Anterior32, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorBotón, True)

                Case DatabaseAcciónEnum.Buscar
                    txtCódigo.ButtonCustom.Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Anterior32, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorBotón, True)

            End Select

        End Sub

        ''' <summary>
        ''' Every flag defaults to True. Save and Close are set unconditionally and mirrored onto
        ''' btnGuardar and btnCerrar. The other five items are forced to False while they are
        ''' hidden, so a hidden toolbar item is never enabled, whatever is passed in.
        ''' </summary>
        Private Sub OptimizadoToolbar(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)

            ctrToolItemSave.Enabled = Guardar
            btnGuardar.Enabled = ctrToolItemSave.Enabled
            ctrToolItemClose.Enabled = Cerrar
            btnCerrar.Enabled = ctrToolItemClose.Enabled
            ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
            ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
            ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
            ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
            ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)

        End Sub

#End Region

#Region "Manejadores de eventos"

        ''' <summary>
        ''' Shows the area-code-not-found message with this form as owner. The sender is not used.
        ''' </summary>
        Private Sub LadaNoLocalizada(ByVal sender As Object)

            Mensajes.ShowClaveLadaNoLocalizada(Me, 0)

        End Sub

        ''' <summary>
        ''' Starts validation of the postal code held in ntxCP. The sender and event arguments are
        ''' not used.
        ''' </summary>
        Private Sub ntxCP_Validar(ByVal sender As Object, ByVal e As EventArgs)

            ntxCP.IniciaValidación()

        End Sub

        ''' <summary>
        ''' Every step here is undone by ntxCP_BúsquedaTerminada in all of its branches. Refresh
        ''' repaints the locked form and the notice before the lookup runs.
        ''' </summary>
        Private Sub ntxCP_IniciaBúsqueda(ByVal sender As Object)

            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Refresh()

        End Sub

        Private Sub ntxCP_BúsquedaTerminada(ByVal sender As Object)

            ' There are three cases: exactly one row fills everything, several rows need the user
            ' to choose a colony, and no rows ask the user what to do.
            If ntxCP.Colonias.Rows.Count = 1 Then
                ' Each value is upper-cased. The columns are mapped exactly as written: colony to
                ' txtColonia, the municipio field to txtCiudad, the estado field to txtMunicipio
                ' and the país field to txtEstado. txtPais comes from
                ' ObtenerDeterminanteLocalizacion().
                txtColonia.Text = ntxCP.Colonias.Rows.Item(0)(ObtenerNombreCampoColoniaLocalizacion()).ToString.ToUpper
                txtCiudad.Text = ntxCP.Colonias.Rows.Item(0)(ObtenerNombreCampoMunicipioLocalizacion).ToString.ToUpper
                txtMunicipio.Text = ntxCP.Colonias.Rows.Item(0)(ObtenerNombreCampoEstadoLocalizacion).ToString.ToUpper
                txtEstado.Text = ntxCP.Colonias.Rows.Item(0)(ObtenerNombreCampoPaísLocalizacion).ToString.ToUpper
                txtPais.Text = ObtenerDeterminanteLocalizacion()
                ChangeNotificación()
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                ' On a complete match, focus skips the address boxes and goes to the first phone.
                mtxTel1.Focus()
            ElseIf ntxCP.Colonias.Rows.Count > 1 Then
                ' With several rows, the non-colony fields are taken from the first row only, and
                ' the colony is left for the user to choose.
                txtCiudad.Text = ntxCP.Colonias.Rows.Item(0)(ObtenerNombreCampoMunicipioLocalizacion).ToString.ToUpper
                txtMunicipio.Text = ntxCP.Colonias.Rows.Item(0)(ObtenerNombreCampoEstadoLocalizacion).ToString.ToUpper
                txtEstado.Text = ntxCP.Colonias.Rows.Item(0)(ObtenerNombreCampoPaísLocalizacion).ToString.ToUpper
                txtPais.Text = ObtenerDeterminanteLocalizacion()
                ChangeNotificación(Constantes.MensajeEsperandoSelecciónColonia)
                Dim frmSeleccionarColonia As New Especiales.SeleccionarColonia
                ' The rows are ordered by ObtenerOrdenColoniaLocalizacion(), and each colony name
                ' is loaded into the dialog upper-cased, in that order.
                For Each drwColonia As DataRow In ntxCP.Colonias.Select(ObtenerCadenaVacía(), ObtenerOrdenColoniaLocalizacion())
                    frmSeleccionarColonia.CargarColonia(drwColonia.Item(ObtenerNombreCampoColoniaLocalizacion).ToString.ToUpper)
                Next
                ' Only DialogResult.Yes copies the choice. Any other way of closing leaves
                ' txtColonia empty.
                txtColonia.Text = ObtenerCadenaVacía()
                If frmSeleccionarColonia.ShowDialog(Me) = DialogResult.Yes Then
                    txtColonia.Text = frmSeleccionarColonia._Colonia
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here explicitly.
                frmSeleccionarColonia.Dispose()
                frmSeleccionarColonia = Nothing
                ' An empty colony means no choice was made. The postal code is reset to 0 and
                ' focus returns to ntxCP so another code can be entered.
                If txtColonia.Text = ObtenerCadenaVacía() Then
                    ntxCP.Value = 0
                    ChangeNotificación()
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ntxCP.Focus()
                Else
                    ChangeNotificación()
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    mtxTel1.Focus()
                End If
            Else
                ' No rows matched. The cursor is reset before the message box opens.
                Cursor = Cursors.Default
                ' Answering No clears the postal code and refocuses it. Any other answer keeps the
                ' code and sends focus to txtColonia for manual entry. The message has no owner
                ' form.
                If Mensajes.ShowCódigoPostalNoLocalizado(Nothing, 0).Resultado = DialogResult.No Then
                    ntxCP.Value = 0
                    ChangeNotificación()
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ntxCP.Focus()
                Else
                    ChangeNotificación()
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    txtColonia.Focus()
                End If
            End If

        End Sub

        ''' <summary>
        ''' Shows the waiting-for-selection notice. The sender is ignored.
        ''' </summary>
        Private Sub Búsqueda_EsperandoSelección(ByVal sender As Object)

            ChangeNotificación(Constantes.MensajeEsperandoSelección)

        End Sub

#End Region

    End Class

End Namespace
