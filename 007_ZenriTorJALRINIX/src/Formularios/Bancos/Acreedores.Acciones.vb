' Drives the screen states of the Acreedores catalog form. One state switch enables, clears or
' fills the code, category (Rubro), name, address, phone and active fields, and sets the toolbar
' through one helper. When a record is picked in the code box, it passes through those states. For
' a delete, the record is shown read-only and confirmed before a background worker starts. For an
' edit, it is loaded read-only and then unlocked. A postal code lookup is bracketed by two
' handlers: a start handler that locks the form and shows progress, and an end handler that fills
' the address from the returned neighbourhood rows, asks the user to choose when several come
' back, and unlocks the form on every path.
Imports DevComponents
Imports DevComponents.DotNetBar

Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Funciones.Cadenas
Imports ZenriTor.Core.Funciones.Controles
Imports ZenriTor.Core.Recursos.Imágenes
Imports ZenriTor.Core.Recursos.Fuentes
Imports ZenriTor.Core.Tipos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.PageLayoutForm
Imports ZenriTor.JALRINIX.Módulos.Mensajes
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.Core.Funciones.Imágenes
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.Busquedas.Parametros
Imports ZenriTor.JALRINIX.Clases.Busquedas
Imports ZenriTor.Core.FElectronica.Comprobante.Tipos
Imports ZenriTor.JALRINIX.Database.Extensiones.DataRowExtension
Imports System.IO.Compression
Imports ZenriTor.Core.ElectronicInvoice
Imports MódulosBD = ZenriTor.JALRINIX.Database.Módulos
Namespace Formularios.Bancos

    Partial Public Class Acreedores
        Inherits CatalogForm

