' This form is an inventory article catalog built on CatalogForm. Construction sizes the four
' search icons and may tint them with a style colour. Load turns the user's action parameters for
' ClaveAutorizada into CanAddNew, CanEdit and CanDelete, sets up the toolbar and the blocking
' combo, and leaves the form empty. Shown must run after Load because it checks DatabaseAcción
' against those flags, then locks the form and starts bgwProceso to load the data. FormClosing
' will not close while the worker runs, and in most states it resets the form to add mode instead
' of closing it.
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Funciones.Imágenes
Imports ZenriTor.Core.Funciones.Enumeraciones
Imports ZenriTor.JALRINIX.Funciones.Formularios
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Inventarios
    Partial Public Class Artículos
        Inherits CatalogForm

#Region "Variables"
#Region "Controles"

#End Region

#Region "Objetos Globales"
        ''' <summary>
        ''' Both tax collections are created with the form and declared WithEvents, so Handles
        ''' clauses in the class can subscribe to their events.
        ''' </summary>
        Friend WithEvents colImpuestosA As New Database.Módulos.Generales.Impuestos.Colección
        Friend WithEvents colImpuestosB As New Database.Módulos.Generales.Impuestos.Colección
#End Region

#Region "Controles Globales"
        ''' <summary>
        ''' Style attribute key used to read the lookup icon color. ColorBúsqueda holds that color, or
        ''' Nothing.
        ''' </summary>
        Private AtributoColorBúsqueda As String = M.Inventarios.Artículos.Código
        ''' <summary>
        ''' Typed as Object so that Nothing can mean the style has no such attribute. It is unboxed
        ''' with CType(..., Color) only after that check.
        ''' </summary>
        Private ColorBúsqueda As Object = Nothing
#End Region
#End Region

