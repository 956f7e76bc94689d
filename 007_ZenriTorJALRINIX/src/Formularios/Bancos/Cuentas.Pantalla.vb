' Drives the bank-account catalog screen. It switches the form's controls and toolbar between
' states, loads a chosen account for viewing, editing or deletion, and fills address fields from a
' postal-code lookup. Limpiar does the state switching: handlers first set FormularioAcción and
' then call it, so the state must be set before each call. The shared objRegistro holds the chosen
' account, and the read-only view reads its fields from it. The postal-code handlers lock the form
' when a lookup begins, and each outcome of the lookup unlocks it and moves focus.
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Database

Namespace Formularios.Bancos
Partial Public Class Cuentas
    Inherits Core.Forms.Templates.CatalogForm

#Region " Constantes "

#Region " Propiedades Privadas "

    ''' <summary>
    ''' Typed Object and Nothing until assigned; CambiarFonCodigo tests it for Nothing and falls
    ''' back to a default Color structure before unboxing it.
    ''' </summary>
    Private _ForeColorDefault As Object

#End Region

#End Region

#Region " Propiedades Públicas "

    ''' <summary>
    ''' Holds the account picked in the code selector. Limpiar reads it in the ConsultandoRegistro
    ''' state, so it must be set before that state is applied; the Ninguno state resets it to
    ''' Nothing.
    ''' </summary>
    Public Overridable Property objRegistro As Database.Módulos.Bancos.Cuentas.Registro

#End Region

#Region " Eventos Públicos "

    ''' <summary>
    ''' Runs whenever the code or bank selector starts waiting for a choice, and only updates the
    ''' notification text.
    ''' </summary>
    Private Sub Cuentas_Load(sender As Object) Handles ctrCódigo.EsperandoSelección, ctrBanco.EsperandoSelección
        ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Both phone controls raise this when their area code cannot be found, and a single message
    ''' covers either one.
    ''' </summary>
    Private Sub ctrClaveEstadoDeCuenta_ClaveLocalizada(sender As Object) Handles ctrTeléfono1.ErrorClaveLada, ctrTeléfono2.ErrorClaveLada
        Call Módulos.Mensajes.ShowClaveLadaNoLocalizada(Me, 0)
    End Sub

    ''' <summary>
    ''' Starts the postal-code control's own validation after this field is validated, which leads
    ''' to the lookup handlers below.
    ''' </summary>
    Private Sub txtStatusDeCapsulaInstalada_Validated(sender As Object, e As EventArgs)
        ctrCódigoPostal.IniciaValidación()
    End Sub

    ''' <summary>
    ''' Locks the form and shows progress before the lookup runs. Refresh repaints the form right
    ''' away so the locked state shows while the lookup works. Every branch of
    ''' ctrCódigoPostal_ColoniaLocalizada unlocks it again.
    ''' </summary>
    Private Sub ctrCódigoPostal_BeginLocalizarColonia(sender As Object)
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Módulos.Constantes.MensajeBuscandoInformación)
        Me.Refresh()
    End Sub

    Private Sub ctrCódigoPostal_ColoniaLocalizada(sender As Object)
        Dim drColonia As DataRow()

        ' Chooses by the number of matching neighbourhood rows: exactly one fills every address
        ' field, more than one asks the user to pick, and none asks whether to keep the code.
        If ctrCódigoPostal.Colonias.Rows.Count = 1 Then
            txtColonia.Text = ctrCódigoPostal.Colonias.Rows(0).Item(Database.CodigoPostal.Colonia).ToString.ToUpper
            txtCiudad.Text = ctrCódigoPostal.Colonias.Rows(0).Item(Database.CodigoPostal.Ciudad).ToString.ToUpper
            txtMunicipio.Text = ctrCódigoPostal.Colonias.Rows(0).Item(Database.CodigoPostal.Municipio).ToString.ToUpper
            txtEstado.Text = ctrCódigoPostal.Colonias.Rows(0).Item(Database.CodigoPostal.Estado).ToString.ToUpper
            txtPais.Text = Database.CodigoPostal.PaisPredeterminado

            ChangeNotificación(Módulos.Constantes.MensajeEsperandoInformación)
            ChangeProgresoControl(False, True)

            DesbloquearControles(True)

            ctrTelefono1.Focus()
        ElseIf ctrCódigoPostal.Colonias.Rows.Count > 1 Then
            ' City, municipality and state are taken from the first row only. The neighbourhood
            ' field is left for the user to choose.
            txtCiudad.Text = ctrCódigoPostal.Colonias.Rows(0).Item(Database.CodigoPostal.Ciudad).ToString.ToUpper
            txtMunicipio.Text = ctrCódigoPostal.Colonias.Rows(0).Item(Database.CodigoPostal.Municipio).ToString.ToUpper
            txtEstado.Text = ctrCódigoPostal.Colonias.Rows(0).Item(Database.CodigoPostal.Estado).ToString.ToUpper
            txtPais.Text = Database.CodigoPostal.PaisPredeterminado

            ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelecciónColonia)
            Dim Colonia = New Especiales.SeleccionarColonia
            ' An empty filter with a sort column returns all rows ordered by neighbourhood name,
            ' so the dialog lists them alphabetically.
            drColonia = ctrCódigoPostal.Colonias.Select(String.Empty, Database.CodigoPostal.Colonia)
            For Each drItem As DataRow In drColonia
                Colonia.CargarColonia(drItem.Item(Database.CodigoPostal.Colonia).ToString.ToUpper)
            Next
            txtColonia.Text = String.Empty
            ' Any result other than Yes leaves the neighbourhood blank, and the check below treats
            ' a blank as a cancelled pick.
            If Colonia.ShowDialog(Me) = DialogResult.Yes Then txtColonia.Text = Colonia._Colonia
            Colonia.Dispose()
            Colonia = Nothing

            ' After a cancelled pick the postal code resets to 0 and gets focus back so the user
            ' can type another; after a real pick, focus moves on to the first phone.
            If txtColonia.Text = String.Empty Then
                ctrCódigoPostal.Value = 0
                ChangeNotificación(Módulos.Constantes.MensajeEsperandoInformación)
                ChangeProgresoControl(False, True)

                DesbloquearControles(True)
                ctrCódigoPostal.Focus()
            Else
                ChangeNotificación(Módulos.Constantes.MensajeEsperandoInformación)
                ChangeProgresoControl(False, True)

                DesbloquearControles(True)
                ctrTelefono1.Focus()
            End If
        Else
            Cursor = Cursors.Default
            ' Answering No clears the postal code and refocuses it. Any other answer keeps the
            ' code and sends focus to the neighbourhood so the address can be typed by hand.
            If Módulos.Mensajes.ShowCódigoPostalNoLocalizado(Nothing, 0).Resultado = DialogResult.No Then
                ctrCódigoPostal.Value = 0

                ChangeNotificación(Módulos.Constantes.MensajeEsperandoInformación)
                ChangeProgresoControl(False, True)

                DesbloquearControles(True)
                ctrCódigoPostal.Focus()
            Else
                ChangeNotificación(Módulos.Constantes.MensajeEsperandoInformación)
                ChangeProgresoControl(False, True)

                DesbloquearControles(True)
                txtColonia.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles a record change from either selector and uses the sender to decide which one raised
    ''' it. For the code selector the next step depends on DatabaseAcción. With no record, the
    ''' handler just waits for input. In other DatabaseAcción values nothing more happens.
    ''' </summary>
    Private Sub txtCódigo_RegistroSeleccionado(sender As Object, Valor As Object) Handles ctrCódigo.RegistroChanged, ctrBanco.RegistroChanged
        Select Case True
            Case sender Is txtCódigo
                objRegistro = CType(Valor, Database.Módulos.Bancos.Cuentas.Registro)
                If objRegistro Is Nothing Then
                    ChangeNotificación(Módulos.Constantes.MensajeEsperandoInformación)
                    If txtCódigo.Enabled Then txtCódigo.Focus()
                Else
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.DeletingDataBase
                            ' Shows the chosen account read-only before asking for confirmation,
                            ' so the user sees what will be deleted.
                            FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro
                            Limpiar()
                            objRegistro = CType(Valor, Database.Módulos.Bancos.Cuentas.Registro)
                            ' On Yes, the form is locked and the delete runs on bgwProceso. The
                            ' worker is started only if it is not already busy, so a second
                            ' request made while one is running is dropped.
                            If Módulos.Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                                BloquearControles(True)
                                ChangeProgresoControl(True, True)
                                ChangeNotificación(Módulos.Constantes.MensajeEliminandoInformación)
                                Me.Refresh()
                                Dim Argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}
                                If Not bgwProceso.IsBusy Then bgwProceso.RunWorkerAsync(Argumentos)
                            Else
                                ' On refusal the selection is dropped. Ninguno clears every field
                                ' and objRegistro; Buscando then re-enables only the code field so
                                ' another account can be chosen.
                                txtCódigo.RegistroSeleccionado = Nothing
                                FormularioAcción = FormularioAcciónEnum.Ninguno
                                Limpiar()
                                FormularioAcción = FormularioAcciónEnum.Buscando
                                Limpiar()
                                txtCódigo.Focus()
                            End If
                        Case DatabaseAcciónEnum.UpdatingDataBase
                            ' These two steps must run in this order. ConsultandoRegistro copies
                            ' the record into the controls, and CreandoRegistro then enables them
                            ' without clearing text, so editing starts from the stored values.
                            FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro
                            Limpiar()
                            objRegistro = CType(Valor, Database.Módulos.Bancos.Cuentas.Registro)
                            FormularioAcción = FormularioAcciónEnum.CreandoRegistro
                            Limpiar()
                            ctrBanco.Focus()
                    End Select
                End If
            ' The double negation reduces to TextValid, so this branch runs only when the bank
            ' control reports valid text. Both TextValid and Código are reached through late
            ' binding on Object.
            Case sender Is ctrBanco AndAlso Not CBool(Not sender.TextValid)
                If Valor Is Nothing Then
                    If ctrBanco.Enabled Then ctrBanco.Focus()
                Else
                    ctrBanco.Text = CStr(Valor.Código)
                    txtNombre.Focus()
                End If
                ctrBanco_RegistroSeleccionado(sender, EventArgs.Empty)
                ChangeNotificación(Módulos.Constantes.MensajeEsperandoInformación)
        End Select
    End Sub

    ''' <summary>
    ''' Sends a search request from either selector to that selector's custom button, so a search
    ''' raised by the event acts like a click on the button.
    ''' </summary>
    Private Sub PresionarBotónBúsqueda(sender As Object) Handles ctrCódigo.IniciarBúsqueda, ctrBanco.IniciarBúsqueda
        Select Case True
            Case sender Is txtCódigo
                txtCódigo.PerformButtonCustomClick()
            Case sender Is ctrBanco
                ctrBanco.PerformButtonCustomClick()
        End Select
    End Sub

#End Region

#Region " Métodos "

#Region " Metodos Heredados "


    ''' <summary>
    ''' Sets which controls are enabled, which are cleared or filled, and which toolbar items are
    ''' active for the current FormularioAcción. Every state ends with Modificado = False, so
    ''' changing state never counts as an edit. A value not listed in the Select Case changes
    ''' nothing.
    ''' </summary>
    Private Sub Limpiar()
        Select Case FormularioAcción
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguno
                CambiarEstadoHerramientas(False, True, False, False, False, False, False)
                objRegistro = Nothing
                txtCódigo.Enabled = False
                ctrBanco.Enabled = False
                txtNombre.Enabled = False
                txtCalle.Enabled = False
                txtNúmeroExterior.Enabled = False
                txtNúmeroInterior.Enabled = False
                ctrCódigoPostal.Enabled = False
                txtColonia.Enabled = False
                txtCiudad.Enabled = False
                txtMunicipio.Enabled = False
                txtEstado.Enabled = False
                txtPais.Enabled = False
                ctrTelefono1.Enabled = False
                ctrTelefono2.Enabled = False
                txtFolio.Enabled = False
                ctrReporte.Enabled = False

                txtCódigo.Text = String.Empty
                ctrBanco.Text = String.Empty
                ctrBanco.RegistroSeleccionado = Nothing
                txtNombre.Text = String.Empty
                txtCalle.Text = String.Empty
                txtNúmeroExterior.Text = String.Empty
                txtNúmeroInterior.Text = String.Empty
                ctrCódigoPostal.Value = 0
                txtColonia.Text = String.Empty
                txtCiudad.Text = String.Empty
                txtMunicipio.Text = String.Empty
                txtEstado.Text = String.Empty
                txtPais.Text = String.Empty
                ctrTelefono1.Text = String.Empty
                ctrTelefono2.Text = String.Empty
                ' Pads the folio with zeros up to the field width. With MaxLength 6, five "0"
                ' characters come before Folio.ValorPredeterminado.
                txtFolio.Text = New String("0"c, txtFolio.MaxLength - 1) & Folio.ValorPredeterminado
                ctrReporte.Value = 0

                ctrBanco_RegistroSeleccionado(txtCódigo, EventArgs.Empty)

                Modificado = False
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Buscando
                ' Search is offered only while updating or deleting, because those are the only
                ' actions that start by choosing an existing account.
                CambiarEstadoHerramientas(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.UpdatingDataBase OrElse DatabaseAcción = DatabaseAcciónEnum.DeletingDataBase), False)

                txtCódigo.Enabled = True
                ctrBanco.Enabled = False
                txtNombre.Enabled = False
                txtCalle.Enabled = False
                txtNúmeroExterior.Enabled = False
                txtNúmeroInterior.Enabled = False
                ctrCódigoPostal.Enabled = False
                txtColonia.Enabled = False
                txtCiudad.Enabled = False
                txtMunicipio.Enabled = False
                txtEstado.Enabled = False
                txtPais.Enabled = False
                ctrTelefono1.Enabled = False
                ctrTelefono2.Enabled = False
                txtFolio.Enabled = False
                ctrReporte.Enabled = False

                ctrBanco_RegistroSeleccionado(txtCódigo, EventArgs.Empty)

                Modificado = False
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.CreandoRegistro
                ' Save is enabled only when CanSave holds and the name is not blank after
                ' trimming, as checked at the time of this call. A name of "   " leaves it
                ' disabled.
                CambiarEstadoHerramientas(CanSave AndAlso txtNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                txtCódigo.Enabled = False
                ctrBanco.Enabled = True
                txtNombre.Enabled = True
                txtCalle.Enabled = True
                txtNúmeroExterior.Enabled = True
                txtNúmeroInterior.Enabled = True
                ctrCódigoPostal.Enabled = True
                txtColonia.Enabled = True
                txtCiudad.Enabled = True
                txtMunicipio.Enabled = True
                txtEstado.Enabled = True
                txtPais.Enabled = True
                ctrTelefono1.Enabled = True
                ctrTelefono2.Enabled = True
                txtFolio.Enabled = True
                ctrReporte.Enabled = True

                ctrBanco_RegistroSeleccionado(txtNombre, EventArgs.Empty)

                Modificado = False
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.ConsultandoRegistro
                CambiarEstadoHerramientas(False, True, False, False, False, False, False)

                txtCódigo.Enabled = False
                ctrBanco.Enabled = False
                txtNombre.Enabled = False
                txtCalle.Enabled = False
                txtNúmeroExterior.Enabled = False
                txtNúmeroInterior.Enabled = False
                ctrCódigoPostal.Enabled = False
                txtColonia.Enabled = False
                txtCiudad.Enabled = False
                txtMunicipio.Enabled = False
                txtEstado.Enabled = False
                txtPais.Enabled = False
                ctrTelefono1.Enabled = False
                ctrTelefono2.Enabled = False
                txtFolio.Enabled = False
                ctrReporte.Enabled = False

                ' Needs objRegistro and its Banco and Domicilio to be non-Nothing, since every
                ' field is read from them directly.
                With objRegistro
                    txtCódigo.Text = .Código
                    ctrBanco.Text = .Banco.Código
                    ctrBanco.RegistroSeleccionado = .Banco
                    txtNombre.Text = .Nombre
                    txtCalle.Text = .Domicilio.Calle
                    txtNúmeroExterior.Text = .Domicilio.NúmeroExterior
                    txtNúmeroInterior.Text = .Domicilio.NúmeroInterior
                    ' A non-numeric stored postal code, such as "S/N", shows as 0. IIf evaluates
                    ' both branches before choosing one.
                    ctrCódigoPostal.Value = IIf(IsNumeric(.Domicilio.CódigoPostal), .Domicilio.CódigoPostal, 0)
                    ' Marks the shown code as already verified, so loading a record is not treated
                    ' as a fresh code to look up.
                    ctrCódigoPostal.Verificado = True
                    txtColonia.Text = .Domicilio.Colonia
                    txtCiudad.Text = .Domicilio.Ciudad
                    txtMunicipio.Text = .Domicilio.Municipio
                    txtEstado.Text = .Domicilio.Estado
                    txtPais.Text = .Domicilio.País
                    ctrTelefono1.Text = .Teléfono1
                    ctrTelefono2.Text = .Teléfono2
                    txtFolio.Text = .Folio
                    ctrReporte.Value = .Reporte
                End With

                ctrBanco_RegistroSeleccionado(txtCódigo, EventArgs.Empty)

                Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Runs on each DatabaseActionChanged and swaps the code button's icon: an add bullet when
    ''' creating, an edit bullet for both updating and deleting. Each icon is resized to 12×12 and
    ''' recoloured, with transparent mapped to white and then the default fore colour. Other actions
    ''' keep the current icon.
    ''' </summary>
    Private Sub CambiarFonCodigo() Handles Me.DatabaseActionChanged
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.CreatingDataBase
                txtCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.BulletAdd, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), If(_ForeColorDefault Is Nothing, CType(New Color, Color), CType(_ForeColorDefault, Color)), True)
            Case DatabaseAcciónEnum.UpdatingDataBase
                txtCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.BulletEdit, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), If(_ForeColorDefault Is Nothing, CType(New Color, Color), CType(_ForeColorDefault, Color)), True)
            Case DatabaseAcciónEnum.DeletingDataBase
                txtCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.BulletEdit, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), If(_ForeColorDefault Is Nothing, CType(New Color, Color), CType(_ForeColorDefault, Color)), True)
        End Select
    End Sub

    Private Sub CambiarEstadoHerramientas(ByVal Guardar As String)

    End Sub

    ''' <summary>
    ''' The arguments come in this order: save, clear, new, edit, delete, search, print. The save
    ''' and clear buttons copy their toolbar items. A hidden toolbar item stays disabled whatever
    ''' value is passed, so visibility takes priority over the caller's flags.
    ''' </summary>
    Private Sub CambiarEstadoHerramientas(Optional ByVal Guardar As Boolean = True, Optional ByVal Limpiar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        btnGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Limpiar
        btnLimpiar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, Nuevo)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, Editar)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, Eliminar)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, Buscar)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, Imprimir)
    End Sub

#End Region

#End Region

End Class
End Namespace
