Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Database.Reportes
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Generales
Partial Public Class Sucursales : Inherits Core.Forms.Templates.CatalogForm

#Region "Controles"
#End Region

#Region "Constructor"
    Public Sub New()
        'Llamada necesaria para el diseñador
        InitializeComponent()
        UneControles()
        'Inicializamos los controles de la plantilla
        MyBase.InicializaControles()
        'Asignamos las imágenes de los botones personalizados
        Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        ' Icons are resized to 12x12 before recoloring, because ChangeColor works on the image
        ' already assigned to each button.
        Me.ctrCódigoPostal.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Seleccionar, 12, 12)
        Me.ctrCliente.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Seleccionar, 12, 12)
        'Obtenemos el color del estilo para aplicarlo a las imágenes
        MyStyleKey = MyBase.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrCódigo), "ColorImagen")
        ' The icons are recolored only when the style defines ColorImagen. Otherwise they keep
        ' their original colors.
        If MyStyleKey IsNot Nothing Then
            Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(MyStyleKey, Color), True)
            Me.ctrCódigoPostal.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigoPostal.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(MyStyleKey, Color), True)
            Me.ctrCliente.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrCliente.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(MyStyleKey, Color), True)
        End If
        'Configuramos el control de códigos postales
        Me.ctrCódigoPostal.Usuario = VariablesGlobales.EstructuraGlobal.CódigoPostal.Usuario
        Me.ctrCódigoPostal.País = VariablesGlobales.EstructuraGlobal.CódigoPostal.País
        ' With this parameter off, the postal code control does not raise validation, so leaving
        ' it does not trigger the automatic neighbourhood search.
        Me.ctrCódigoPostal.CausesValidation = VariablesGlobales.EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente
        'Configuramos la validación de las claves lada
        Me.ctrTeléfono1.AutoValidar = VariablesGlobales.EstructuraGlobal.Parámetros.ValidarClavesLada
        Me.ctrTeléfono2.AutoValidar = VariablesGlobales.EstructuraGlobal.Parámetros.ValidarClavesLada
        'Dependiendo de la licencia mostramos u ocultamos los datos del cliente
        If Módulos.Licencia.EsConsignaciones() Then
            ' The extra 61 pixels (601 minus 540) make room for the client row. Hiding the client
            ' box also changes where Enter goes after the second phone.
            Me.Height = 601
            Me.LabelX1.Visible = True
            Me.LabelX2.Visible = True
            Me.ctrCliente.Visible = True
        Else
            Me.Height = 540
            Me.LabelX1.Visible = False
            Me.LabelX2.Visible = False
            Me.ctrCliente.Visible = False
        End If
    End Sub
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Evento que se ejecutará cuándo el formulario o proceso se encuentre ya cargado y listo para trabajarse
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EventoFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Se coloca el cursor en espera
        Me.Cursor = Cursors.WaitCursor
        'Cargamos que acciones especiales se han autorizado
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        'Asignamos si el usuario tiene asignadas o denegadas acciones
        Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        ' An action counts as allowed only when the user's parameter list does not contain its
        ' constant, so the list works as a set of denied actions. A missing entry grants the
        ' action.
        Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)
        'Deshabilitamos botones y menús del control para aquellas acciones que el usuario no tenga
        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete
        'Hay controles que se deben bloquear y desbloquear dependiendo de la acción, los agregamos a la colección
        Me.ControlesABloquear.Add(ctrToolBar)
        ' The base template locks and unlocks the controls in this collection according to the
        ' current action.
        Me.ControlesABloquear.Add(ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrPaging)
        'Indicamos que la acción que se va a trabajar sobre el control es Ninguna
        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Nada
        'Reagendamos el formulario
        Call Reagendar()
        'Aparecemos el formulario en pantalla
        Me.Show() : Me.Refresh()
    End Sub

    ''' <summary>
    ''' Evento que es capturado casi al mismo tiempo en que el formulario se hace visible. 
    ''' Es utilizado para realizar tareas de configuración y diseño sobre el contenido del searchbox
    ''' </summary>
    ''' <remarks>No debe utilizarse el contralor "refresh"</remarks>
    Private Sub EventoFormShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Colocamos el cursor en modo de espera
        Me.Cursor = Cursors.WaitCursor
        'Cambiamos la señal de estado para indicar al usuario que se están cargando los datos
        MyBase.ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
        'Actualizamos la forma
        Me.Refresh()

        'Dependiendo de la acción a realizar activamos la más probable
        Select Case MyBase.DatabaseAcción
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nulo
                ' With no action requested, the fallback order is add, then edit, then delete. The
                ' requested action keeps priority in the other cases. Nuevo falls back to edit and
                ' delete, Editar to delete and add, and Eliminar to add and edit.
                Select Case True
                    Case MyBase.CanAddNew
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nuevo
                    Case MyBase.CanEdit
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar
                    Case MyBase.CanDelete
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar
                End Select
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nuevo
                ' The requested action is reset to Nulo before the fallback search. If the user
                ' has none of the three permissions it stays Nulo, and the search box is disabled
                ' further down.
                MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nulo
                Select Case True
                    Case MyBase.CanAddNew
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nuevo
                    Case MyBase.CanEdit
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar
                    Case MyBase.CanDelete
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar
                End Select
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar
                MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nulo
                Select Case True
                    Case MyBase.CanEdit
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar
                    Case MyBase.CanDelete
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar
                    Case MyBase.CanAddNew
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nuevo
                End Select
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar
                MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nulo
                Select Case True
                    Case MyBase.CanDelete
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar
                    Case MyBase.CanAddNew
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nuevo
                    Case MyBase.CanEdit
                        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar
                End Select
            ' Mostrar is kept as requested and is not checked against the add, edit or delete
            ' permissions.
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Mostrar
                'No requiere más procesamiento
        End Select

        'Hay que evaluar si a pesar de todos los esfuerzos, no se detectó ninguna acción de base de datos permitida
        If MyBase.DatabaseAcción <> Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nulo Then
            'Verificamos primero el estado del elemento
            Call Me.EventoDatabaseAcciónChanged()
            'Se configura la acción del formulario y lo reagendamos
            MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Mostrar : Call Me.Reagendar()
        Else
            'En este caso, todo lo que se realizara es deshabilitar el control de búsqueda
            'Esto quiere decir que ninguna acción del control es permitida
            Me.ctrCódigo.Enabled = False
        End If
        'Agregamos texto a la barra de estatus
        MyBase.ChangeNotificación(Módulos.Constantes.MensajeDatosCargados)
        'Liberamos el control del cursor
        Me.Cursor = Cursors.Default
        'Pasamos el enfoque al control de búsqueda
        If Me.ctrCódigo.Enabled Then
            ' The search box is disabled when no action is allowed, so the focus is set only when
            ' it is enabled.
            Me.ctrCódigo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Evento que permite avanzar entre los controles del formulario con la tecla Enter
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EventoFormKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Character 13 is Enter. Marking it handled stops the default key processing for every
        ' control, including ones not listed below.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                ' Enter on the code box is swallowed here and does not move the focus.
                Case Me.ActiveControl Is Me.ctrCódigo
                    'No se realiza ninguna acción
                Case Me.ActiveControl Is Me.ctrNombre
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrCalle
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrNúmeroExterior
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrNúmeroInterior
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrCódigoPostal
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrColonia
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrLocalidad
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrMunicipio
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrEstado
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrPaís
                    Me.ProcessTabKey(True)
                ' ActiveControl is the inner masked text box, not the phone control itself, so the
                ' comparison has to use MaskedTextBox or Enter would fall through.
                Case Me.ActiveControl Is Me.ctrTeléfono1.MaskedTextBox
                    Me.ProcessTabKey(True)
                ' Enter on the last field wraps around to the first editable field instead of
                ' tabbing on. That field is the client when its box is visible, otherwise the
                ' name.
                Case Me.ActiveControl Is Me.ctrTeléfono2.MaskedTextBox
                    If Me.ctrCliente.Visible Then
                        Me.ctrCliente.Focus()
                    Else
                        Me.ctrNombre.Focus()
                    End If
                Case Me.ActiveControl Is Me.ctrCliente
                    Me.ctrNombre.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Evento que permite abrir las búsquedas de los controles con la tecla F6
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EventoFormKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F6 is suppressed in every control, but it opens a lookup only from the postal code
            ' or client fields.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ActiveControl Is Me.ctrCódigoPostal Then
                    Call EventoCódigoPostalButtonCustomClick(Me.ctrCódigoPostal, EventArgs.Empty)
                End If
                If Me.ActiveControl Is Me.ctrCliente Then
                    Call EventoClienteButtonCustomClick(Me.ctrCliente, EventArgs.Empty)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Evento que verifica si el formulario puede cerrarse
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EventoFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Si hay un proceso en ejecución no se permite cerrar
        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If
        If MyBase.DatabaseAcción <> Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nulo Then
            'Si existen cambios sin guardar preguntamos al usuario
            If MyBase.Modificado AndAlso MyBase.FormularioAcción <> Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Mostrar AndAlso Módulos.Mensajes.ShowNotSaveMessage(Me, "Existen cambios sin guardar. ¿Desea cerrar el formulario?", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "Sucursales", True, Nothing, 0).Resultado <> DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
            'Si no se está mostrando la información, regresamos al estado inicial
            If MyBase.FormularioAcción <> Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Mostrar Then
                MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Nada
                Call Reagendar()
                MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Mostrar
                Call Reagendar()
                Me.ctrCódigo.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

#End Region


#Region "Controles Personalizados"
    ''' <summary>
    ''' Obtiene o establece los datos del objeto de negocio
    ''' </summary>
    ''' <remarks>Objeto de negocio</remarks>
    Public WithEvents objRegistro As Database.Módulos.Generales.Sucursales.Registro

#End Region

#Region "Variables globales"
	''' <summary>
	''' Clave de identificación del estilo que se utiliza como predeterminado para aplicar a los controles del formulario
	''' </summary>
	''' <remarks></remarks>
	Private MyStyleKey As Object = Nothing

#End Region
End Class
End Namespace
