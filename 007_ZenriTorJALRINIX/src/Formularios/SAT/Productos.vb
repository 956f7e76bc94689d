Option Compare Binary
Option Explicit On
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.SAT
Partial Public Class Productos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Button-image color read from the code field's style in the constructor and reused by
    ''' ___DatabaseActionChanged.
    ''' </summary>
    Private iconoOriginalBotonCustomTextBoxXClave As Object

#Region "Propiedades de la clase"
    ''' <summary>
    ''' Objeto Registro que contiene la información del registro de la base de 
    ''' datos seleccionado.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Sat.Producto.Registro

#End Region


#Region "Constructores"
    ''' <summary>
    ''' InitializeComponent must run before InicializaControles, and both before the style is read
    ''' from ctrCódigo.
    ''' </summary>
    Public Sub New()

        ' Inicialización de variable(s).
        Me.iconoOriginalBotonCustomTextBoxXClave = Nothing

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Llamada necesaria para inicializar todos los controles de cada formulario
        ' que hereda de la clase genérica ZenriTor.Core.Forms.Templates.CatalogForm y los introduce en la colección principal
        ' de controles de la clase base.
        Me.InicializaControles()

        Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Iconos.Buscador_Magnifier_16x16, 12, 12)
        ' Nothing when the style defines no button-image color. In that case the resized icon
        ' keeps its own colors.
        Me.iconoOriginalBotonCustomTextBoxXClave = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrCódigo), EstiloATransformar.ButtonCustomImage)
        If Me.iconoOriginalBotonCustomTextBoxXClave IsNot Nothing Then
            ' Recolors the 12x12 icon with the style's color. ___DatabaseActionChanged repeats
            ' this for each action's icon.
            Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.iconoOriginalBotonCustomTextBoxXClave, System.Drawing.Color), True)
        End If
    End Sub
#End Region

#Region "Métodos generales"

    Private Sub Productos_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Cambiar el cursor del mouse.
        Me.Cursor = Cursors.WaitCursor


        '/* BARRA DE BOTONES */
        'Se obtienen las acciones especiales del usuario para
        'el formulario que está cargando.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        'Se obtienen los permisos base del usuario
        'para el formulario que está cargando.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' As with CanAddNew above, a listed parameter denies the action. The flag is True only
        ' when the user's parameters for ClaveAutorizada do not contain it.
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete


        '/* BACKGROUND WORKER CONTROLS */
        ' Agregar los controles que se bloquearán cuando el backgroundworker se encuentre
        ' abierto, deshabilitando el cursor en ellos y bloqueando sus acciones.
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)


        '/* PANTALLA */
        Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio
        ' Inicio disables every tool item except Close, overriding the permission settings above.
        ' The Shown handler then moves to BuscarRegistro.
        Me.___ControlesDisponibles()

        ' Se muestra el formulario una vez inicializados todos
        ' los controles y listo para su manipulación por el usuario.
        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub _____AplicarPermisoDatabaseActions(sender As Object, e As EventArgs) Handles MyClass.Shown
        ' Inicialización de variable(s).
        Me.Cursor = Cursors.WaitCursor
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)

        ' Hacer que visualmente se diga al usuario que se
        ' están cargando los datos a mostrar.
        Me.Refresh()

        ' Keep the requested action if the user may do it; otherwise fall back in a fixed order.
        ' For example, Edición requested without edit rights but with delete rights becomes Baja.
        ' Consulta takes the first allowed of New, Edit, Delete. With no rights at all the action
        ' stays Consulta.
        Select Case Me.DatabaseAcción
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Consulta
                Select Case True
                    Case Me.CanAddNew : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.NuevoRegistro
                    Case Me.CanEdit : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edición
                    Case Me.CanDelete : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Baja
                End Select

            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.NuevoRegistro
                Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Consulta
                Select Case True
                    Case Me.CanAddNew : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.NuevoRegistro
                    Case Me.CanEdit : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edición
                    Case Me.CanDelete : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Baja
                End Select

            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Edición
                Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Consulta
                Select Case True
                    Case Me.CanEdit : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edición
                    Case Me.CanDelete : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Baja
                    Case Me.CanAddNew : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.NuevoRegistro
                End Select

            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Baja
                Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Consulta
                Select Case True
                    Case Me.CanDelete : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Baja
                    Case Me.CanAddNew : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.NuevoRegistro
                    Case Me.CanEdit : Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edición
                End Select
            Case CatalogForm.DatabaseAcciónEnum.Impresión
                '/// Opción no programada.
        End Select

        ' Only a permitted action opens the search state. In Consulta the form stays in Inicio
        ' with only Close enabled.
        If Me.DatabaseAcción <> CatalogForm.DatabaseAcciónEnum.Consulta Then
            ' Called directly so the search-button icon matches the action chosen above.
            Me.___DatabaseActionChanged()

            ' Cargar los controles disponibles
            Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.BuscarRegistro
            Me.___ControlesDisponibles()
        Else
            ' Se inhabilita el control de la clave del producto o servicio
            ' si la acción de base de datos es una consulta.
            Me.ctrCódigo.Enabled = False
        End If

        Me.ChangeNotificación(Constantes.MensajeListo)
        Me.Cursor = Cursors.Default

        ' The code field is disabled in Consulta and cannot take focus then.
        If ctrCódigo.Enabled Then Me.ctrCódigo.Focus()

    End Sub

    ''' <summary>
    ''' Acción que se desea suceda al presionar una tecla
    ''' en el panel que contiene los controles del producto
    ''' o servicio.
    ''' </summary>
    ''' <param name="sender">Objeto que envía la petición de la acción</param>
    ''' <param name="e">Objeto que contiene los parámetros extra de la acción</param>
    Private Sub ___KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Marking Enter as handled keeps it from reaching the focused control. Other keys pass
            ' unchanged.
            e.Handled = True

            Select Case ActiveControl Is Me.ctrCódigo
                Case True
                Case False
                    Select Case ActiveControl Is Me.ctrNombre
                        Case True
                        Case False
                    End Select
            End Select
        End If

    End Sub

    ''' <summary>
    ''' RunWorkerCompleted works on this form's controls, so closing while the worker runs is
    ''' refused.
    ''' </summary>
    Private Sub ___FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Verificar que el backgroundworker no se encuentre realizando acciones.
        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        Select Case Me.DatabaseAcción
            Case CatalogForm.DatabaseAcciónEnum.Consulta
            Case Else
                Dim objResultadoMensaje As Core.Forms.Mensaje.MensajeResultStruct

                ' Confirmar si el usuario desea guardar los cambios en el formulario aún
                ' cuando él haya intentado cerrar el formulario.
                If (Me.Modificado) AndAlso Me.FormularioAcción <> CatalogForm.FormularioAcciónEnum.BuscarRegistro Then
                    ' Any answer other than Yes keeps the form open.
                    objResultadoMensaje = Mensajes.ShowNotSaveMessage(Me)
                    If objResultadoMensaje.Resultado <> DialogResult.Yes Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                ' Regresar el formulario al estado de consulta.
                If Me.FormularioAcción <> CatalogForm.FormularioAcciónEnum.BuscarRegistro Then
                    ' Two steps. Inicio clears both fields and objRegistro, then BuscarRegistro
                    ' re-enables only the code. Skipping Inicio would leave the previous record's
                    ' text and objRegistro in place.
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio
                    ___ControlesDisponibles()
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.BuscarRegistro
                    ___ControlesDisponibles()

                    Me.ctrCódigo.Focus()

                    ' Closing from an editing state only returns to the search state. A second
                    ' close, now in BuscarRegistro, really closes the window.
                    e.Cancel = True
                End If

        End Select
    End Sub