#Region "Propiedades"

        ''' <summary>
        ''' Held as Object and unboxed with CType to a Color when the search button icon is
        ''' recoloured, so it must hold a Color whenever the database action changes to add, modify
        ''' or delete.
        ''' </summary>
        Private objLogoEmpresaImageDisabled As Object
        ''' <summary>
        ''' Reset to NóDefinido whenever the form returns to the no-record state.
        ''' </summary>
        Private strLogoEmpresa As String

        ''' <summary>
        ''' The record currently on screen. The code box's selection event sets it, the verify state
        ''' copies its fields into the controls, and the no-record state sets it to Nothing. The
        ''' verify state therefore needs it to be non-null.
        ''' </summary>
        Public Overridable Property objRegistro As MódulosBD.Bancos.Acreedores.Registro

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Applies the current FormularioAcción to the controls. Each case decides which inputs are
        ''' editable and which toolbar items are on, then ends with Modificado = False so that
        ''' switching states never counts as an unsaved change. Callers set FormularioAcción first
        ''' and then call this, sometimes twice in a row to pass through an intermediate state.
        ''' </summary>
        Private Sub CambiarAcción()

            Select Case FormularioAcción

                Case CatalogForm.FormularioAcciónEnum.ConNingunRegistroEnPantalla

                    ' Only Close stays available while nothing is loaded. ChangeEstado still masks
                    ' each remaining item by its visibility.
                    ChangeEstado(False, True, False, False, False, False, False)

                    ' Dropping the record here makes the verify state unusable until a new record
                    ' has been selected.
                    objRegistro = Nothing

                    Me.strLogoEmpresa = NóDefinido

                    Me.ctrTextBoxCódigo.Enabled = False
                    Me.ctrNavegadorRubro.Enabled = False
                    Me.ctrTextBoxNombre.Enabled = False

                    Me.ctrTextBoxCalle.Enabled = False
                    Me.ctrTextBoxNúmeroEx.Enabled = False
                    Me.ctrTextBoxNúmeroIn.Enabled = False
                    Me.ctrNumericCódigoPostal.Enabled = False
                    Me.ctrTextBoxColonia.Enabled = False
                    Me.ctrTextBoxCiudad.Enabled = False
                    Me.ctrTextBoxMunicipio.Enabled = False
                    Me.ctrTextBoxEstado.Enabled = False
                    Me.ctrTextBoxPaís.Enabled = False

                    Me.ctrMaskedTxtBoxTeléfono1.Enabled = False
                    Me.ctrMaskedTxtBoxTeléfono2.Enabled = False
                    Me.ctrCheckBoxActivo.Enabled = False

                    Me.ctrTextBoxCódigo.Text = NóDefinido
                    Me.ctrNavegadorRubro.Text = NóDefinido
                    Me.ctrNavegadorRubro.RegistroSeleccionado = Nothing
                    Me.ctrTextBoxNombre.Text = NóDefinido

                    Me.ctrTextBoxCalle.Text = NóDefinido
                    Me.ctrTextBoxNúmeroEx.Text = NóDefinido
                    Me.ctrTextBoxNúmeroIn.Text = NóDefinido
                    Me.ctrNumericCódigoPostal.Value = 0
                    Me.ctrTextBoxColonia.Text = NóDefinido
                    Me.ctrTextBoxCiudad.Text = NóDefinido
                    Me.ctrTextBoxMunicipio.Text = NóDefinido
                    Me.ctrTextBoxEstado.Text = NóDefinido
                    Me.ctrTextBoxPaís.Text = NóDefinido

                    Me.ctrMaskedTxtBoxTeléfono1.Text = NóDefinido
                    Me.ctrMaskedTxtBoxTeléfono2.Text = NóDefinido

                    ' The name handler runs after the fields are blanked, so anything it derives
                    ' from the name text reflects the empty form.
                    ctrTextBoxNombre_TextChanged(ctrTextBoxCódigo, EventArgs.Empty)

                    Modificado = False

                Case CatalogForm.FormularioAcciónEnum.ConAlgunRegistroEnPantalla

                    ' Search is offered only while the action is Modificar or Eliminar. During
                    ' Agregar, for example, Search stays off even when CanSearch is True. New,
                    ' Edit and Delete follow the form's permissions.
                    ChangeEstado(False, True, CanAddNew, CanEdit, CanDelete, (CanSearch AndAlso
                                                                       (DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Modificar OrElse
                                                                       DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Eliminar)), False)

                    ' Only the code box accepts input in this state, so the next step is always
                    ' picking or typing a code.
                    Me.ctrTextBoxCódigo.Enabled = True
                    Me.ctrNavegadorRubro.Enabled = False
                    Me.ctrTextBoxNombre.Enabled = False

                    Me.ctrTextBoxCalle.Enabled = False
                    Me.ctrTextBoxNúmeroEx.Enabled = False
                    Me.ctrTextBoxNúmeroIn.Enabled = False
                    Me.ctrNumericCódigoPostal.Enabled = False
                    Me.ctrTextBoxColonia.Enabled = False
                    Me.ctrTextBoxCiudad.Enabled = False
                    Me.ctrTextBoxMunicipio.Enabled = False
                    Me.ctrTextBoxEstado.Enabled = False
                    Me.ctrTextBoxPaís.Enabled = False

                    Me.ctrMaskedTxtBoxTeléfono1.Enabled = False
                    Me.ctrMaskedTxtBoxTeléfono2.Enabled = False
                    Me.ctrCheckBoxActivo.Enabled = False

                    ctrTextBoxNombre_TextChanged(ctrTextBoxCódigo, EventArgs.Empty)

                    Modificado = False

                Case CatalogForm.FormularioAcciónEnum.EditarRegistro

                    ' Save starts enabled only if saving is allowed and the name is not blank
                    ' after trimming. For example, a name of "   " trims to length 0 and leaves
                    ' Save off. The name handler called below is passed the name box itself as
                    ' sender.
                    ChangeEstado(CanSave AndAlso Me.ctrTextBoxNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                    Me.ctrTextBoxCódigo.Enabled = False
                    Me.ctrNavegadorRubro.Enabled = True
                    Me.ctrTextBoxNombre.Enabled = True

                    Me.ctrTextBoxCalle.Enabled = True
                    Me.ctrTextBoxNúmeroEx.Enabled = True
                    Me.ctrTextBoxNúmeroIn.Enabled = True
                    Me.ctrNumericCódigoPostal.Enabled = True
                    Me.ctrTextBoxColonia.Enabled = True
                    Me.ctrTextBoxCiudad.Enabled = True
                    Me.ctrTextBoxMunicipio.Enabled = True
                    Me.ctrTextBoxEstado.Enabled = True
                    Me.ctrTextBoxPaís.Enabled = True

                    Me.ctrMaskedTxtBoxTeléfono1.Enabled = True
                    Me.ctrMaskedTxtBoxTeléfono2.Enabled = True
                    ' The active flag can be edited only while adding or modifying, and never when
                    ' the special-actions list contains the BANACRAVI entry.
                    Me.ctrCheckBoxActivo.Enabled = (DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Agregar OrElse
                                                    DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Modificar) AndAlso
                                                   Not AccionesEspeciales.Contains(Aplicaciones.AplicacionesEnum.BANACRAVI.ToString())

                    ctrTextBoxNombre_TextChanged(ctrTextBoxNombre, EventArgs.Empty)

                    Modificado = False

                Case CatalogForm.FormularioAcciónEnum.VerificarRegistro

                    ChangeEstado(False, True, False, False, False, False, False)

                    Me.ctrTextBoxCódigo.Enabled = False
                    Me.ctrNavegadorRubro.Enabled = False
                    Me.ctrTextBoxNombre.Enabled = False

                    Me.ctrTextBoxCalle.Enabled = False
                    Me.ctrTextBoxNúmeroEx.Enabled = False
                    Me.ctrTextBoxNúmeroIn.Enabled = False
                    Me.ctrNumericCódigoPostal.Enabled = False
                    Me.ctrTextBoxColonia.Enabled = False
                    Me.ctrTextBoxCiudad.Enabled = False
                    Me.ctrTextBoxMunicipio.Enabled = False
                    Me.ctrTextBoxEstado.Enabled = False
                    Me.ctrTextBoxPaís.Enabled = False

                    Me.ctrMaskedTxtBoxTeléfono1.Enabled = False
                    Me.ctrMaskedTxtBoxTeléfono2.Enabled = False
                    Me.ctrCheckBoxActivo.Enabled = False

                    ' Copies the record into the controls with every input disabled. A modify flow
                    ' relies on this, because it loads the record here before switching to the
                    ' edit state, which then reads the filled-in name to decide whether Save is
                    ' enabled.
                    With objRegistro
                        Me.ctrTextBoxCódigo.Text = .Código
                        Me.ctrNavegadorRubro.Text = .Rubro.Código
                        Me.ctrNavegadorRubro.RegistroSeleccionado = .Rubro
                        Me.ctrTextBoxNombre.Text = .Nombre

                        Me.ctrTextBoxCalle.Text = .Domicilio.Calle
                        Me.ctrTextBoxNúmeroEx.Text = .Domicilio.NúmeroExterior
                        Me.ctrTextBoxNúmeroIn.Text = .Domicilio.NúmeroInterior
                        ' A postal code that is not numeric, including an empty one, is shown as 0
                        ' instead of failing the numeric assignment.
                        Me.ctrNumericCódigoPostal.Value = IIf(IsNumeric(.Domicilio.CódigoPostal), .Domicilio.CódigoPostal, 0)
                        Me.ctrNumericCódigoPostal.Verificado = True
                        Me.ctrTextBoxColonia.Text = .Domicilio.Colonia
                        Me.ctrTextBoxCiudad.Text = .Domicilio.Ciudad
                        Me.ctrTextBoxMunicipio.Text = .Domicilio.Municipio
                        Me.ctrTextBoxEstado.Text = .Domicilio.Estado
                        Me.ctrTextBoxPaís.Text = .Domicilio.País

                        Me.ctrMaskedTxtBoxTeléfono1.Text = .Teléfono1
                        Me.ctrMaskedTxtBoxTeléfono2.Text = .Teléfono2
                    End With

                    ctrTextBoxNombre_TextChanged(ctrTextBoxCódigo, EventArgs.Empty)

                    Modificado = False

            End Select

        End Sub

        ''' <summary>
        ''' Runs whenever the database action changes. It swaps the code box's custom button icon to
        ''' an add icon for Agregar and a search icon for Modificar or Eliminar, resized to 12×12
        ''' and recoloured with the stored disabled colour. Any other action leaves the current icon
        ''' untouched.
        ''' </summary>
        Private Sub CambiarTipoDeBusqueda() Handles Me.DatabaseActionChanged

            Select Case DatabaseAcción

                Case CatalogForm.DatabaseAcciónEnum.Agregar

                    ' The custom button is the same one that ClickBuscar triggers
                    ' programmatically, so the icon shows which operation that button starts.
                    Dim btnBuscar As DevComponents.Editors.InputButtonSettings = Me.ctrTextBoxCódigo.ButtonCustom
                    btnBuscar.Image = ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Agregar, 12, 12),
                                                  Color.FromArgb(0, 0, 0, 0),
                                                  Color.FromArgb(255, 255, 255, 255),
                                                  CType(objLogoEmpresaImageDisabled, Color),
                                                  True)

                Case CatalogForm.DatabaseAcciónEnum.Modificar

                    Dim btnBuscar As DevComponents.Editors.InputButtonSettings = Me.ctrTextBoxCódigo.ButtonCustom
                    btnBuscar.Image = ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12),
                                                  Color.FromArgb(0, 0, 0, 0),
                                                  Color.FromArgb(255, 255, 255, 255),
                                                  CType(objLogoEmpresaImageDisabled, Color),
                                                  True)

                Case CatalogForm.DatabaseAcciónEnum.Eliminar

                    Dim btnBuscar As DevComponents.Editors.InputButtonSettings = Me.ctrTextBoxCódigo.ButtonCustom
                    btnBuscar.Image = ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12),
                                                  Color.FromArgb(0, 0, 0, 0),
                                                  Color.FromArgb(255, 255, 255, 255),
                                                  CType(objLogoEmpresaImageDisabled, Color),
                                                  True)
            End Select

        End Sub

        Private Sub CambiarAcciónBarraHerramientas(Acción As String) Handles Me.ToolBarItemActionChange

        End Sub

        ''' <summary>
        ''' Central toolbar switch. Save and Close are applied as given and mirrored onto the form's
        ''' own Guardar and Cerrar buttons. New, Edit, Delete, Search and Print are enabled only if
        ''' the item is also visible, so a hidden item stays disabled even when True is passed.
        ''' Every call in this file passes all seven values, so the True defaults apply only to
        ''' other callers.
        ''' </summary>
        Private Sub ChangeEstado(Optional Guardar As Boolean = True,
                                 Optional Cerrar As Boolean = True,
                                 Optional Nuevo As Boolean = True,
                                 Optional Editar As Boolean = True,
                                 Optional Eliminar As Boolean = True,
                                 Optional Buscar As Boolean = True,
                                 Optional Imprimir As Boolean = True)

            ctrToolItemSave.Enabled = Guardar
            Me.ctrButtonGuardar.Enabled = ctrToolItemSave.Enabled
            ctrToolItemClose.Enabled = Cerrar
            Me.ctrButtonCerrar.Enabled = ctrToolItemClose.Enabled
            ' For example, a hidden New item with Nuevo = True ends up disabled.
            ctrToolItemNew.Enabled = ctrToolItemNew.Visible AndAlso Nuevo
            ctrToolItemEdit.Enabled = ctrToolItemEdit.Visible AndAlso Editar
            ctrToolItemDelete.Enabled = ctrToolItemDelete.Visible AndAlso Eliminar
            ctrToolItemSearch.Enabled = ctrToolItemSearch.Visible AndAlso Buscar
            ctrToolItemPrint.Enabled = ctrToolItemPrint.Visible AndAlso Imprimir

        End Sub

        ''' <summary>
        ''' Shared by both phone controls: an invalid area code on either one raises the same
        ''' not-located message, owned by this form.
        ''' </summary>
        Private Sub ClaveLadaInválida(sender As Object) Handles ctrTeléfono.ErrorClaveLada, ctrTeléfono2.ErrorClaveLada

            ShowClaveLadaNoLocalizada(Me, 0)

        End Sub

        ''' <summary>
        ''' Starts validation of the postal code control. The lookup's start and end handlers below
        ''' bracket that work.
        ''' </summary>
        Private Sub BuscarCódigoPostal(sender As Object, e As EventArgs)

            Me.ctrNumericCódigoPostal.IniciaValidación()

        End Sub

        ''' <summary>
        ''' Locks the form and shows progress before the postal lookup runs.
        ''' </summary>
        Private Sub BúsquedaCódigoPostalIniciada(sender As Object)

            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(MensajeBuscandoInformación)
            ' Refresh repaints the form immediately, so the locked, busy look is visible before
            ' the lookup continues.
            Me.Refresh()

        End Sub

        ''' <summary>
        ''' Handles the end of the postal lookup, branching on how many neighbourhood rows came
        ''' back: exactly one, more than one, or none. Every path clears the notification, stops the
        ''' progress display and unlocks the controls, undoing the start handler. The paths differ
        ''' only in which field gets focus next and in whether the postal code is reset to 0.
        ''' </summary>
        Private Sub BúsquedaCódigoPostalFinalizada(sender As Object)

            ' With a single row, the neighbourhood, city, municipality and state are all taken
            ' from it in upper case, the country is cleared, and focus moves on to the first
            ' phone.
            If Me.ctrNumericCódigoPostal.Colonias.Rows.Count = 1 Then

                Me.ctrTextBoxColonia.Text = Me.ctrNumericCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigColonia).ToString.ToUpper
                Me.ctrTextBoxCiudad.Text = Me.ctrNumericCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigCiudad).ToString.ToUpper
                Me.ctrTextBoxMunicipio.Text = Me.ctrNumericCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigMunicipio).ToString.ToUpper
                Me.ctrTextBoxEstado.Text = Me.ctrNumericCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigEstado).ToString.ToUpper
                Me.ctrTextBoxPaís.Text = ""

                ChangeNotificación("")
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Me.ctrMaskedTxtBoxTeléfono1.Focus()

            ElseIf Me.ctrNumericCódigoPostal.Colonias.Rows.Count > 1 Then

                ' With several rows, city, municipality and state are read from the first row
                ' only, which assumes they are shared by every row. The neighbourhood is left for
                ' the user to choose.
                Me.ctrTextBoxCiudad.Text = Me.ctrNumericCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigCiudad).ToString.ToUpper
                Me.ctrTextBoxMunicipio.Text = Me.ctrNumericCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigMunicipio).ToString.ToUpper
                Me.ctrTextBoxEstado.Text = Me.ctrNumericCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigEstado).ToString.ToUpper
                Me.ctrTextBoxPaís.Text = ""

                ChangeNotificación(MensajeEsperandoSelecciónColonia)

                ' Every row returned by Select adds its neighbourhood, in upper case, to the
                ' selection dialog's list, in the order Select returns them.
                Dim frmSeleccionarColonia As New Especiales.SeleccionarColonia

                For Each Fila As DataRow In Me.ctrNumericCódigoPostal.Colonias.Select(NóDefinido, "")
                    frmSeleccionarColonia.CargarColonia(Fila(Especiales.CodigoPostalSepomex.ConfigColonia).ToString.ToUpper)
                Next

                ' Only a Yes result applies the pick. Any other result leaves the neighbourhood
                ' empty.
                Me.ctrTextBoxColonia.Text = NóDefinido
                If frmSeleccionarColonia.ShowDialog(Me) = DialogResult.Yes Then
                    Me.ctrTextBoxColonia.Text = frmSeleccionarColonia._Colonia
                End If

                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here explicitly.
                frmSeleccionarColonia.Dispose()
                frmSeleccionarColonia = Nothing

                ' A neighbourhood still equal to NóDefinido means no choice was made. The postal
                ' code is then reset to 0 and focus returns to it so the user can enter a
                ' different code.
                If Me.ctrTextBoxColonia.Text = NóDefinido Then

                    Me.ctrNumericCódigoPostal.Value = 0

                    ChangeNotificación("")
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Me.ctrNumericCódigoPostal.Focus()

                Else

                    ChangeNotificación("")
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Me.ctrMaskedTxtBoxTeléfono1.Focus()

                End If

            Else

                ' No rows came back. The cursor is restored before the not-located message is
                ' shown.
                Me.Cursor = Cursors.Default

                ' Answering No discards the postal code and returns focus to it. Any other answer
                ' keeps the code and moves focus to the neighbourhood field for manual entry,
                ' leaving city, municipality and state as they were.
                If ShowCódigoPostalNoLocalizado(Nothing, 0).Resultado = DialogResult.No Then

                    Me.ctrNumericCódigoPostal.Value = 0

                    ChangeNotificación("")
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Me.ctrNumericCódigoPostal.Focus()

                Else

                    ChangeNotificación("")
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Me.ctrTextBoxColonia.Focus()

                End If

            End If

        End Sub

        ''' <summary>
        ''' Shared by the code and category pickers, so both show the same waiting message while a
        ''' selection is pending.
        ''' </summary>
        Private Sub EsperandoSeleccion(sender As Object) Handles ctrCódigo.EsperandoSelección, ctrRubro.EsperandoSelección

            ChangeNotificación(MensajeEsperandoSelección)

        End Sub

#End Region

#Region "Eventos"

        ''' <summary>
        ''' Handles a record picked in the code box or the category picker. Select Case True runs
        ''' the first branch whose sender test is True. In the code branch, a Nothing record only
        ''' clears the notification and refocuses the box. Otherwise the record is routed by the
        ''' database action: Eliminar goes to delete confirmation, and Modificar goes to verify and
        ''' then edit. Any other action only stores the record.
        ''' </summary>
        Private Sub SeleccionarRegistro(sender As Object, Registro As Object) Handles ctrCódigo.RegistroChanged, ctrRubro.RegistroChanged

            Select Case True

                Case sender Is Me.ctrTextBoxCódigo

                    ' The record is stored before any state change, because the verify state reads
                    ' it.
                    objRegistro = CType(Registro, MódulosBD.Bancos.Acreedores.Registro)

                    If objRegistro Is Nothing Then

                        ChangeNotificación("")

                        ' Focus is restored only when the box accepts input, because Focus does
                        ' nothing useful on a disabled control.
                        If Me.ctrTextBoxCódigo.Enabled Then
                            Me.ctrTextBoxCódigo.Focus()
                        End If

                    Else

                        Select Case DatabaseAcción

                            Case CatalogForm.DatabaseAcciónEnum.Eliminar

                                ' Shows the record read-only, so the user sees exactly what will
                                ' be deleted while confirming.
                                FormularioAcción = CatalogForm.FormularioAcciónEnum.VerificarRegistro
                                CambiarAcción()

                                objRegistro = CType(Registro, MódulosBD.Bancos.Acreedores.Registro)

                                ' On Yes, the form is locked and repainted and a delete operation
                                ' is queued on the background worker. If the worker is already
                                ' busy, no new run is started.
                                If ShowEliminarRegistro(objRegistro, Me, 0).Resultado = DialogResult.Yes Then

                                    BloquearControles(True)
                                    ChangeProgresoControl(True, True)
                                    ChangeNotificación(MensajeEliminandoInformación)
                                    Me.Refresh()

                                    Dim Argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}

                                    If Not MyBackgroundWorker.IsBusy Then
                                        MyBackgroundWorker.RunWorkerAsync(Argumentos)
                                    End If

                                Else

                                    ' On any answer other than Yes, the selection is cleared and
                                    ' the form passes through the no-record state, which blanks
                                    ' the fields, then into the record-on-screen state, which
                                    ' re-enables the code box for another pick.
                                    Me.ctrTextBoxCódigo.RegistroSeleccionado = Nothing

                                    FormularioAcción = CatalogForm.FormularioAcciónEnum.ConNingunRegistroEnPantalla
                                    CambiarAcción()

                                    FormularioAcción = CatalogForm.FormularioAcciónEnum.ConAlgunRegistroEnPantalla
                                    CambiarAcción()

                                    Me.ctrTextBoxCódigo.Focus()

                                End If

                            Case CatalogForm.DatabaseAcciónEnum.Modificar

                                ' The order matters. The verify state fills the controls first,
                                ' and the edit state then unlocks them and bases Save on the
                                ' loaded name.
                                FormularioAcción = CatalogForm.FormularioAcciónEnum.VerificarRegistro
                                CambiarAcción()

                                objRegistro = CType(Registro, MódulosBD.Bancos.Acreedores.Registro)

                                FormularioAcción = CatalogForm.FormularioAcciónEnum.EditarRegistro
                                CambiarAcción()

                                Me.ctrNavegadorRubro.Focus()

                        End Select

                    End If

                ' The category branch reads Verificado and Código through late binding on the
                ' untyped sender and record. A picker that is not verified ends the handler with
                ' nothing changed.
                Case sender Is Me.ctrNavegadorRubro

                    If Not sender.Verificado Then Exit Sub

                    If Registro Is Nothing Then

                        If Me.ctrNavegadorRubro.Enabled Then
                            Me.ctrNavegadorRubro.Focus()
                        End If

                    Else

                        ' A chosen category shows its code in the picker and moves focus on to the
                        ' name. Without a category, focus stays on the picker if it accepts input.
                        Me.ctrNavegadorRubro.Text = Registro.Código

                        Me.ctrTextBoxNombre.Focus()

                    End If

                    ' The name handler and the notification reset run for every verified category
                    ' change, with or without a record.
                    ctrTextBoxNombre_TextChanged(sender, EventArgs.Empty)

                    ChangeNotificación("")

            End Select

        End Sub

        ''' <summary>
        ''' A search request from either picker clicks that picker's custom button in code, so
        ''' keyboard-started searches follow the same path as a mouse click on the button.
        ''' </summary>
        Private Sub ClickBuscar(sender As Object) Handles ctrCódigo.IniciarBúsqueda, ctrRubro.IniciarBúsqueda

            Select Case True

                Case sender Is Me.ctrTextBoxCódigo

                    Me.ctrTextBoxCódigo.PerformButtonCustomClick()

                Case sender Is Me.ctrNavegadorRubro

                    Me.ctrNavegadorRubro.PerformButtonCustomClick()

            End Select

        End Sub

#End Region

    End Class

End Namespace
