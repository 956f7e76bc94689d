' Shows the company's record in a catalog form. The data is read-only unless the user may edit and
' the database action is Update, in which case the address, phones, web page and tax regime can be
' changed and saved. Loading, saving and the tax-regime lookup all run on ctrBackgroundWorker. The
' caller locks the form and passes an Argumentos with an Operación. DoWork fills objRegistro or a
' result collection. RunWorkerCompleted then unlocks the form and moves FormularioAcción from
' Normal to Visualizar and possibly Editar through SetControlState. objRegistro is shared by all
' of these: Normal clears it, the load operation creates it, Visualizar reads it and Guardar
' writes the controls into it. Field edits go through ctrNombreFiscal_TextChanged, which sets
' Modificado and recomputes CanSave.
Imports Imágenes = ZenriTor.Core.Funciones.Imágenes
Namespace Formularios.Generales
''' <summary>
''' Uses the CatalogForm base for FormularioAcción, CanEdit, CanSave, Modificado, locking and
''' notifications. The required order is Load, then Shown, then the background load, then user
''' actions.
''' </summary>
Public Class Empresa
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Constructor"

    'Objetos y Variables Locales.
    Public WithEvents objRegistro As Database.Módulos.Generales.Empresa.Registro
    ''' <summary>
    ''' Holds the "Colores" attribute of ctrPáginaWeb's style, or Nothing when the style has none.
    ''' Only when present is it cast to Color and used to recolor the three lookup buttons.
    ''' </summary>
    Private objEstilo As Object = Nothing

    'Función que inicializa las propiedades de esta pantalla
    Public Sub New()
        'Llamada necesaria para el Diseñador.
        InitializeComponent()

        'Inicializa los controles.
        Me.InicializaControles()

        'Asignamos la imagen para el botón de la consulta de CódigoPostal
        Me.ctrCódigoPostal.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        ' The web page and tax regime buttons get the same 12 by 12 search icon as the postal code
        ' button, so all three can be recolored together below.
        Me.ctrPáginaWeb.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        Me.ctrRégimenFiscal.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)

        'Recuperamos el estilo "Colores"
        Me.objEstilo = MyBase.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrPáginaWeb), "Colores")

        'Asignamos los colores a los botones.
        If Not Me.objEstilo Is Nothing Then
            ' Recolors each resized icon with the style color, passing fully transparent black and
            ' opaque white as the fixed colors. When the style has no Colores attribute this is
            ' skipped and the plain icons stay.
            Me.ctrCódigoPostal.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrCódigoPostal.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.objEstilo, Color), True)
            Me.ctrPáginaWeb.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrPáginaWeb.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.objEstilo, Color), True)
            Me.ctrRégimenFiscal.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrRégimenFiscal.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.objEstilo, Color), True)
        End If

        'Inicializa propiedades y parámetros del Control "CodigoPostal"
        Me.ctrCódigoPostal.Usuario = Módulos.VariablesGlobales.EstructuraGlobal.CódigoPostal.Usuario
        ' The control's user and country are copied from the global postal code settings before
        ' any lookup can start.
        Me.ctrCódigoPostal.País = Módulos.VariablesGlobales.EstructuraGlobal.CódigoPostal.País
        ' CausesValidation follows BuscarColoniasAutomáticamente. The same parameter decides in
        ' ctrNombreFiscal_TextChanged whether a postal code change clears the colony.
        Me.ctrCódigoPostal.CausesValidation = Módulos.VariablesGlobales.EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente
        ' Both telephone controls validate their area code on their own only when
        ' ValidarClavesLada is set. Their ErrorClaveLada events are handled by
        ' ClaveLadaNoSeLocalizó.
        Me.ctrTeléfono1.AutoValidar = Módulos.VariablesGlobales.EstructuraGlobal.Parámetros.ValidarClavesLada
        Me.ctrTeléfono2.AutoValidar = Módulos.VariablesGlobales.EstructuraGlobal.Parámetros.ValidarClavesLada
    End Sub

    'Evento que se ejecuta al inicializar el formulario....
    Private Shadows Sub FormLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' The wait cursor set here stays until RunWorkerCompleted resets it after a completed load
        ' or a failure.
        Me.Cursor = Cursors.WaitCursor

        'Recuperamos los privilegios para está ventana
        Me.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' Each permission is the inverse of membership: CanAddNew is True only when the user's
        ' action parameters do not contain ParámetroAgregar. Edit and delete follow the same rule
        ' with their own constants. CanEdit later gates both the Editar state and CanSave.
        Me.CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        Me.CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        Me.CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

        'Formularios y Controles que serán bloqueados durante cada proceso.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        ' Starting in Normal makes SetControlState disable and clear every field and drop
        ' objRegistro until the background load arrives.
        Me.FormularioAcción = FormularioAcciónEnum.Normal

        'Establecemos el estado de los controles.
        Me.SetControlState()

        'Mostramos el formulario.
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Runs once the form is visible. It locks the form, shows progress and starts the
    ''' CargandoInformación operation; RunWorkerCompleted releases the lock and fills the fields.
    ''' </summary>
    Private Sub FormShown(sender As Object, e As EventArgs) Handles Me.Shown
        'Mandamos llamar al evento que carga la información del registro.
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
        Me.Refresh()

        'Creamos los argumentos y ejecutamos el proceso.
        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        ' RunWorkerAsync throws if the worker is already running, so the request is made only when
        ' the worker is idle.
        If Not Me.ctrBackgroundWorker.IsBusy Then
            Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
        End If
    End Sub

#End Region

#Region "Metodos Privados"

    'Evento que se ejecuta cuando se presiona cualquier tecla
    Private Sub FormKeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter acts like Tab for the listed fields, moving forward in tab order. On the tax
        ' regime field it wraps to ctrNombreComercial, since SetControlState never enables
        ' ctrNombreFiscal. Setting Handled keeps the Enter character from being processed by the
        ' control.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            'Marcamos que fue tratado.
            e.Handled = True

            'Brincamos al siguiente control.
            Select Case True
                Case Me.ctrNombreFiscal Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrNombreComercial Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrCalle Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrNúmeroExterior Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrNúmeroInterior Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrCódigoPostal Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrColonia Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrCiudad Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrMunicipio Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrEstado Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrPaís Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                ' The telephone fields are matched through their inner MaskedTextBox rather than
                ' the outer control.
                Case Me.ctrTeléfono1.MaskedTextBox Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrTeléfono2.MaskedTextBox Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrPáginaWeb Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrRFC Is Me.ActiveControl
                    Me.ProcessTabKey(True)
                Case Me.ctrRégimenFiscal Is Me.ActiveControl
                    Me.ctrNombreComercial.Focus()
            End Select
        End If
    End Sub

    'Evento que se ejecuta cuando se presionar una tecla.
    Private Sub FormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F6 opens the lookup of whichever of the three search fields has focus. SuppressKeyPress
        ' keeps the key from reaching that control.
        Select Case e.KeyCode
            Case Keys.F6
                'Marcamos que fue tratado.
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ctrCódigoPostal Is Me.ActiveControl Then
                    ' The postal code lookup calls its click handler directly. The other two raise
                    ' their button click so their own ButtonCustomClick handlers run.
                    Me.ctrCódigoPostal_ButtonCustomClick(Me.ctrCódigoPostal, EventArgs.Empty)
                End If
                If Me.ctrPáginaWeb Is Me.ActiveControl Then
                    Me.ctrPáginaWeb.PerformButtonCustomClick()
                End If
                If Me.ctrRégimenFiscal Is Me.ActiveControl Then
                    Me.ctrRégimenFiscal.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    'Evento que se ejecuta cuando el formulario es cerrado...
    Private Sub Empresa_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Evaluamos si la thread está ocupada...
        If Me.ctrBackgroundWorker.IsBusy = True Then
            'Cancelamos la operación...
            e.Cancel = True
        Else
            ' Closing is always refused while the worker runs. Otherwise, if there are unsaved
            ' edits the user is asked, and any answer but Yes keeps the form open. A successful
            ' save clears Modificado before setting DialogResult, so that close is not questioned.
            If Me.Modificado = True AndAlso Módulos.Mensajes.ShowNotSaveMessage(Me, Módulos.Constantes.PreguntarGuardarCambios, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "Aviso", True, Nothing, 0).Resultado <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub

    'Función que controla el estado de los controles.
    Private Sub SetControlState()
        ' Normal disables and clears everything. Editar enables the editable fields without
        ' reloading them. Visualizar disables the fields and copies objRegistro into them, so it
        ' needs objRegistro loaded, and Editar needs Visualizar to have run first.
        Select Case MyBase.FormularioAcción
            Case FormularioAcciónEnum.Normal
                ' Only Close stays enabled; Save is off until Editar.
                Me.SetButtonsState(False, True, False, False, False, False, False)

                'Nos aseguramos que sea un objeto nulo
                Me.objRegistro = Nothing

                'Deshabilitamos los controles.
                Me.ctrNombreFiscal.Enabled = False
                Me.ctrNombreComercial.Enabled = False
                Me.ctrCalle.Enabled = False
                Me.ctrNúmeroExterior.Enabled = False
                Me.ctrNúmeroInterior.Enabled = False
                Me.ctrCódigoPostal.Enabled = False
                Me.ctrColonia.Enabled = False
                Me.ctrCiudad.Enabled = False
                Me.ctrMunicipio.Enabled = False
                Me.ctrEstado.Enabled = False
                Me.ctrPaís.Enabled = False
                Me.ctrTeléfono1.Enabled = False
                Me.ctrTeléfono2.Enabled = False
                Me.ctrRFC.Enabled = False
                Me.ctrPáginaWeb.Enabled = False
                Me.ctrRégimenFiscal.Enabled = False

                'Limpiamos los controles...
                Me.ctrNombreFiscal.Text = String.Empty
                Me.ctrNombreComercial.Text = String.Empty
                Me.ctrCalle.Text = String.Empty
                Me.ctrNúmeroExterior.Text = String.Empty
                Me.ctrNúmeroInterior.Text = String.Empty
                ' The postal code is numeric, so it is cleared to 0. In
                ' ctrNombreFiscal_TextChanged that also disables its lookup button.
                Me.ctrCódigoPostal.Value = 0
                Me.ctrColonia.Text = String.Empty
                Me.ctrCiudad.Text = String.Empty
                Me.ctrMunicipio.Text = String.Empty
                Me.ctrEstado.Text = String.Empty
                Me.ctrPaís.Text = String.Empty
                Me.ctrTeléfono1.Text = String.Empty
                Me.ctrTeléfono2.Text = String.Empty
                Me.ctrRFC.Text = String.Empty
                Me.ctrPáginaWeb.Text = String.Empty
                Me.ctrRégimenFiscal.Text = String.Empty
                ' Clearing the selected regime keeps CanSave false until a regime is chosen again.
                Me.ctrRégimenFiscal.RegistroSeleccionado = Nothing

                'Actualizamos el estado del formulario.
                Me.ctrNombreFiscal_TextChanged(Me.ctrNombreFiscal, EventArgs.Empty)

                'Actualizamos la bandera..
                Me.Modificado = False
            Case FormularioAcciónEnum.Editar
                ' Save starts out following CanEdit, but the TextChanged call below then sets
                ' ctrGuardar from CanSave.
                Me.SetButtonsState(Me.CanEdit, True, False, False, False, False, False)

                'Habilitamos los controles.
                Me.ctrNombreFiscal.Enabled = False
                Me.ctrNombreComercial.Enabled = True
                Me.ctrCalle.Enabled = True
                Me.ctrNúmeroExterior.Enabled = True
                Me.ctrNúmeroInterior.Enabled = True
                Me.ctrCódigoPostal.Enabled = True
                Me.ctrColonia.Enabled = True
                Me.ctrCiudad.Enabled = True
                Me.ctrMunicipio.Enabled = True
                Me.ctrEstado.Enabled = True
                Me.ctrPaís.Enabled = True
                Me.ctrTeléfono1.Enabled = True
                Me.ctrTeléfono2.Enabled = True
                Me.ctrRFC.Enabled = False
                Me.ctrPáginaWeb.Enabled = True
                Me.ctrRégimenFiscal.Enabled = True

                'Actualizamos la bandera..
                Me.ctrNombreFiscal_TextChanged(Me.ctrNombreFiscal, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.Visualizar
                Me.SetButtonsState(False, True, False, False, False, False, False)

                'Deshabilitamos los controles.
                Me.ctrNombreFiscal.Enabled = False
                Me.ctrNombreComercial.Enabled = False
                Me.ctrCalle.Enabled = False
                Me.ctrNúmeroExterior.Enabled = False
                Me.ctrNúmeroInterior.Enabled = False
                Me.ctrCódigoPostal.Enabled = False
                Me.ctrColonia.Enabled = False
                Me.ctrCiudad.Enabled = False
                Me.ctrMunicipio.Enabled = False
                Me.ctrEstado.Enabled = False
                Me.ctrPaís.Enabled = False
                Me.ctrTeléfono1.Enabled = False
                Me.ctrTeléfono2.Enabled = False
                Me.ctrRFC.Enabled = False
                Me.ctrPáginaWeb.Enabled = False
                Me.ctrRégimenFiscal.Enabled = False

                'Mostramos la información
                With Me.objRegistro
                    ' The working company's NombreFiscal takes precedence; the record's own value
                    ' is used only when the working company's equals ValorNulo. RFC below follows
                    ' the same rule.
                    If Módulos.VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal <> Módulos.Constantes.ValorNulo Then
                        Me.ctrNombreFiscal.Text = Módulos.VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal
                    Else
                        Me.ctrNombreFiscal.Text = .NombreFiscal
                    End If
                    Me.ctrNombreComercial.Text = .NombreComercial
                    Me.ctrCalle.Text = .Domicilio.Calle
                    Me.ctrNúmeroExterior.Text = .Domicilio.NúmeroExterior
                    Me.ctrNúmeroInterior.Text = .Domicilio.NúmeroInterior
                    ' A non-numeric postal code shows as 0: for example "05000" becomes 5000 and
                    ' "S/N" becomes 0. IIf evaluates both branches, so the record value is read
                    ' either way.
                    Me.ctrCódigoPostal.Value = IIf(IsNumeric(.Domicilio.CódigoPostal), .Domicilio.CódigoPostal, 0)
                    Me.ctrCódigoPostal.Verificado = True
                    Me.ctrColonia.Text = .Domicilio.Colonia
                    Me.ctrCiudad.Text = .Domicilio.Ciudad
                    Me.ctrMunicipio.Text = .Domicilio.Municipio
                    Me.ctrEstado.Text = .Domicilio.Estado
                    Me.ctrPaís.Text = .Domicilio.País
                    Me.ctrTeléfono1.Text = .Teléfono1
                    Me.ctrTeléfono2.Text = .Teléfono2
                    If Módulos.VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RFC <> Módulos.Constantes.ValorNulo Then
                        Me.ctrRFC.Text = Módulos.VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RFC
                    Else
                        Me.ctrRFC.Text = .RFC
                    End If
                    Me.ctrPáginaWeb.Text = .PáginaWeb
                    ' The field shows the regime's code, while RegistroSeleccionado keeps the
                    ' whole record that CanSave and Guardar rely on.
                    Me.ctrRégimenFiscal.Text = .RégimenFiscal.Código
                    Me.ctrRégimenFiscal.RegistroSeleccionado = .RégimenFiscal
                End With

                'Actualizamos la bandera.
                Me.ctrNombreFiscal_TextChanged(Me.ctrNombreFiscal, EventArgs.Empty)
                Me.Modificado = False
        End Select
    End Sub

    'Evento que se ejecuta cuando cambia la acción de la base de datos.
    Private Sub Empresa_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    'Evento que se ejecuta cuando cambia la acción de la barra de herramientas.
    Private Sub Empresa_ToolBarItemActionChange(pinOpción As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    'Función que controla el estado de los botones.
    Private Sub SetButtonsState(Optional ByVal pinSave As Boolean = True, Optional ByVal pinClose As Boolean = True, Optional ByVal pinNew As Boolean = True, Optional ByVal pinEdit As Boolean = True, Optional ByVal pinDelete As Boolean = True, Optional ByVal pinSearch As Boolean = True, Optional ByVal pinPrint As Boolean = True)
        'Botones de la Barra de Herramientas
        Me.ctrToolItemSave.Enabled = pinSave
        ' Save and Close each drive both the toolbar item and the matching form button, ctrGuardar
        ' or ctrCancelar.
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = pinClose
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        ' A hidden toolbar item is always left disabled, whatever the argument; a visible one
        ' takes the argument.
        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, pinNew)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, pinEdit)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, pinDelete)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, pinSearch)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, pinPrint)
    End Sub

    'Evento que se ejecuta cuando no es localizada la clave lada
    Private Sub ClaveLadaNoSeLocalizó(sender As Object) Handles ctrTeléfono1.ErrorClaveLada, ctrTeléfono2.ErrorClaveLada
        'Si es un asunto de localidad obtenemos las colonias del código
        Módulos.Mensajes.ShowClaveLadaNoLocalizada(Me, 0)
    End Sub

    'Evento que se ejecuta cuando se presiona la tecla de búsqueda de código
    Private Sub ctrCódigoPostal_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrCódigoPostal.ButtonCustomClick
        'Buscamos el código de área
        Me.ctrCódigoPostal.IniciaValidación()
    End Sub

    'Evento que se ejecuta cuando se inicia la búsqueda.
    Private Sub ctrCódigoPostal_IniciaVerificación(sender As Object) Handles ctrCódigoPostal.IniciaVerificación
        'Bloqueamos los controles
        Me.BloquearControles(True)
        ' Every branch of ctrCódigoPostal_CódigoPostalVerificado releases the lock and progress
        ' started here.
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Módulos.Constantes.MensajeBuscandoInformación)
        Me.Refresh()
    End Sub

    'Evento que se ejecuta al validar
    Private Sub ctrCódigoPostal_CódigoPostalVerificado(sender As Object) Handles ctrCódigoPostal.CódigoPostalVerificado
        ' Branches on how many colonies the postal code returned. One fills every address field.
        ' Several fill city, municipality and state and ask for the colony. None asks the user
        ' whether to keep the code.
        Select Case Me.ctrCódigoPostal.Colonias.Rows.Count
            Case 1
                'Asignamos la información.
                Me.ctrColonia.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Módulos.Aplicaciones.FieldNombreColonia).ToString.ToUpper
                Me.ctrCiudad.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Módulos.Aplicaciones.FieldNombreCiudad).ToString.ToUpper
                Me.ctrMunicipio.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Módulos.Aplicaciones.FieldNombreMunicipio).ToString.ToUpper
                Me.ctrEstado.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Módulos.Aplicaciones.FieldNombreEstado).ToString.ToUpper
                ' The country is always the ValorPaís constant, not a column of the lookup.
                Me.ctrPaís.Text = Módulos.Constantes.ValorPaís
                Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)

                'Marcamos que fue no es necesario proceso de búsqueda
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                ' Focus moves on to the first telephone, past the address fields just filled.
                Me.ctrTeléfono1.Focus()
            Case Is > 1
                'Mostramos los valores.
                Me.ctrCiudad.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Módulos.Aplicaciones.FieldNombreCiudad).ToString.ToUpper
                Me.ctrMunicipio.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Módulos.Aplicaciones.FieldNombreMunicipio).ToString.ToUpper
                Me.ctrEstado.Text = Me.ctrCódigoPostal.Colonias.Rows(0)(Módulos.Aplicaciones.FieldNombreEstado).ToString.ToUpper
                Me.ctrPaís.Text = Módulos.Constantes.ValorPaís
                Me.ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelecciónColonia)

                'Mostramos la pantalla de selección
                Dim objColonias As New Especiales.SeleccionarColonia

                'Cargamos el listado de colonias
                For Each objFila In Me.ctrCódigoPostal.Colonias.Select(String.Empty, Módulos.Aplicaciones.FieldNombreColonia)
                    objColonias.CargarColonia(objFila(Módulos.Aplicaciones.FieldNombreColonia).ToString.ToUpper)
                Next

                'Mostramos y destruimos la ventana.
                Me.ctrColonia.Text = Módulos.Constantes.ValorNulo
                If objColonias.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
                    Me.ctrColonia.Text = objColonias._Colonia
                End If
                ' The dialog is disposed explicitly because a form shown with ShowDialog is not
                ' disposed when it closes.
                objColonias.Dispose()
                objColonias = Nothing
                If Me.ctrColonia.Text = Módulos.Constantes.ValorNulo Then
                    ' Without a chosen colony, the postal code is reset to 0 and focus returns to
                    ' it for another try.
                    Me.ctrCódigoPostal.Value = 0
                    Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)

                    'Marcamos que fue no es necesario proceso de búsqueda
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.ctrCódigoPostal.Focus()
                Else
                    Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)

                    'Marcamos que fue no es necesario proceso de búsqueda
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.ctrTeléfono1.Focus()
                End If
            ' Reached when the lookup returned no rows.
            Case Else
                'Reestablecemos el cursor en el control...
                Me.Cursor = Cursors.Default

                'No se detectaron colonias para dicho punto de referencia...
                If Módulos.Mensajes.ShowCódigoPostalNoLocalizado(Nothing, 0).Resultado = Windows.Forms.DialogResult.No Then
                    Me.ctrCódigoPostal.Value = 0
                    Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)

                    'Marcamos que fue no es necesario proceso de búsqueda
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.ctrCódigoPostal.Focus()
                Else
                    Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)

                    'Marcamos que fue no es necesario proceso de búsqueda
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.ctrColonia.Focus()
                End If
        End Select
    End Sub

#End Region

#Region "SearchTextBoxX"

    'Evento que se ejecuta cuando se debe esperar por la selección de un valor...
    Private Sub ctrRégimenFiscal_EsperandoSelección(sender As Object) Handles ctrRégimenFiscal.EsperandoSelección
        Me.ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
    End Sub

    'Evento que se ejecuta cuando cambia el registro seleccionado
    Private Sub ctrRégimenFiscal_RegistroChanged(sender As Object, e As Object) Handles ctrRégimenFiscal.RegistroChanged
        ' Acts only for the tax regime control, and only when its Bloquear is True (the double Not
        ' reduces to that). A Nothing record returns focus to the field. Otherwise the record's
        ' Código is written into the text and focus moves to ctrNombreComercial.
        If sender Is Me.ctrRégimenFiscal = True AndAlso Not CBool(Not sender.Bloquear) Then
            If e Is Nothing Then
                If Me.ctrRégimenFiscal.Enabled = True Then
                    Me.ctrRégimenFiscal.Focus()
                End If
            Else
                Me.ctrRégimenFiscal.Text = e.Código
                Me.ctrNombreComercial.Focus()
            End If
            ' CanSave is recomputed here. Callers that set RegistroSeleccionado after this call
            ' run ctrNombreFiscal_TextChanged again.
            Me.ctrNombreFiscal_TextChanged(sender, EventArgs.Empty)
            Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)
        End If
    End Sub

    ''' <summary>
    ''' Routes the control's IniciarBúsqueda event through the same path as its search button.
    ''' </summary>
    Private Sub ctrRégimenFiscal_IniciarBúsqueda(sender As Object) Handles ctrRégimenFiscal.IniciarBúsqueda
        If sender Is Me.ctrRégimenFiscal = True Then
            Me.ctrRégimenFiscal.PerformButtonCustomClick()
        End If
    End Sub

    'Evento que se ejecuta cuando se presiona el botón de búsqueda del régimen fiscal
    Private Sub ctrRégimenFiscal_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrRégimenFiscal.ButtonCustomClick
        ' Does nothing unless the parent of the clicked control has Bloquear True.
        If Not sender.Parent.Bloquear Then Exit Sub

        Dim objArgumentos As Clases.BackgroundWorker.Argumentos
        ' An empty field opens the interactive search dialog at once. Any text is looked up on the
        ' worker instead, by exact code or by description.
        If sender Is Me.ctrRégimenFiscal AndAlso Me.ctrRégimenFiscal.Text.Trim.Length = 0 Then
            'Mostramos la pantalla de búsqueda.
            Dim objSeleccionado As Object = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.SATREGFIS, Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, "Búsqueda de Régimen Fiscal del SAT...", 0, String.Empty, False)
            If objSeleccionado IsNot Nothing Then
                ' RegistroChanged runs before RegistroSeleccionado is set, so
                ' ctrNombreFiscal_TextChanged is called again afterwards to re-evaluate CanSave
                ' with the new record.
                Me.ctrRégimenFiscal_RegistroChanged(Me.ctrRégimenFiscal, objSeleccionado)
                Me.ctrRégimenFiscal.RegistroSeleccionado = objSeleccionado
                Me.ctrNombreFiscal_TextChanged(sender, EventArgs.Empty)
            End If
        Else
            'Bloqueamos los controles.
            Me.BloquearControles(True)
            Me.ChangeProgresoControl(True, True)
            Me.ChangeNotificación(Módulos.Constantes.MensajeBuscandoInformación)
            Me.Refresh()

            'Creamos los argumentos y ejecutamos el proceso.
            objArgumentos = Nothing
            If sender Is Me.ctrRégimenFiscal = True Then
                ' DoWork reads the search text from ctrRégimenFiscal.Text; it is not carried in
                ' the arguments.
                objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRégimenFiscalSAT}
            End If
            If objArgumentos IsNot Nothing AndAlso Not Me.ctrBackgroundWorker.IsBusy Then
                Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
            End If
        End If
    End Sub