#Region "Inicializar"
        ''' <summary>
        ''' InitializeComponent creates the designer controls, so it has to run before any statement
        ''' below touches txtCódigo or the other controls.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            ' Llamada necesaria para el diseñador.
            InitializeComponent() : UneControles()

            ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
            InicializaControles()
            ' Each text box gets its own resized 12x12 copy, so ChangeColor below can replace one
            ' button's image without affecting the others.
            txtCódigo.ButtonCustom.Image = Imágenes.Resize(I.SearchByExample, 12, 12)
            txtDescripción.ButtonCustom.Image = Imágenes.Resize(I.SearchByExample, 12, 12)
            txtBuscar1.ButtonCustom.Image = Imágenes.Resize(I.SearchByExample, 12, 12)
            txtBuscar2.ButtonCustom.Image = Imágenes.Resize(I.SearchByExample, 12, 12)
            ' cargo la información del estilo 
            ColorBúsqueda = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(txtCódigo), AtributoColorBúsqueda)
            ' All four buttons are passed the same two colours and the same style colour, so they
            ' stay tinted alike. When no colour is found, the resized icons are left as they are.
            If ColorBúsqueda IsNot Nothing Then
                txtCódigo.ButtonCustom.Image = ChangeColor(txtCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBúsqueda, Color), True)
                txtDescripción.ButtonCustom.Image = ChangeColor(txtDescripción.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBúsqueda, Color), True)
                txtBuscar1.ButtonCustom.Image = ChangeColor(txtBuscar1.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBúsqueda, Color), True)
                txtBuscar2.ButtonCustom.Image = ChangeColor(txtBuscar2.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBúsqueda, Color), True)
            End If

            ctrNoVisible1.Visible = False
            ctrNoVisible2.Visible = False

        End Sub

        Private Sub Artículos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            Cursor = Cursors.WaitCursor
            ' -----------------------------------------------------
            txtCódigo.ButtonCustom.Image = Imágenes.Resize(I.SearchByExample, 12, 12)
            ' The código icon is rebuilt and tinted again here with the ColorBúsqueda read in the
            ' constructor. Load does not query the style again.
            If ColorBúsqueda IsNot Nothing Then txtCódigo.ButtonCustom.Image = ChangeColor(txtCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBúsqueda, Color), True)
            ' ------------------------------------------------- >
            ' Cargamos los permisos de acceso del formulario
            AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
            ' The parameter list names actions the user is denied. For example, if the list
            ' contains ParámetroEditar, CanEdit becomes False. Each flag calls GetAcciónParams
            ' separately.
            CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
            CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
            CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)
            ' ----------------------------------------------------- >

            ctrToolItemNew.Enabled = CanAddNew
            ' The toolbar buttons follow the flags exactly, so a denied action cannot be started
            ' from the toolbar.
            ctrToolItemEdit.Enabled = CanEdit
            ctrToolItemDelete.Enabled = CanDelete

            ' Agregamos todos los controles a bloquear
            ' ------------------------------------------------------
            ControlesABloquear.Add(ctrToolBar)
            ControlesABloquear.Add(ctrPanelWorkArea)
            ControlesABloquear.Add(ctrPanelInformación)
            ' ------------------------------------------------------

            For Each item As Enumeraciones.ItemStruct In GetItems(GetType(Módulos.Enumeraciones.TipoArtículosBloqueoMovimientosEnum))
                ' One combo item is added for each entry GetItems returns, in the same order. Each
                ' name is upper-cased and every M.General.Guion is replaced with M.General.Vacio.
                cmbBloqueoMovimientos.Items.Add(item.Nombre.ToUpper().Replace(M.General.Guion, M.General.Vacio))
            Next

            ' Establecemos el estado del formulario
            ' ------------------------------------------------------
            FormularioAcción = FormularioAcciónEnum.Vacio
            ' ------------------------------------------------------

            ' -----------------------------------------------------
            ActualizarEstadoFormulario()

            ' Show and Refresh inside Load make the empty form paint before Shown starts the lock
            ' and the background load.
            Show()
            Refresh()
        End Sub
        Private Sub Artículos_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
            ' Agregamos otros elementos que requieran actualizarse antes que el formulario y mantenerlos por separado
            ' Cargamos los datos en un hilo para que pueda actualizar la barra de progreso 
            Select Case DatabaseAcción
                ' Each branch keeps the requested action when it is permitted and otherwise falls
                ' back to the next permitted one. With no permission at all the action ends as
                ' Leer, because the three change branches reset it to Leer first. No action takes
                ' the first permitted one; a read request (Leer) is kept as it arrived.
                Case DatabaseAcciónEnum.Ninguna
                    ' When no permission is granted, Ninguna stays Ninguna. This differs from the
                    ' three branches below, which fall back to Leer.
                    Select Case True
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Nuevo
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Modificar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    End Select
                ' Fallback order for a Nuevo request: Nuevo, then Modificar, then Eliminar. For
                ' example, with only CanDelete True the action becomes Eliminar.
                Case DatabaseAcciónEnum.Nuevo
                    DatabaseAcción = DatabaseAcciónEnum.Leer

                    Select Case True
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Nuevo
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Modificar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    End Select
                ' Fallback order for a Modificar request: Modificar, then Eliminar, then Nuevo.
                ' For example, with CanEdit and CanDelete False and CanAddNew True, the action
                ' becomes Nuevo.
                Case DatabaseAcciónEnum.Modificar
                    DatabaseAcción = DatabaseAcciónEnum.Leer
                    Select Case True
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Modificar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Nuevo
                    End Select
                ' Fallback order for an Eliminar request: Eliminar, then Nuevo, then Modificar.
                Case DatabaseAcciónEnum.Eliminar
                    DatabaseAcción = DatabaseAcciónEnum.Leer
                    Select Case True
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Nuevo
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Modificar
                    End Select
                Case Else
            End Select

            ' The form is locked and shows progress before the worker starts, so the user cannot
            ' edit while the data loads.
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
            Refresh()
            ' Fin

            Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
            ' RunWorkerAsync throws if the worker is already busy, so the guard is needed. When
            ' the worker is busy, this load request is skipped without any notice.
            If Not bgwProceso.IsBusy = True Then bgwProceso.RunWorkerAsync(objArgumentos)
        End Sub
        Private Sub Artículos_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
            ' Enter (character 13) is always consumed. On the listed fields it moves focus forward
            ' like Tab. On the blocking combo it jumps back to txtDescripción. On any other
            ' control it does nothing.
            If e.KeyChar = Convert.ToChar(13) Then
                e.Handled = True
                Select Case True
                    Case txtCódigo Is ActiveControl
                        ProcessTabKey(True)
                    Case txtDescripción Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo1 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo2 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo3 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo4 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo5 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo6 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo7 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo8 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo9 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo10 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo11 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo12 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo13 Is ActiveControl
                        ProcessTabKey(True)
                    Case txtBuscar1 Is ActiveControl
                        ProcessTabKey(True)
                    Case txtBuscar2 Is ActiveControl
                        ProcessTabKey(True)
                    Case ctrCampo14 Is ActiveControl
                        ProcessTabKey(True)
                    Case cmbBloqueoMovimientos Is ActiveControl
                        txtDescripción.Focus()
                End Select
            End If
        End Sub
        ''' <summary>
        ''' F6 is suppressed even when no search box has focus. When one of the four does have
        ''' focus, its custom button click, the search, is triggered and the method returns.
        ''' </summary>
        Private Sub Artículos_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
            Select Case e.KeyCode
                Case Keys.F6
                    e.Handled = True
                    e.SuppressKeyPress = True
                    If txtCódigo Is ActiveControl Then txtCódigo.PerformButtonCustomClick() : Return
                    If txtDescripción Is ActiveControl Then txtDescripción.PerformButtonCustomClick() : Return
                    If txtBuscar1 Is ActiveControl Then txtBuscar1.PerformButtonCustomClick() : Return
                    If txtBuscar2 Is ActiveControl Then txtBuscar2.PerformButtonCustomClick() : Return
            End Select
        End Sub

        Private Sub Artículos_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
#Region "Controla el hilo de seguridad"
            ' Closing is refused while bgwProceso runs, so the background load is never cut off by
            ' the form closing.
            If bgwProceso.IsBusy Then
                e.Cancel = True
                Exit Sub
            End If
#End Region

            ' Si no hay cambios en el control entonces no hay mas que hacer 
            If DatabaseAcción = DatabaseAcciónEnum.Leer OrElse Parámetros = P.VieneDeMenuPrincipal Then Return

            ' Si viene del catalogo de conceptos entonces no preguntamos 
            If FormularioAcción = FormularioAcciónEnum.Seleccionar Then
                ' In selection mode a close request becomes a pick. The current record's code goes
                ' into txtCódigo, the form switches to Leer, and it stays open with focus on the
                ' description.
                txtCódigo.Text = objRegistro.Código
                FormularioAcción = FormularioAcciónEnum.Leer
                e.Cancel = True
                ActualizarEstadoFormulario()
                txtDescripción.Focus()
                Exit Sub
            End If

            ' The save prompt is only shown outside Agregar. Any answer other than Yes cancels the
            ' close. A Yes does not save here; it goes on to the reset below.
            If Modificado Then
                ' Pregunta si desea grabar los cambios 
                If FormularioAcción <> FormularioAcciónEnum.Agregar Then
                    Dim objResultado As Core.Forms.Mensaje.MensajeResultStruct = Módulos.Mensajes.ShowNotSaveMessage(Me, M.General.PreguntarGuardarCambios, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2)
                    If objResultado.Resultado <> DialogResult.Yes Then
                        ' El usuario no quiere actualizar los cambios entonces cancelar el evento 
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If

            ' Actualizamos el formulario para que puedan agregar un nuevo artículo
            If FormularioAcción <> FormularioAcciónEnum.Agregar Then
                ' Setting Vacio and then Agregar, with a refresh after each, clears the form and
                ' reopens it for a new article. The close is then cancelled. The form only really
                ' closes when it is already in Agregar, or through the Leer and main-menu exit
                ' above.
                FormularioAcción = FormularioAcciónEnum.Vacio : ActualizarEstadoFormulario()
                FormularioAcción = FormularioAcciónEnum.Agregar : ActualizarEstadoFormulario()
                txtCódigo.Focus()
                e.Cancel = True
            End If
        End Sub


#End Region

#Region "Propiedades"

#End Region

    End Class
End Namespace
