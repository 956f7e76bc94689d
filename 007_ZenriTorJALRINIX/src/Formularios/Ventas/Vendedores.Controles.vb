Namespace Formularios.Ventas
Partial Public Class Vendedores

    ' Ventas Vendedores (007): Vendedores.Designer.vb crea los controles sin declararlos (sus nombres,
    ' desordenados, no dicen el dato: se leen por su lugar y su orden de tabulación); Vendedores.vb y
    ' Vendedores.Declaraciones.Designer.vb declaran otra generación de nombres y las piezas
    ' .Acciones/.Eventos usan dos más. Aquí se
    ' declaran los controles del Designer y cada nombre de las piezas se une (UneControles, tras
    ' InitializeComponent) al control que ocupa su lugar: una sola copia de cada control. Pantalla:
    ' código | nombre | calle, número exterior, número interior | código postal, colonia | ciudad,
    ' municipio | estado, país | teléfonos 1 y 2 | sucursal y contraseña para aplicaciones; abajo
    ' Aceptar y Cancelar (el orden de tabulación sigue el de los campos del registro).

    ' Controles que crea Vendedores.Designer.vb sin declararlos.
    Friend WithEvents ctrPanelFormPrincipal As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' This ButtonX is the single instance behind ctrGuardar, ctrButtonAceptar, ctrSaveBar and the
    ''' Accept button. ChangeAcción sets its Enabled through ctrButtonAceptar, and that same state
    ''' gates the Click routed to ctrSaveBar_ItemClick.
    ''' </summary>
    Friend WithEvents ctrAceptarControlesTextBoxX As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Cancel is wired to the same ctrSaveBar_ItemClick as Accept, so that handler receives both
    ''' clicks and only its sender tells them apart.
    ''' </summary>
    Friend WithEvents ctrCancelarButtonX As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sp1 As Core.Forms.Controles.ShadowPanel
    ''' <summary>
    ''' Password control reached as ctrTextBoxContraseña: EditandoRegistro fills it with the
    ''' decrypted password, and Edición enables it only while it is visible.
    ''' </summary>
    Friend WithEvents ctrContraseñaPasswordTextBox As Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents ctrCorreoElectrónicoLabelX As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' UneControles binds this box to the branch fields. ctrButtonBuscarSucursal_Click writes the
    ''' chosen branch Código into it through ctrTextBoxSucursal.
    ''' </summary>
    Friend WithEvents ctrNombreCortoTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrNombreCortoLabelX As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCorreoElectrónicoLabelTextBox As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Employee code box. Its custom button runs ctrButtonAceptar_Click with this control as
    ''' sender, and that is the only sender for which that method builds a worker argument.
    ''' </summary>
    Friend WithEvents ctrNombreSearchTextBox As Core.Forms.Controles.SearchTextBoxX
    ''' <summary>
    ''' UneControles binds this box to the country fields, so it receives País from the postal
    ''' lookup and from EditandoRegistro.
    ''' </summary>
    Friend WithEvents ctrTeléfono3TextBox As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrGeneralesLabelX As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Holds the interior number through ctrTextBoxDomicilioNúmeroInterior, whatever its own name
    ''' says.
    ''' </summary>
    Friend WithEvents ctrTeléfono2TextBox As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' Holds the exterior number through ctrTextBoxDomicilioNúmeroExterior.
    ''' </summary>
    Friend WithEvents ctrTeléfono1TextBox As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' Holds the street. UneControles binds ctrCalle, ctrTextBoxDomicilioCalle and
    ''' ctrDomicilioCalle to it.
    ''' </summary>
    Friend WithEvents ctrCódigoPostalTextBox1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrCódigoPostalLabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMunicipioDelegaciónLabelX As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Second phone. Unlike the address boxes it has only two aliases and no ctrDomicilio-style
    ''' name.
    ''' </summary>
    Friend WithEvents ctrTeléfono2PhoneControl As Core.Forms.Controles.PhoneControl
    ''' <summary>
    ''' Holds the employee name. In Edición, Save stays disabled while its trimmed text is empty,
    ''' e.g. "   " gives length 0.
    ''' </summary>
    Friend WithEvents ctrNotasTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTeléfono1PhoneControl As Core.Forms.Controles.PhoneControl
    Friend WithEvents ctrNotasLabelX As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDomicilioLabelX As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMunicipioDelegaciónLabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreAutorizacionLabelX As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' UneControles binds this box to the state fields, so the postal lookup writes Estado here in
    ''' upper case.
    ''' </summary>
    Friend WithEvents ctrClaveBuscar As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrIdLabelX As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrIdTextBox As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' This control raises IniciaVerificación, which locks the form, and CódigoPostalVerificado,
    ''' which always ends in DesbloquearControles. Its Colonias table decides which branch fills the
    ''' address.
    ''' </summary>
    Friend WithEvents ctrCódigoPostalControl As Core.Forms.Controles.CódigoPostalControl
    ''' <summary>
    ''' Receives Municipio through ctrTextBoxDomicilioMunicipio.
    ''' </summary>
    Friend WithEvents ctrCiudadTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' Receives the colonia. It is the box the colonia selection dialog fills or leaves empty.
    ''' </summary>
    Friend WithEvents ctrEstadoRegiónEstadoTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' Receives Ciudad through ctrTextBoxDomicilioCiudad.
    ''' </summary>
    Friend WithEvents ctrColoniaTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrColoniaLabelX As DevComponents.DotNetBar.LabelX

    ' Nombres de las piezas .Acciones y .Eventos (se unen en UneControles).
    Friend WithEvents ctrTextBoxEmpleadoCódigo As Core.Forms.Controles.SearchTextBoxX
    ''' <summary>
    ''' Every name in this block is an alias, so setting Text or Enabled through any of them changes
    ''' the one on-screen control shared with its other names.
    ''' </summary>
    Friend WithEvents ctrTextBoxEmpleadoNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxDomicilioCalle As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxDomicilioNúmeroExterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxDomicilioNúmeroInterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrIntInputDomicilioCódigoPostal As Core.Forms.Controles.CódigoPostalControl
    Friend WithEvents ctrTextBoxDomicilioColonia As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxDomicilioCiudad As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxDomicilioMunicipio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxDomicilioEstado As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxDomicilioPaís As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrMaskTextBoxAdvTeléfono1 As Core.Forms.Controles.PhoneControl
    Friend WithEvents ctrMaskTextBoxAdvTeléfono2 As Core.Forms.Controles.PhoneControl
    Friend WithEvents ctrTextBoxSucursal As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxContraseña As Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents ctrButtonAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrButtonCancelar As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' BackgroundWorker1 and ctrSaveWorker both end up as ctrBackgroundWorker. The IsBusy checks
    ''' here and in the action handlers therefore guard one worker, and only one operation runs at a
    ''' time.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrDomicilioCalle As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrDomicilioNúmeroExterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrDomicilioNúmeroInterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrDomicilioCódigoPostal As Core.Forms.Controles.CódigoPostalControl
    Friend WithEvents ctrDomicilioColonia As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrDomicilioCiudad As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrDomicilioMunicipio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrDomicilioEstado As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrDomicilioPaís As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrSucursalParaAplicaciones As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrContraseñaParaAplicaciones As Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents ctrSaveBar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrCancelBar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSaveWorker As Core.Forms.Controles.SpecialBackgroundWorker

    ''' <summary>La forma se construye como la hace el Designer y luego se unen los nombres de las piezas.</summary>
    Public Sub New()
        InitializeComponent() : UneControles()
    End Sub

    ''' <summary>Une cada nombre de las piezas al control del Designer que ocupa su lugar.</summary>
    Private Sub UneControles()
        ' These assignments must follow InitializeComponent, because the right-hand fields are
        ' Nothing before it. Since the fields are WithEvents, each assignment also attaches any
        ' Handles-clause handlers declared for the alias name.
        Me.ctrCódigo = Me.ctrNombreSearchTextBox : Me.ctrTextBoxEmpleadoCódigo = Me.ctrNombreSearchTextBox
        Me.ctrNombre = Me.ctrNotasTextBox : Me.ctrTextBoxEmpleadoNombre = Me.ctrNotasTextBox
        ' Three aliases for one street box. Swapping a right-hand field would move data between
        ' screen fields without any other change.
        Me.ctrCalle = Me.ctrCódigoPostalTextBox1 : Me.ctrTextBoxDomicilioCalle = Me.ctrCódigoPostalTextBox1 : Me.ctrDomicilioCalle = Me.ctrCódigoPostalTextBox1
        Me.ctrNúmeroExterior = Me.ctrTeléfono1TextBox : Me.ctrTextBoxDomicilioNúmeroExterior = Me.ctrTeléfono1TextBox : Me.ctrDomicilioNúmeroExterior = Me.ctrTeléfono1TextBox
        Me.ctrNúmeroInterior = Me.ctrTeléfono2TextBox : Me.ctrTextBoxDomicilioNúmeroInterior = Me.ctrTeléfono2TextBox : Me.ctrDomicilioNúmeroInterior = Me.ctrTeléfono2TextBox
        Me.ctrCódigoPostal = Me.ctrCódigoPostalControl : Me.ctrIntInputDomicilioCódigoPostal = Me.ctrCódigoPostalControl : Me.ctrDomicilioCódigoPostal = Me.ctrCódigoPostalControl
        Me.ctrColonia = Me.ctrEstadoRegiónEstadoTextBox : Me.ctrTextBoxDomicilioColonia = Me.ctrEstadoRegiónEstadoTextBox : Me.ctrDomicilioColonia = Me.ctrEstadoRegiónEstadoTextBox
        Me.ctrCiudad = Me.ctrColoniaTextBox : Me.ctrTextBoxDomicilioCiudad = Me.ctrColoniaTextBox : Me.ctrDomicilioCiudad = Me.ctrColoniaTextBox
        Me.ctrMunicipio = Me.ctrCiudadTextBox : Me.ctrTextBoxDomicilioMunicipio = Me.ctrCiudadTextBox : Me.ctrDomicilioMunicipio = Me.ctrCiudadTextBox
        Me.ctrEstado = Me.ctrClaveBuscar : Me.ctrTextBoxDomicilioEstado = Me.ctrClaveBuscar : Me.ctrDomicilioEstado = Me.ctrClaveBuscar
        Me.ctrPaís = Me.ctrTeléfono3TextBox : Me.ctrTextBoxDomicilioPaís = Me.ctrTeléfono3TextBox : Me.ctrDomicilioPaís = Me.ctrTeléfono3TextBox
        ' Only two aliases per phone, so code using a ctrDomicilio-style name reaches no phone
        ' control.
        Me.ctrTeléfono1 = Me.ctrTeléfono1PhoneControl : Me.ctrMaskTextBoxAdvTeléfono1 = Me.ctrTeléfono1PhoneControl
        Me.ctrTeléfono2 = Me.ctrTeléfono2PhoneControl : Me.ctrMaskTextBoxAdvTeléfono2 = Me.ctrTeléfono2PhoneControl
        Me.ctrSucursal = Me.ctrNombreCortoTextBox : Me.ctrTextBoxSucursal = Me.ctrNombreCortoTextBox : Me.ctrSucursalParaAplicaciones = Me.ctrNombreCortoTextBox
        Me.ctrContraseña = Me.ctrContraseñaPasswordTextBox : Me.ctrTextBoxContraseña = Me.ctrContraseñaPasswordTextBox : Me.ctrContraseñaParaAplicaciones = Me.ctrContraseñaPasswordTextBox
        ' Accept button, shared by three names so ChangeAcción and the save handler work on the
        ' same control.
        Me.ctrGuardar = Me.ctrAceptarControlesTextBoxX : Me.ctrButtonAceptar = Me.ctrAceptarControlesTextBoxX : Me.ctrSaveBar = Me.ctrAceptarControlesTextBoxX
        Me.ctrCancelar = Me.ctrCancelarButtonX : Me.ctrButtonCancelar = Me.ctrCancelarButtonX : Me.ctrCancelBar = Me.ctrCancelarButtonX
        Me.ctrButtonsBar = Me.ctrPanelFormPrincipal : Me.ctrShadowPanel = Me.sp1
        ' Both worker names point at one instance, so every operation started through either name
        ' uses the same DoWork and RunWorkerCompleted handlers below.
        Me.BackgroundWorker1 = Me.ctrBackgroundWorker : Me.ctrSaveWorker = Me.ctrBackgroundWorker
        ' Los manejadores de las piezas escritos sin Handles, unidos a los eventos que atienden.
        AddHandler Me.ctrBackgroundWorker.DoWork, AddressOf Me.ctrSaveWorker_DoWork
        AddHandler Me.ctrBackgroundWorker.RunWorkerCompleted, AddressOf Me.ctrSaveWorker_RunWorkerCompleted
        ' Accept and Cancel both reach ctrSaveBar_ItemClick.
        AddHandler Me.ctrAceptarControlesTextBoxX.Click, AddressOf Me.ctrSaveBar_ItemClick
        AddHandler Me.ctrCancelarButtonX.Click, AddressOf Me.ctrSaveBar_ItemClick
        ' _FormularioAcciónSetDefaultElement calls PerformButtonCustomClick, which also lands
        ' here, so pressing the default element behaves like clicking the code button.
        AddHandler Me.ctrNombreSearchTextBox.ButtonCustomClick, AddressOf Me.ctrButtonAceptar_Click
        ' A record chosen in the code box is reported through RegistroChanged to
        ' ctrControl_RegistroSeleccionado.
        AddHandler Me.ctrNombreSearchTextBox.RegistroChanged, AddressOf Me.ctrControl_RegistroSeleccionado
        ' Pairs with the handler on the next line: one locks the form and shows progress, the
        ' other unlocks it in every branch.
        AddHandler Me.ctrCódigoPostalControl.IniciaVerificación, AddressOf Me.BackgroundWorker_DoWork_BuscandoDatosEnlaces
        AddHandler Me.ctrCódigoPostalControl.CódigoPostalVerificado, AddressOf Me.BackgroundWorker_DoWork_BuscandoDatosEnlaces_Verificado
        ' The postal control reports numeric changes through ValueChanged, not TextChanged, and
        ' shares the same change handler as the text boxes.
        AddHandler Me.ctrCódigoPostalControl.ValueChanged, AddressOf Me.ctrControles_ValueChanged
        ' The code box and the postal control are not in this list, so they get no Enter or Leave
        ' handling from these lines.
        For Each objControl As Control In New Control() {Me.ctrNotasTextBox, Me.ctrCódigoPostalTextBox1, Me.ctrTeléfono1TextBox, Me.ctrTeléfono2TextBox,
                Me.ctrEstadoRegiónEstadoTextBox, Me.ctrColoniaTextBox, Me.ctrCiudadTextBox, Me.ctrClaveBuscar, Me.ctrTeléfono3TextBox,
                Me.ctrTeléfono1PhoneControl, Me.ctrTeléfono2PhoneControl, Me.ctrNombreCortoTextBox, Me.ctrContraseñaPasswordTextBox}
            ' The thirteen listed boxes report edits to ctrControles_ValueChanged.
            AddHandler objControl.TextChanged, AddressOf Me.ctrControles_ValueChanged
            AddHandler objControl.Enter, AddressOf Me.ctrControles_Enter
            AddHandler objControl.Leave, AddressOf Me.ctrControles_Leave
        Next
    End Sub

    ''' <summary>Permisos del usuario para la forma (como las demás formas de Ventas).</summary>
    Private Sub Vendedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A parameter found in the user's action list removes that permission. If GetAcciónParams
        ' contains ParámetroAgregar, CanAddNew becomes False and ListadoDeRegistros leaves New
        ' disabled. CanSearch is not set here.
        CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)
    End Sub

    ''' <summary>
    ''' Al abrir y al elegir Nuevo/Editar/Eliminar en la barra: la carga inicial (CargandoInformación de .Eventos)
    ''' deja la forma esperando el código de la acción elegida (con la imagen del botón del código de .Acciones).
    ''' </summary>
    Private Sub Vendedores_Inicia() Handles Me.Shown, Me.DatabaseActionChanged
        ' The image is set first, so it already matches the new DatabaseAcción when the load
        ' starts.
        ChangeImagenBotónCódigo()
        ' If the worker is still busy when the action changes, this load is skipped rather than
        ' queued, but the button image has already changed.
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación})
    End Sub

End Class
End Namespace