#End Region

#Region "Controles"

    'Evento que se ejecuta cuando se presiona el botón de la página web
    Private Sub ctrPáginaWeb_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrPáginaWeb.ButtonCustomClick
        ' The button is enabled only while the web page field has text, and that text is handed to
        ' the NPIRWEB application.
        If Me.ctrPáginaWeb.ButtonCustom.Enabled Then
            Me.ChangeNotificación("Abriendo la página web...")
            Módulos.Aplicaciones.EjecutaAplicación(Módulos.Aplicaciones.AplicacionesEnum.NPIRWEB, Me.ctrPáginaWeb.Text, Nothing, DatabaseAcciónEnum.Ninguno, False, Nothing)
            Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)
        End If
    End Sub

    'Evento que se ejecuta cuando un control recibe el foco
    Private Sub ctrNombreFiscal_GotFocus(sender As Object, e As EventArgs) Handles ctrNombreFiscal.GotFocus, ctrNombreComercial.GotFocus, ctrCalle.GotFocus, ctrNúmeroExterior.GotFocus, ctrNúmeroInterior.GotFocus, ctrColonia.GotFocus, ctrCiudad.GotFocus, ctrMunicipio.GotFocus, ctrEstado.GotFocus, ctrPaís.GotFocus, ctrPáginaWeb.GotFocus, ctrRFC.GotFocus, ctrRégimenFiscal.GotFocus
        ' Shows a "used / maximum" character count for text boxes: 12 characters in a field with
        ' MaxLength 100 gives "12 / 100". RecalcLayout runs only when the panel's visibility
        ' changes, so the status bar makes room for it.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    'Evento que se ejecuta cuando un control pierde el foco
    Private Sub ctrNombreFiscal_LostFocus(sender As Object, e As EventArgs) Handles ctrNombreFiscal.LostFocus, ctrNombreComercial.LostFocus, ctrCalle.LostFocus, ctrNúmeroExterior.LostFocus, ctrNúmeroInterior.LostFocus, ctrColonia.LostFocus, ctrCiudad.LostFocus, ctrMunicipio.LostFocus, ctrEstado.LostFocus, ctrPaís.LostFocus, ctrPáginaWeb.LostFocus, ctrRFC.LostFocus, ctrRégimenFiscal.LostFocus
        ' Hides the counter again when the field loses focus, with the same relayout rule.
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    'Evento que se ejecuta cuando cambia el contenido de un control
    Private Sub ctrNombreFiscal_TextChanged(sender As Object, e As EventArgs) Handles ctrNombreFiscal.TextChanged, ctrNombreComercial.TextChanged, ctrCalle.TextChanged, ctrNúmeroExterior.TextChanged, ctrNúmeroInterior.TextChanged, ctrCódigoPostal.ValueChanged, ctrColonia.TextChanged, ctrCiudad.TextChanged, ctrMunicipio.TextChanged, ctrEstado.TextChanged, ctrPaís.TextChanged, ctrTeléfono1.TextChanged, ctrTeléfono2.TextChanged, ctrPáginaWeb.TextChanged, ctrRFC.TextChanged, ctrRégimenFiscal.TextChanged
        ' Shared by every editable field and also called directly after state changes. It exits
        ' unless the sender's Bloquear is True. Otherwise it marks Modificado, updates the counter
        ' and lookup buttons, and recomputes CanSave.
        If Not sender.Bloquear Then Exit Sub

        'Marcamos que hubo cambios.
        Me.Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " & FormatNumber(sender.MaxLength, 0)
        End If

        'Actualizamos los botones de los controles.
        Me.ctrCódigoPostal.ButtonCustom.Enabled = Me.ctrCódigoPostal.Value > 0
        ' With automatic colony search on, a new postal code discards the old colony so the two
        ' cannot stay mismatched.
        If sender Is Me.ctrCódigoPostal AndAlso Módulos.VariablesGlobales.EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente Then
            Me.ctrColonia.Text = String.Empty
        End If
        Me.ctrPáginaWeb.ButtonCustom.Enabled = Me.ctrPáginaWeb.Text.Length > 0
        Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)

        'Evaluamos si es posible grabar la información.
        Me.CanSave = Me.CanEdit AndAlso Me.FormularioAcción = FormularioAcciónEnum.Editar
        Me.CanSave = Me.CanSave AndAlso Not Me.ctrNombreFiscal.Text.Trim.Length < 10
        Me.CanSave = Me.CanSave AndAlso Me.ctrTeléfono1.IsValid() AndAlso Me.ctrTeléfono2.IsValid()
        Me.CanSave = Me.CanSave AndAlso (Me.ctrRFC.Text.Trim = String.Empty OrElse Not Me.ctrRFC.Text.Trim.Length < 12)
        Me.CanSave = Me.CanSave AndAlso Me.ctrRégimenFiscal.RegistroSeleccionado IsNot Nothing AndAlso Me.ctrRégimenFiscal.RegistroSeleccionado.Código <> String.Empty
        ' Only ctrGuardar follows CanSave here; the toolbar Save item keeps what SetButtonsState
        ' gave it.
        Me.ctrGuardar.Enabled = Me.CanSave
    End Sub