#End Region

#Region "Métodos referentes a los controles"


    Private Sub ___ControlesDisponibles()
        ' Establecer los valores por defecto
        Select Case Me.FormularioAcción
            Case CatalogForm.FormularioAcciónEnum.Inicio
                Me.___PermisoControles(False, True, False, False, False, False, False)

                ' The save handler builds a new Registro only when this is Nothing, so clearing it
                ' here decides between adding and reusing a record.
                Me.objRegistro = Nothing

                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False

                Me.ctrCódigo.Text = Constantes.ValorVacío
                Me.ctrNombre.Text = Constantes.ValorVacío

                ' TextChanged fires only on an actual change, so it is called directly to refresh
                ' the count and the Guardar state.
                Me.___TextChanged(Me.ctrCódigo, EventArgs.Empty)

                ' Reset after the Text assignments above, whose TextChanged events set Modificado
                ' to True.
                Me.Modificado = False

                Exit Select
            Case CatalogForm.FormularioAcciónEnum.BuscarRegistro
                ' Save is off and Close on. Search is offered only for edit or delete, and only
                ' when CanSearch allows it.
                Me.___PermisoControles(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, Me.CanSearch AndAlso (Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edición OrElse Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Baja), False)
                Me.ctrCódigo.Enabled = True
                Me.ctrNombre.Enabled = False

                Me.___TextChanged(Me.ctrCódigo, EventArgs.Empty)

                Me.Modificado = False

            Case CatalogForm.FormularioAcciónEnum.AgregandoRegistro
                ' Save starts enabled only if a name is already present, for example when editing
                ' a loaded record.
                Me.___PermisoControles(Me.CanSave AndAlso Me.ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = True

                Me.___TextChanged(Me.ctrNombre, EventArgs.Empty)

                Me.Modificado = False

            ' These states leave the controls unchanged.
            Case CatalogForm.FormularioAcciónEnum.EditandoInformación, CatalogForm.FormularioAcciónEnum.EliminandoRegistro, CatalogForm.FormularioAcciónEnum.SolicitandoConfirmaciónImpresión, CatalogForm.FormularioAcciónEnum.Impresión, CatalogForm.FormularioAcciónEnum.SolicitandoConfirmaciónEliminación, CatalogForm.FormularioAcciónEnum.SolicitandoConfirmaciónSobrescritura, CatalogForm.FormularioAcciónEnum.CargandoFormulario
            ' Requires objRegistro. This state is entered only from ___RegistroChanged after its
            ' Nothing check.
            Case CatalogForm.FormularioAcciónEnum.MostrandoRegistro
                Me.___PermisoControles(False, True, False, False, False, False, False)
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False

                With Me.objRegistro
                    Me.ctrCódigo.Text = .Código
                    Me.ctrNombre.Text = .Nombre
                End With

                Me.___TextChanged(Me.ctrCódigo, EventArgs.Empty)

                Me.Modificado = False

        End Select
    End Sub

    ''' <summary>
    ''' Acción que se desea suceda cuando cambia la acción de la base de datos
    ''' con que debe contar el formulario de acuerdo a la operación que se desea
    ''' realizar.
    ''' </summary>
    Private Sub ___DatabaseActionChanged() Handles Me.DatabaseActionChanged
        Select Case Me.DatabaseAcción
            Case CatalogForm.DatabaseAcciónEnum.Consulta
            Case CatalogForm.DatabaseAcciónEnum.NuevoRegistro
                ' Establecer las propiedades de iconos de acceso por defecto
                Me.ctrCódigo.ButtonCustom.Image = If(Me.iconoOriginalBotonCustomTextBoxXClave Is Nothing, Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Iconos.Buscador_Magnifier_16x16, 12, 12), Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Iconos.Buscador_Magnifier_16x16, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.iconoOriginalBotonCustomTextBoxXClave, System.Drawing.Color), True))
            Case CatalogForm.DatabaseAcciónEnum.Edición
                ' Establecer las propiedades de iconos de acceso para la edición de un registro
                Me.ctrCódigo.ButtonCustom.Image = If(Me.iconoOriginalBotonCustomTextBoxXClave Is Nothing, Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Iconos.Buscador_Search2_16x16, 12, 12), Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Iconos.Buscador_Search2_16x16, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.iconoOriginalBotonCustomTextBoxXClave, System.Drawing.Color), True))
            Case CatalogForm.DatabaseAcciónEnum.Baja
                ' Establecer las propiedades de iconos de acceso para la baja de un registro
                Me.ctrCódigo.ButtonCustom.Image = If(Me.iconoOriginalBotonCustomTextBoxXClave Is Nothing, Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Iconos.Buscador_Search2_16x16, 12, 12), Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Iconos.Buscador_Search2_16x16, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.iconoOriginalBotonCustomTextBoxXClave, System.Drawing.Color), True))
        End Select
    End Sub

    Private Sub ___SuperToolTipControl(ByVal superTooltipMessage As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' A hidden tool item is always disabled, whatever its argument says.
    ''' </summary>
    Private Sub ___PermisoControles(Optional ByVal allow As Boolean = True,
                                    Optional ByVal Close_ As Boolean = True,
                                    Optional ByVal New_ As Boolean = True,
                                    Optional ByVal Edit As Boolean = True,
                                    Optional ByVal Delete As Boolean = True,
                                    Optional ByVal Search As Boolean = True,
                                    Optional ByVal Print As Boolean = True)
        ' Save
        Me.ctrToolItemSave.Enabled = allow
        ' Guardar copies the Save item's Enabled value, and Cancelar copies Close's. The Visible
        ' check below applies only from New through Print.
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        ' Close
        Me.ctrToolItemClose.Enabled = Close_
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        ' New
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, New_)

        ' Edit
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, Edit)

        ' Delete
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, Delete)

        ' Search
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, Search)

        ' Print
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, Print)
    End Sub

    Private Sub ___EsperandoSelección(cntTextBoxX As Object) Handles ctrCódigo.EsperandoSelección
        Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    Private Sub ___RegistroChanged(cntTextBoxX As Object, objRegistro As Object) Handles ctrCódigo.RegistroChanged
        Me.objRegistro = CType(objRegistro, Database.Módulos.Sat.Producto.Registro)

        ' Nothing means the selection was cleared. Only the notification and focus are reset.
        If Me.objRegistro Is Nothing Then
            Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
            If Me.ctrCódigo.Enabled Then Me.ctrCódigo.Focus()
            Exit Sub
        End If

        Select Case Me.DatabaseAcción
            Case CatalogForm.DatabaseAcciónEnum.Edición
                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.MostrandoRegistro
                Me.___ControlesDisponibles()

                ' Realizar la carga de la información del objeto seleccionado.
                Me.objRegistro = CType(objRegistro, Database.Módulos.Sat.Producto.Registro)

                ' Editing reuses the AgregandoRegistro state: the code stays locked and the name
                ' becomes editable. EditandoInformación has no branch in ___ControlesDisponibles,
                ' and ___TextChanged accepts AgregandoRegistro for CanSave.
                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.AgregandoRegistro
                Me.___ControlesDisponibles()
                Me.ctrNombre.Focus()

            Case CatalogForm.DatabaseAcciónEnum.Baja
                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.MostrandoRegistro
                Me.___ControlesDisponibles()

                ' Realizar la carga de la información del objeto seleccionado.
                Me.objRegistro = CType(objRegistro, Database.Módulos.Sat.Producto.Registro)

                ' Only Yes starts the delete. Any other answer returns the form to the search
                ' state.
                If Mensajes.ShowEliminarRegistro(Me.objRegistro, Me).Resultado = DialogResult.Yes Then
                    Me.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeEliminandoInformación)
                    Me.Refresh()

                    Dim argumentosBackgroundWorker As New BackgroundWorker.Argumentos With {
                        .Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación
                    }
                    ' If the worker is busy, no delete starts and the controls stay blocked.
                    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(argumentosBackgroundWorker)
                Else
                    ' Extraer el objeto seleccionado.
                    Me.ctrCódigo.RegistroSeleccionado = Nothing

                    ' Regresar el formulario al estado de consulta.
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio
                    ___ControlesDisponibles()

                    ' Establecer el formulario al estado anterior de acuerdo a la operación realizada por el usuario.
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.BuscarRegistro
                    ___ControlesDisponibles()
                    Me.ctrCódigo.Focus()

                    Exit Sub ' Cancelar la baja del registro
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Lets a search request from the control go through the button's click and its checks.
    ''' </summary>
    Private Sub ___IniciarBúsqueda(cntTextBoxX As Object) Handles ctrCódigo.IniciarBúsqueda
        ' Invocar a la acción que permita la búsqueda en la tabla del catálogo
        ' relacionada con el objeto intermediario en el formulario.
        Me.ctrCódigo.PerformButtonCustomClick()
    End Sub

    Private Sub ___CustomClick(cntTextBoxX As Object, e As EventArgs) Handles ctrCódigo.ButtonCustomClick
        ' Revisar si la operación con el control está habilitada antes de proceder.
        If ctrCódigo.ButtonCustom.Enabled = False Then Exit Sub

        Select Case Me.DatabaseAcción
            ' Only an empty code stops a new-entry lookup. A code made of spaces counts as
            ' empty here.
            Case CatalogForm.DatabaseAcciónEnum.NuevoRegistro
                ' Revisar si el estado del control permite realizar una búsqueda de manera manual.
                If Me.ctrCódigo.Text.Trim.Length = 0 Then Exit Sub

            ' A blank code opens the full search dialog and handles the choice right here, without
            ' the worker.
            Case Else
                ' Revisar si el control posee letras para posteriormente realizar la búsqueda
                ' del registro desde la base de datos.
                If Me.ctrCódigo.Text.Trim.Length = 0 Then
                    ' Llamar al formulario que muestre todos los registros disponibles
                    objRegistro = CType(Módulos.Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATPRO, Core.Database.Enumeraciones.ModificadoresSqlEnum.Like, Vocabulario.Eventualidades_Productos, 0, Constantes.ValorVacío),
                                        Database.Módulos.Sat.Producto.Registro)

                    If objRegistro IsNot Nothing Then
                        Me.ctrCódigo.RegistroSeleccionado = objRegistro
                        Me.___RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                    End If
                    Exit Sub
                End If
        End Select

        ' Controls stay blocked until RunWorkerCompleted unblocks them on success or failure.
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
        Me.Refresh()

        Dim argumentosBackgroundWorker As New BackgroundWorker.Argumentos
        If Me.DatabaseAcción <> CatalogForm.DatabaseAcciónEnum.NuevoRegistro OrElse Me.ctrCódigo.Text.Length <> 0 Then
            argumentosBackgroundWorker = New BackgroundWorker.Argumentos With {
                .Operación = BackgroundWorker.OperacionesEnum.GetRegistro
            }
        End If

        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(argumentosBackgroundWorker)
    End Sub

    Private Sub ___GotFocus(sender As Object, e As EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus
        ' Revisar que objeto es quien hace que este evento se estimule
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ' Shows the current length, the separator and MaxLength. For a 42-character name this
            ' is 42, the separator, then 150; the code field's limit is 10.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.CaracteresDisponibleSuperior & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ___LostFocus(sender As Object, e As EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ___TextChanged(sender As Object, e As EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged
        ' sender.ReadOnly, sender.Text and sender.MaxLength are late-bound on Object, which needs
        ' Option Strict Off in this file.
        If (sender.ReadOnly = False) Then
            Me.Modificado = True
            ' Revisar que objeto es quien hace que este evento se estimule
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.CaracteresDisponibleSuperior & FormatNumber(sender.MaxLength, 0)
            End If
            Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)

            ' Saving is possible only while adding or editing.
            Me.CanSave = (Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.EditandoInformación OrElse Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.AgregandoRegistro)
            ' After trimming, the name must differ from ValorVacío, so a name made only of spaces
            ' keeps Guardar disabled.
            Me.CanSave = Me.CanSave AndAlso Me.ctrNombre.Text.Trim() <> Constantes.ValorVacío
            Me.ctrGuardar.Enabled = Me.CanSave
        End If
    End Sub

    Private Sub ___Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        ' A disabled button does nothing, even when its F10 shortcut fires.
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is Me.ctrGuardar
                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)

                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                ' Revisar si se ha especificado un objeto registro database de trabajo (en el proceso de modificación o registro).
                If objRegistro Is Nothing Then
                    ' A new entry takes the trimmed code. An existing record keeps the code it was
                    ' loaded with.
                    objRegistro = New Database.Módulos.Sat.Producto.Registro
                    objRegistro.Código = Me.ctrCódigo.Text.Trim
                End If

                ' The name is stored as typed. Only the blank check trims it.
                objRegistro.Nombre = Me.ctrNombre.Text


                Dim argumentosBackgroundWorker As New BackgroundWorker.Argumentos With {
                    .Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                }
                If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(argumentosBackgroundWorker)
            Case sender Is Me.ctrCancelar
                ' On a modal form this starts closing, so ___FormClosing still decides whether the
                ' form returns to search instead.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Acciones y tareas especiales a realizarse dentro de un hilo secundario, 
    ''' esto para evitar que la pantalla del formulario se congele o realice operaciones
    ''' consideradas como lentas (consumidoras de recurso).
    ''' </summary>
    ''' <param name="sender">Objeto que envió la instrucción</param>
    ''' <param name="e">Objeto que contiene los parámetros de la tarea especial a realizarse</param>
    Private Sub ___DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' Realizar las inicializaciones necesarias del hilo
        Dim Argumentos As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)

        ' BACKGROUNDWORKER DATABASE ACCESS
        Try
            ' Realizar las acciones dentro del hilo
            ' relacionadas con la información que se requiere cargar del lado
            ' del sistema de base de datos.
            Select Case Argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Add or update follows DatabaseAcción. Any other action writes nothing and is
                    ' still reported as correct.
                    Select Case Me.DatabaseAcción
                        Case CatalogForm.DatabaseAcciónEnum.NuevoRegistro
                            objRegistro.AddRecord()
                        Case CatalogForm.DatabaseAcciónEnum.Edición
                            objRegistro.UpdateRecord()
                    End Select
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    ' objRegistro must be the record confirmed in ___RegistroChanged.
                    objRegistro.DeleteRecord()
                Case BackgroundWorker.OperacionesEnum.CargandoInformación, BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    ' Obtener los registros del catálogo de acuerdo a la clave capturada.
                    Dim clave As String = Me.ctrCódigo.Text
                    ' An empty code loads the whole catalog with no filter.
                    If Me.ctrCódigo.Text.Length = 0 Then
                        Argumentos.Resultado = New Database.Módulos.Sat.Producto.Colección
                        Argumentos.Resultado.GetRecords()
                    ElseIf Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.NuevoRegistro Then
                        Argumentos.Resultado = New Database.Módulos.Sat.Producto.Colección
                        Argumentos.Resultado.GetRecords(New Core.Database.Parámetros With {
                            .Where = "spro_cod=@Clave",
                            .Valores = New Dictionary(Of String, Object) From {{"@Clave", clave.Trim}}
                        })
                    Else
                        Argumentos.Resultado = New Database.Módulos.Sat.Producto.Colección
                        Argumentos.Resultado.GetRecords(New Core.Database.Parámetros With {
                            .Where = "spro_cod LIKE CONCAT('%',@Clave,'%') OR spro_nom LIKE CONCAT('%',@Clave,'%')",
                            .Valores = New Dictionary(Of String, Object) From {{"@Clave", clave}},
                            .OrderBy = "spro_cod"
                        })
                    End If
            End Select

            ' Establecer que la información se ha actualizado de manera correcta para
            ' proceder al cambio de formulario a su estado de consulta (locked).
            Argumentos.OperaciónCorrecta = True
            ' Both paths store Argumentos in e.Result and no exception leaves DoWork, so
            ' RunWorkerCompleted can read e.Result without checking e.Error.
            e.Result = Argumentos

        Catch ex As Exception
            ' Establecer que la información no pudo ser actualizada por completo.
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            ' Failures are reported through HasExcepción and Excepción, never by rethrowing.
            e.Result = Argumentos
        End Try

    End Sub

    ''' <summary>
    ''' Acción que se desea suceda cuando el hilo secundario ha realizado 
    ''' todas las acciones que le fueron indicadas.
    ''' </summary>
    ''' <param name="sender">Objeto que generó la operación</param>
    ''' <param name="e">Objeto que contiene los datos de la terminación elegante de la tarea especial</param>
    Private Sub ___RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Verificar que la operación realizada se haya efectuado de manera correcta.
        Dim Argumentos As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

        If Argumentos.OperaciónCorrecta Then
            ' Indicar que la información no se ha modificado por parte del usuario
            Me.Modificado = False

            ' Des-bloquear la interacción del usuario con los controles y acciones asociadas al formulario
            ' actual en tanto el hilo se encuentra trabajando.
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)

            Select Case Argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación, BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio
                    ___ControlesDisponibles()

                    ' Establecer el formulario al estado anterior de cuerdo a la operación realizada por el usuario.
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.BuscarRegistro
                    ___ControlesDisponibles()

                    ' Detener la animación en el estatus bar del formulario.
                    Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
                    Me.Cursor = Cursors.Default

                    Me.ctrCódigo.Focus()
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                    ' Regresar el formulario al estado de consulta.
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio
                    ___ControlesDisponibles()

                    ' Establecer el formulario al estado anterior de cuerdo a la operación realizada por el usuario.
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.BuscarRegistro
                    ___ControlesDisponibles()

                    ' Detener la animación en el estatus bar del formulario.
                    Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
                    Me.Cursor = Cursors.Default

                    Me.ctrCódigo.Focus()
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case Me.DatabaseAcción
                        Case CatalogForm.DatabaseAcciónEnum.NuevoRegistro

                            ' Verificar si la búsqueda fue hecha desde el control TextBox del formulario
                            ' o si proviene de una petición que haya hecho el usuario con un código por defecto
                            ' para que posteriormente, estando en el formulario de registro de nuevo elemento,
                            ' se proceda a ingresarle un código ya existente.
                            If Argumentos.Resultado Is Nothing OrElse Argumentos.Resultado.lngNumRecords = 0 Then
                                ' A new code must not already exist. Only an empty result moves on
                                ' to entering the name; any match sends the form back to search.
                                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.AgregandoRegistro
                                ___ControlesDisponibles()

                                ' Detener la animación en el estatus bar del formulario.
                                Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
                                Me.Cursor = Cursors.Default

                                Me.ctrNombre.Focus()
                            Else
                                ' Validar si el registro ya existe en base de datos.
                                Mensajes.ShowRegistroYaExiste(vocabulario.Controles_Baja_Objeto, Me)
                                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio
                                ___ControlesDisponibles()
                                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.BuscarRegistro
                                ___ControlesDisponibles()

                                ' Detener la animación en el estatus bar del formulario.
                                Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
                                Me.Cursor = Cursors.Default

                                Me.ctrCódigo.Focus()
                            End If
                        Case CatalogForm.DatabaseAcciónEnum.Baja
                            If Me.ctrCódigo.Text.Length > 0 Then
                                ' Verificar si efectivamente se ha regresado algún registro
                                If Argumentos.Resultado Is Nothing OrElse Argumentos.Resultado.lngNumRecords = 0 Then
                                    ' Validar si el registro no se encuentra en la base de datos.
                                    Mensajes.ShowRegistroNoExiste(vocabulario.Controles_Baja_Objeto, Me)
                                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio
                                    ___ControlesDisponibles()
                                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.BuscarRegistro
                                    ___ControlesDisponibles()

                                    ' Detener la animación en el estatus bar del formulario.
                                    Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
                                    Me.Cursor = Cursors.Default

                                    Me.ctrCódigo.Focus()
                                Else
                                    ' Select directly only on exactly one record whose code equals
                                    ' the typed text, compared binary under Option Compare Binary.
                                    ' If "01" returns both "01" and "010", the picker list is
                                    ' shown instead.
                                    If (Argumentos.Resultado IsNot Nothing AndAlso Argumentos.Resultado.lngNumRecords = 1 AndAlso Argumentos.Resultado(0).Código = Me.ctrCódigo.Text) Then
                                        Me.ctrCódigo.RegistroSeleccionado = Argumentos.Resultado(0)

                                        Me.___RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                    Else
                                        Me.ctrCódigo.BuscarRegistro(Argumentos.Resultado, {vocabulario.Controles_Baja_Objeto, vocabulario.Controles_Baja_Descripción}, {100, 300})
                                    End If
                                End If
                            Else
                                ' Shows the returned records in the picker with code and
                                ' description columns 100 and 300 wide.
                                Me.ctrCódigo.BuscarRegistro(Argumentos.Resultado, {vocabulario.Controles_Baja_Objeto, vocabulario.Controles_Baja_Descripción}, {100, 300})
                            End If
                        Case CatalogForm.DatabaseAcciónEnum.Edición
                            If Me.ctrCódigo.Text.Length > 0 Then
                                ' Verificar si efectivamente se ha regresado algún registro
                                If Argumentos.Resultado Is Nothing OrElse Argumentos.Resultado.lngNumRecords = 0 Then
                                    ' Validar si el registro no se encuentra en la base de datos.
                                    Mensajes.ShowRegistroNoExiste(vocabulario.Controles_Baja_Objeto, Me)
                                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio
                                    ___ControlesDisponibles()
                                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.BuscarRegistro
                                    ___ControlesDisponibles()

                                    ' Detener la animación en el estatus bar del formulario.
                                    Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
                                    Me.Cursor = Cursors.Default

                                    Me.ctrCódigo.Focus()
                                Else
                                    ' Same exact-match rule as for Baja. One record with an equal
                                    ' code loads straight into editing; anything else opens the
                                    ' picker.
                                    If (Argumentos.Resultado IsNot Nothing AndAlso Argumentos.Resultado.lngNumRecords = 1 AndAlso Argumentos.Resultado(0).Código = Me.ctrCódigo.Text) Then
                                        Me.ctrCódigo.RegistroSeleccionado = Argumentos.Resultado(0)
                                        Me.___RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                    Else
                                        Me.ctrCódigo.BuscarRegistro(Argumentos.Resultado, {vocabulario.Controles_Baja_Objeto, vocabulario.Controles_Baja_Descripción}, {100, 300})
                                    End If
                                End If
                            Else
                                If Argumentos.Resultado IsNot Nothing Then
                                    Me.ctrCódigo.BuscarRegistro(Argumentos.Resultado, {vocabulario.Controles_Baja_Objeto, vocabulario.Controles_Baja_Descripción}, {100, 300})
                                End If
                            End If

                    End Select
            End Select
        Else
            ' MySQL errors and any other exception unblock the controls and are shown to the
            ' user.
            If Argumentos.HasExcepción Then
                ' Manejar el error ocurrido dentro de la base de datos
                If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    ' Arrojar el mensaje al usuario de que se han produciendo errores
                    Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
                Else
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    ' Detener la animación en el estatus bar del formulario.
                    Me.ChangeNotificación(vocabulario.Controles_Barra_Listo)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Constantes.MensajeErrorInesperado)

                End If
            End If
        End If

        ' Si esta ventana se inicio para el modo lectura, entonces
        ' poner este catalogo en modo lectura, de lo contrario, cerrarlo.
        Select Case Argumentos.Operación
            Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                ' This runs only when the save succeeded. Setting Consulta before Close makes
                ' ___FormClosing skip both the unsaved-changes prompt and the return-to-search
                ' step, so the window closes after every successful save.
                If Not Argumentos.OperaciónCorrecta Then Exit Select
                Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Consulta
                Me.Close()
        End Select
    End Sub
#End Region

End Class
End Namespace