#End Region

#Region "Cancelar y Guardar"

    'Evento que se ejecuta cuando se presiona el botón de cancelar
    Private Shadows Sub ctrCancelar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        ' Handles both buttons, and does nothing unless the clicked button's parent has Bloquear
        ' True.
        If Not sender.Parent.Bloquear Then Exit Sub

        If True = (sender Is Me.ctrGuardar) Then
            'Desactivamos los controles de la pantalla.
            Me.BloquearControles(True)
            Me.ChangeProgresoControl(True, True)
            Me.ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
            Me.Refresh()

            'Grabamos la información.
            With Me.objRegistro
                ' Every field is copied into objRegistro on the UI thread before the worker
                ' starts, so DoWork only has to call UpdateRecord.
                .NombreFiscal = Me.ctrNombreFiscal.Text
                .NombreComercial = Me.ctrNombreComercial.Text
                .Domicilio.Calle = Me.ctrCalle.Text
                .Domicilio.NúmeroExterior = Me.ctrNúmeroExterior.Text
                .Domicilio.NúmeroInterior = Me.ctrNúmeroInterior.Text
                .Domicilio.Colonia = Me.ctrColonia.Text
                ' The numeric postal code is turned back into text with FormatoCódigoPostal, the
                ' reverse of the IsNumeric conversion in Visualizar.
                .Domicilio.CódigoPostal = Format(Me.ctrCódigoPostal.Value, Módulos.Constantes.FormatoCódigoPostal)
                .Domicilio.Ciudad = Me.ctrCiudad.Text
                .Domicilio.Municipio = Me.ctrMunicipio.Text
                .Domicilio.Estado = Me.ctrEstado.Text
                .Domicilio.País = Me.ctrPaís.Text
                .Teléfono1 = Me.ctrTeléfono1.Text
                .Teléfono2 = Me.ctrTeléfono2.Text
                .RFC = Me.ctrRFC.Text
                .PáginaWeb = Me.ctrPáginaWeb.Text
                ' The selected regime must be a Sat.RégimenFiscal.Registro for this cast; CanSave
                ' has already required that a selection exists.
                .RégimenFiscal = CType(Me.ctrRégimenFiscal.RegistroSeleccionado, Database.Módulos.Sat.RégimenFiscal.Registro)
            End With

            'Creamos los argumentos y ejecutamos el proceso.
            Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
            If Not Me.ctrBackgroundWorker.IsBusy Then
                Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
            End If
        ElseIf True = (sender Is Me.ctrCancelar) Then
            ' Setting DialogResult closes a modal form, which passes through Empresa_FormClosing
            ' and its unsaved-changes prompt.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    'Evento que se ejecuta cuando el Thread de trabajo inicia...
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        'Convertimos el objeto e.Argument in objeto de Tipo Argumentos
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Argument

        ' Runs on a worker thread. Exceptions are caught and packed into the arguments, so
        ' RunWorkerCompleted receives an Argumentos in e.Result even after a failure.
        Try
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' The load creates a fresh record and fills it with no parameters.
                    Me.objRegistro = New Database.Módulos.Generales.Empresa.Registro
                    Me.objRegistro.FillRecord(Nothing)
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Saving relies on objRegistro already holding the values Guardar copied in.
                    Me.objRegistro.UpdateRecord()
                Case Clases.BackgroundWorker.OperacionesEnum.GetRégimenFiscalSAT
                    'Asignamos el resultado del proceso...
                    objArgumentos.Resultado = New Database.Módulos.Sat.RégimenFiscal.Colección()

                    'Recuperamos la información de SAT
                    Dim strBúsqueda As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrRégimenFiscal.Text)
                    ' Matches rows whose code equals the typed text exactly or whose description
                    ' contains it, ordered by code. The text is escaped for MySQL before it goes
                    ' inside the quoted literals. Typing "ABC" finds code "ABC" and any
                    ' description containing "ABC".
                    objArgumentos.Resultado.GetSATInformación(New Core.Database.Parámetros With {.Where = Database.Módulos.Sat.RégimenFiscal.FieldCódigo & "= '" & strBúsqueda & "' OR " & Database.Módulos.Sat.RégimenFiscal.FieldDescripción & " LIKE '%" & strBúsqueda & "%'", .OrderBy = Database.Módulos.Sat.RégimenFiscal.FieldCódigo})
            End Select

            'Asignamos el valor de que todo terminó perfectamente...
            objArgumentos.OperaciónCorrecta = True

            'Retornamos el valor al hilo principal...
            e.Result = objArgumentos
        Catch ex As Exception
            'Capturamos la excepcón para que pueda ser evaluada en el evento RunWorkerCompleted
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

    'Evento que se ejecuta cuando el BackgroundWorker ha terminado.
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        'Obtenemos el resultado del DoWork
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Result
        ' Runs on the UI thread after DoWork. On success the form is unlocked and the operation
        ' decides the next step; on a captured exception the form is unlocked and an error is
        ' shown.
        If objArgumentos.OperaciónCorrecta = True Then
            'Reestablecemos el estado del formulario.
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Asignamos el estado del formulario al momento de filtrar los datos...
                    Me.FormularioAcción = FormularioAcciónEnum.Visualizar
                    Me.SetControlState()

                    'Evaluamos si es necesario editar la pantalla normal...
                    If Me.CanEdit = True AndAlso Me.DatabaseAcción = DatabaseAcciónEnum.Update Then
                        Me.FormularioAcción = FormularioAcciónEnum.Editar
                        Me.SetControlState()
                        Me.Modificado = False
                        Me.ctrNombreComercial.Focus()
                    End If

                    'Mensaje de Operación correcta...
                    Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)
                    Me.Cursor = Cursors.Default
                    ' Exit Sub skips the closing check at the end of this handler.
                    Exit Sub
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Copiamos el registro grabado en la empresa de trabajo...
                    Me.objRegistro.Clonar(Módulos.VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo)

                    'Inicializamos el registro.
                    Módulos.VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.InicializaRegistro()

                    'Asignamos la respuesta...
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                    Exit Sub
                Case Clases.BackgroundWorker.OperacionesEnum.GetRégimenFiscalSAT
                    ' With text typed, a single result whose code equals the text exactly is
                    ' selected directly. Anything else opens the control's picker with code and
                    ' description columns 100 and 300 wide. With no text, the picker shows
                    ' whatever came back.
                    If Me.ctrRégimenFiscal.Text.Length > 0 Then
                        If Not objArgumentos.Resultado Is Nothing AndAlso objArgumentos.Resultado.Count = 1 AndAlso objArgumentos.Resultado(0).Código = Me.ctrRégimenFiscal.Text Then
                            'Colocamos el objeto seleccionado
                            Me.ctrRégimenFiscal.RegistroSeleccionado = objArgumentos.Resultado(0)

                            'Generamos el evento de cambio de campos...
                            Me.ctrRégimenFiscal_RegistroChanged(Me.ctrRégimenFiscal, Me.ctrRégimenFiscal.RegistroSeleccionado)
                        Else
                            'Buscamos el código proporcionado...
                            Me.ctrRégimenFiscal.BuscarRegistro(objArgumentos.Resultado, New String() {Database.Módulos.Sat.RégimenFiscal.FieldCódigo, Database.Módulos.Sat.RégimenFiscal.FieldDescripción}, New Integer() {100, 300})
                        End If
                    Else
                        If Not objArgumentos.Resultado Is Nothing Then
                            'Buscamos el código proporcionado...
                            Me.ctrRégimenFiscal.BuscarRegistro(objArgumentos.Resultado, New String() {Database.Módulos.Sat.RégimenFiscal.FieldCódigo, Database.Módulos.Sat.RégimenFiscal.FieldDescripción}, New Integer() {100, 300})
                        End If
                    End If
            End Select
        ElseIf objArgumentos.HasExcepción = True Then
            ' MySQL errors use the application's error message box. Any other exception unlocks the
            ' form, clears the progress indicator and shows the exception's message.
            If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                'Mensaje de Operación correcta...
                Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                Me.Cursor = Cursors.Default

                'Mostramos un mensaje con el error de tipo MySql....
                Módulos.Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Aviso", True, Nothing, 0)
            Else
                'Mensaje de Operación correcta...
                Me.ChangeNotificación(Módulos.Constantes.VerificaciónTerminada)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                Me.Cursor = Cursors.Default

                'Mostramos un mensaje con el error.
                MessageBox.Show(Me, objArgumentos.Excepción.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        'Destruimos los datos almacenandos.
        If objArgumentos.Operación = 0 Then
            'Asignamos la respuesta...
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguno
            ' Reached after any failure or after a regime lookup, since load and save return
            ' early. When the operation's value is 0, the database action is reset and the form
            ' closes.
            Me.Close()
        End If

    End Sub

#End Region

End Class
End Namespace
