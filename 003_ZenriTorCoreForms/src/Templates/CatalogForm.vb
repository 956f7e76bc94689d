Imports DevComponents.DotNetBar

Namespace Templates
Public Class CatalogForm

#Region "Propiedades"

    ''' <summary>
    ''' Clave de autorización en la base de datos.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Description("Devuelve o establece la clave necesaria para poder realizar operaciones con la base de datos.")>
    Public Property ClaveAutorizada As String

    Enum DatabaseAcciónEnum
        Ninguna
        Añadir
        Eliminar
        Modificar
        Visualizar
        ''' <summary>Lista de los registros del catálogo, desde la que se elige añadir, modificar o eliminar.</summary>
        DatabaseList
        ''' <summary>Todas las acciones permitidas.</summary>
        Todos
        ''' <summary>Ninguna elegida aún (la que da el menú): la pantalla espera a que el usuario elija; Ninguna la deja quieta.</summary>
        Sin_Acción
        Update = Modificar
        Agregar = Añadir : Editar = Modificar : Editando = Modificar : Actualizar = Modificar : Ninguno = Ninguna : Inicio = Ninguna ' Generales (007)
        NotSet = Ninguna : Nulo = Ninguna : [Nothing] = Ninguna : Mostrar = DatabaseList : Anterior = Añadir : Siguiente = Modificar : New_Insert = Añadir : Select_Load = Modificar : Select_Report = Modificar : Select_Get = Modificar : Single_Verify = Visualizar ' Sucursales (007)
        Add = Añadir : Adicionar = Añadir : AgregarInformación = Añadir : Agrgar = Añadir : NuevoRegistro = Añadir : Edición = Modificar : EditarInformación = Modificar : Delete = Eliminar : Baja = Eliminar : EliminarInformación = Eliminar : Nada = Ninguna : NoDefinida = Ninguna : NoEstablecida = Ninguna : Inactivo = Ninguna : Consulta = Ninguna : Consultar = Visualizar : Buscar = Visualizar : Imprimir = Visualizar : Impresión = Visualizar ' SAT (007)
        Insertar = Añadir ' Punto de venta (007)
        Sin_accion = Ninguna ' Herramientas/Interfaz (007)
        Show = Añadir ' Compras Documentos (007): the serial-number capture .Acciones opens
        fdaEditar = Modificar : Predeterminada = Ninguna : Ver = Visualizar : Agregando = Añadir : Modificando = Modificar : Eliminando = Eliminar ' Compras (007)
        Elimino = Eliminar ' Bancos (007)
        Crear = Añadir : NoAction = Ninguna : [Select] = Ninguna : Inicialización = Ninguna : Ejecutar = Añadir : Indefinido = Ninguna : Editing = Modificar ' Reportes y Consultas (007)
        Edit = Modificar : Cambiar = Modificar : None = Ninguna : Cerrando = Ninguna : Lista = DatabaseList : Aplicar = Ninguna : Cancelar = Ninguna ' Inventarios (007)
        Borrar = Eliminar : SinAcción = Ninguna ' Ventas (007)
        Paginando = Ninguna : Buscando = Visualizar ' Bancos formularios (007)
        Nuevo = Añadir : Inicializar = Ninguna ' Ventas Tipos (007)
        Null = Ninguna : Desconocida = Ninguna : Sin_Accíon = Ninguna : Alta = Añadir : AltaMensual = Añadir : Cancelación = Eliminar : Leyendo = Visualizar : Importando = Añadir : ImportaciónCorrecta = Modificar : Exportando = Eliminar : ExportaciónCorrecta = Visualizar : ErrorEnExportación = Ninguna ' Punto de venta formularios (007)
        Los_datos_han_sido_guardados = Ninguna ' Ventas formularios (007)
        Grabado = Ninguna ' Filtros Etiquetas (007)
        Insert = Añadir : Busqueda = Modificar : ModoNormal = Ninguna ' Usuarios (007)
        CargandoInformación = Visualizar ' Clientes (007): Me_Shown tests it apart from Ninguna, Nuevo, Editar and Eliminar
        Inicial = Ninguna : Cambios = Modificar : SeleccionandoDocumento = DatabaseList ' ClientesResumido (007): Form_Shown tests SeleccionandoDocumento apart from Inicial, Nuevo, Cambios and Eliminar
        Actualizar_Registro = Modificar : Agregar_Registro = Añadir : Eliminar_Registro = Eliminar : actualizando = Modificar ' Cooperativas, WhatsApp y SAT (007)
        Leer = Visualizar : Add_New_Record = Añadir : Update_Current_Record = Modificar : Visualizar_Registro = DatabaseList : NoAcción = Ninguna ' Artículos (007); NoAcción: Cooperativas CambioDePrecios: Visualizar_Registro (the list from the menu) is tested apart from Visualizar/Buscar
        Comentario = Añadir ' Movimientos de inventario (007): a line's comment is written (added) in NPCOMENTARIOS
        Eliminación = Eliminar : Irse = Eliminar ' Ventas Vendedores (007): Irse is the look-up that leads to the delete (its selection goes the Eliminación way)
        Guardar = Añadir : CreatingDataBase = Añadir : UpdatingDataBase = Modificar : DeletingDataBase = Eliminar : Inicializando = Ninguna ' Cuentas (007): Cuentas.vb's add action is Guardar (its Nuevo is the menu's Añadir)
        View = Visualizar ' WhatsAppTemplatesEditor (007) sets it after saving, before closing
        Incorporar = Añadir ' Proveedores (007): adding (an empty code asks for the next one)
        SólamenteConsultas = Visualizar ' Historial (007): the customer history only reads
        Posición = Modificar : Mover = DatabaseList ' Transacciones (007): a fisherman found (Posición) or moved to; both distinct from Buscando
        Seleccionar = Visualizar : Inserción = Añadir ' Conteos y parámetros especiales (007): the count detail only reads; Inserción is the special parameters' add
    End Enum

    ''' <summary>
    ''' Starts with no action, matching the designer, where no option button is checked.
    ''' </summary>
    Private _DatabaseAcción As DatabaseAcciónEnum = DatabaseAcciónEnum.Ninguna

    ''' <summary>
    ''' Tipo de acción que se realizará contra la base de datos.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.Description("Devuelve o establece la acción que se está realizando con la base de datos.")>
    Public Property DatabaseAcción As DatabaseAcciónEnum
        Set(value As DatabaseAcciónEnum)
            ' Store the new action before checking its button. Checking the button fires
            ' CheckedChanged, and the handler then finds the action already set, so it neither
            ' re-sets it nor raises DatabaseActionChanged.
            _DatabaseAcción = value
            ' Ninguna and Visualizar change no button, so a button checked earlier stays checked.
            Select Case _DatabaseAcción
                Case DatabaseAcciónEnum.Ninguna
                Case DatabaseAcciónEnum.Añadir
                    ctrToolItemNew.Checked = True
                    ctrToolItemSearch.Enabled = False
                Case DatabaseAcciónEnum.Modificar
                    ctrToolItemEdit.Checked = True
                    ctrToolItemSearch.Enabled = CanSearch
                Case DatabaseAcciónEnum.Eliminar
                    ctrToolItemDelete.Checked = True
                    ctrToolItemSearch.Enabled = CanSearch
            End Select
        End Set
        Get
            Return _DatabaseAcción
        End Get
    End Property

    Enum FormularioAcciónEnum
        Ninguna
        Capturando1
        Capturando2
        Capturando3
        Capturando4
        Capturando5
        Capturando6
        Capturando7
        Capturando8
        Capturando9
        Capturando10
        Mostrando
        Inicio = Ninguna : Normal = Mostrando : Editar = Capturando1 : Edición = Capturando1 : Visualizar = Capturando4 : Selección = Capturando2 : Elemento = Capturando5 : SelecciónRegistro = Capturando2 : RenderizarInformación = Capturando3 ' Generales (007)
        Nada = Ninguna : FormularioCero = Ninguna : Inicializando = Ninguna : Desactivar = Ninguna : VerInformaciónGeneral = Ninguna : Operaciones_Directas = Capturando1 : FormularioUno = Capturando1 : EscribirBúsqueda = Capturando1 : BuscarRegistro = Capturando1 : PreparadoParaAgregarSoloLectura = Capturando1 : Inicializar = Capturando1 : Nombre = Capturando2 : Agregar_Registro = Capturando2 : FormularioDos = Capturando2 : AgregandoRegistro = Capturando2 : PreparadoParaAgregarEditable = Capturando2 : Consultar = Capturando2 : Adicionando = Capturando2 : VerInformación = Capturando2 : VisualizaInformación = Mostrando : Prooceso_Hilo_en_Segundo_plano = Mostrando : FormularioOnce = Mostrando : MostrarInformación = Mostrando : MostrandoRegistro = Mostrando : DesplegandoRegistro = Mostrando : CargarInformación = Mostrando : MostrandoInformación = Mostrando : CargandoFormulario = Capturando3 : SolicitandoConfirmaciónSobrescritura = Capturando5 : EditandoInformación = Capturando6 : EliminandoRegistro = Capturando7 : SolicitandoConfirmaciónImpresión = Capturando8 : Impresión = Capturando9 : SolicitandoConfirmaciónEliminación = Capturando10 ' SAT (007)
        Ninguno = Ninguna : Buscar = Capturando1 : EndUserLicenseAggrement = Mostrando : ListarTodos = Mostrando ' Punto de venta (007)
        cfnSinDefinir = Ninguna : cfnNuevo = Capturando2 : cfnMostrar = Mostrando : Predeterminada = Ninguna : Retener = Capturando1 : Agregar = Capturando2 : Modificación = Capturando2 : Substituir = Capturando2 : Eliminar = Capturando7 : NuevoRegistro = Mostrando : Consulta = Ninguna ' Compras (007)
        Cargando = Capturando3 : Ver = Mostrando ' Bancos (007)
        EsperandoInteracciónUsuario = Capturando2 : Borrando = Mostrando : Muestra = Ninguna : Leer = Mostrando : DisplayRecords = Mostrando ' Reportes y Consultas (007)
        ObjetoDeTrabajo = Capturando2 : EliminarObjetoDeTrabajo = Capturando7 : Listas = Mostrando : Nuevo = Mostrando + 1 ' Ventas (007): Nuevo differs from Editar/Buscar/Inicializar (Capturando1), which the forms test apart
        Editando = Capturando1 : Visualizando = Capturando4 : FormularioIniciado = Capturando1 : ControlesHabilitados = Capturando2 : FormularioSinRegistroSeleccionado = Capturando6 : ObteniendoInformacion = Mostrando : Listado = Mostrando : Visualización = Capturando4 : Capturaondo = Capturando1 : Todos = Mostrando ' Inventarios (007)
        sinRegistro = Capturando1 : Buscando = Capturando2 ' Bancos formularios (007)
        EstablecerRegistrosPorDefecto = Mostrando + 2 : Resultado = Mostrando + 3 : InformaciónCargada = Mostrando + 4 ' AjustesRápidos (007)
        ModificarRegistro = Capturando2 : MostrarRegistro = Mostrando ' Ventas Tipos (007): differ from Inicializar and Nuevo, which the form tests apart
        Null = Ninguna : Limpiar = Ninguna : Estado00Café = Ninguna : EnEdición = Capturando1 : Modificar = Capturando6 : Modificando = Capturando6 : Guardando = Capturando9 : Guardar = Capturando9 : Cerrar = Capturando10 : Cancelar = Capturando10 : Cancelando = Capturando10 : VerificandoCierreForm = Capturando10 : Tablero = Mostrando : Estado04ShowPanel = Mostrando : Registrar = Mostrando + 1 ' Punto de venta formularios (007)
        Exploración = Ninguna : FinalDeLoteAutorizado = Mostrando ' Bancos y Compras (007): Bancos movement types test them apart from Edición
        Vista = Capturando4 : NewCapture = Capturando2 : ContinueCapture = Capturando1 ' Números de serie (007): Masivo tests Vista apart from Edición; NúmerosDeSerie tests NewCapture apart from ContinueCapture
        Navegar = Capturando2 : Mostrar = Capturando2 : AgregarEditar = Capturando1 : VisualizarEliminar = Capturando4 : Frm_Aceptar = Ninguna : Frm_Nuevo = Capturando2 : Frm_Editar = Capturando1 ' Sucursales (007): AgregarEditar is Editando, which its save rule tests
        Show = Ninguna : Edit = Capturando1 : ChangeProperty = Mostrando ' Restaurantes Parámetros (007)
        Consultando = Capturando6 : Búsqueda = Capturando1 : BúsquedaDinámica = Capturando2 : Agregando = Capturando3 : Eliminando = Capturando4 : PreEliminación = Capturando5 : Consultado = Capturando7 : ConsultandoRegistro = Capturando8 ' Bancos y Compras (007): each movements form tests its states apart (Bancos: Ninguna, Editando, Mostrando and these three)
        None = Ninguna : Browse = Mostrando ' ParaCopiar (007): Browse differs from Edit, which the form tests apart
        Catalog = Mostrando + 1 : BuscarMostrar = Mostrando + 1 : MostrarEditar = Capturando6 : ResetearDatos = Ninguna : CargandoInformación = Mostrando + 5 : Cargar = Mostrando + 5 ' Usuarios (007): waiting for a code (= Nuevo), editing (= Modificar), reset (= Inicio), loading a record
        General = Ninguna : Desbloquear = Ninguna : Opciones = Capturando5 : Bloquear = Capturando5 : Nueva = Capturando5 ' Clientes (007): clear-and-lock (General) and wait-for-code (Opciones) of Clientes.Acciones, distinct from its Edición and Visualización
        EstadoInicial = Ninguna : MostrandoLista = Capturando5 ' ClientesResumido (007): clear and wait-for-code, distinct from its Editando and MostrandoRegistro
        Seleccionando = Capturando3 : Seleccionado = Capturando5 : Crear = Capturando5 : DarAlta = Capturando6 : PresentarRegistro = Capturando4 : Llenando = Capturando4 : Actualizar = Capturando4 ' Ventas Movimientos (007): folio stage, customer stage (= a folio given), amount stage (= Modificando), a movement shown (= Eliminando)
        ListadoDeRegistros = Capturando2 : BusquedaDeRegistro = Capturando2 : AgregarRegistro = Ninguna : EdicionDeRegistro = Capturando1 : EditandoRegistro = Capturando4 ' Ventas Vendedores (007): waiting for a code, reset (= Inicio), editing (= Edición), a salesperson shown read-only
        Browsing = Ninguna : Frisked = Mostrando : Editing = Capturando1 ' Cooperativas (007): Parámetros starts empty (Browsing), shows (Frisked), edits (Editing)
        AgregandoNuevoRegistro = Capturando2 : CargandoObjetoRegistro = Mostrando ' Cooperativas (007): Pescadores tests them apart from Inicializando and Editando
        Unknown = Ninguna : [Select] = Capturando2 : ConNingunRegistroEnPantalla = Ninguna : ConAlgunRegistroEnPantalla = Capturando2 : EditarRegistro = Mostrando : VerificarRegistro = Mostrando + 9 ' Acreedores (007): cleared (= Limpiar of .Resultados), waiting for a code (= Agregar of .Resultados), editing (= NuevoRegistro, the save rule's state), a creditor shown locked
        CreandoRegistro = Capturando1 : Modify = Capturando1 ' Cuentas (007): editing (= Editar of Bancos.Cuentas), the state .Manejadores's save rule asks for
        Añadir = Ninguna : Inicial = Capturando1 : CapturandoEncabezado = Capturando1 : CapturandoDetalle = Capturando3 : AgregarNuevo = Capturando3 : EdiciónDeDetalles = Capturando3 : Insertando = Capturando3 : Revisando = Capturando6 : Detalle = Capturando6 : HistorialFiscal = Mostrando + 6 : Salir = Mostrando + 7 ' Ventas Documentos (007): header (= Editar/Buscar of Documentos.Estados), lines (= Agregando), a document shown (= Consultando); HistorialFiscal and Salir are set by no piece
        LimpiarInterfaz = Ninguna : NingunaAcción = Ninguna : Navegando = Capturando1 : SeleccionandoRegistro = Capturando1 : CapturandoInformación = Mostrando + 1 : EjecutandoAcción = Mostrando + 8 : DatosCargados = Mostrando + 8 ' Proveedores (007): clear (= Inicio), waiting for a code (= Edición of .Resultados), capturing (= Nuevo of .Resultados), a supplier shown
        EditarDetalle = Capturando3 : Captura = Capturando4 : Navegacion = Capturando5 : ConsultaEspecial = Capturando6 ' Bancos Documentos (007): account, folio, capture and shown steps of Comandos (.Operaciones), distinct from its None/Agregar/Editar
        Vacio = Ninguna : VisualizarRegistro = Mostrando + 10 : SelectReady = Mostrando + 10 : ActualizandoRegistro = Capturando4 : SearchReady = Capturando4 : CancelReady = Capturando1 : EditReady = Capturando6 : ManualReady = Mostrando + 11 : Seleccionar = Mostrando + 12 ' Artículos (007): wait for a code (= Visualizar of .Estados), reset (= Inicial), edit (= Modificar), a record shown; typed code and pick-for-caller apart
        _5_Modificar_Registro = Capturando1 : ModoEscritura = Capturando1 : ModoEdicion = Capturando1 : _12_Consultar_Registro = Capturando4 : ModoLectura = Capturando4 : BusquedaFolio = Mostrando + 1 : ActualizarGrid = Mostrando + 13 : BaseDeDatos = Mostrando + 14 ' Movimientos de inventario (007): capturing lines (= Editar of .Estados), a movement shown, waiting for a folio (= Nuevo of .Estados), grid refresh and save steps of .Estados
        Explorador = Mostrando + 1 ' Transacciones (007): waiting for a fisherman's code (= Nuevo of .OperaciónTerminada), distinct from Edición and Ninguna
        [Default] = Ninguna : Add = Capturando2 : Modifying = Capturando7 : New_ = Capturando7 : Procesar = Capturando8 : ModifyItem = Capturando9 : AddItem = Capturando10 : Inserción = Capturando10 : Read = Mostrando + 15 : ShowProperties = Mostrando + 15 : ConsultaInicial = Mostrando + 15 ' Compras Documentos (007): .Acciones's steps by .Formulario's (type = Consultar, supplier = Editar/Modify, folio = Eliminar, lines = Cancelar/Guardar), a document shown
    End Enum

    ''' <summary>
    ''' Acción que se está realizando en el formulario.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.Description("Devuelve o establece la acción que se está realizando con la base de datos.")>
    Public Property FormularioAcción As FormularioAcciónEnum = FormularioAcciónEnum.Ninguna

    ''' <summary>
    ''' Determina si el usuario puede realizar operaciones de grabar en la base de datos.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Description("Devuelve o establece si será posible grabar la información de la ventana.")>
    Public Property CanSave As Boolean = False

    ''' <summary>
    ''' Determina si el usuario puede realizar operaciones de añadir registros a la base de datos.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Description("Devuelve o establece si será posible agregar nuevos registros a la base de datos.")>
    Public Property CanAddNew As Boolean = False

    ''' <summary>
    ''' Determina si el usuario puede realizar operaciones de modificar registros a la base de datos.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Description("Devuelve o establece si será posible modificar registros existentes en la base de datos.")>
    Public Property CanEdit As Boolean = False

    ''' <summary>
    ''' Determina si el usuario puede realizar operaciones de eliminar registros de la base de datos.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Description("Devuelve o establece si será posible eliminar registros existentes en la base de datos.")>
    Public Property CanDelete As Boolean = False

    ''' <summary>
    ''' Determina si el usuario puede realizar operaciones de buscar registros en la base de datos.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Description("Devuelve o establece si será posible buscar registros existentes en la base de datos.")>
    Public Property CanSearch As Boolean = True

    ''' <summary>
    ''' Determina si el usuario puede realizar operaciones de imprimir en la base de datos.
    ''' </summary>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Description("Devuelve o establece si será posible imprimir algún reporte desde el formulario.")>
    Public Property CanPrint As Boolean = False

    Private _ToolBarVisible As Boolean = True

    ''' <summary>
    ''' Determina si la barra de herramientas es visible.
    ''' </summary>
    ''' <remarks>Esta propiedad es independne del modo de diseño.</remarks>
    <System.ComponentModel.Category("ZenriTor")>
    <System.ComponentModel.Description("Devuelve o establece el valor que indica si la barra de herramientas está visible.")>
    Public Property ToolBarVisible As Boolean
        Set(value As Boolean)
            ' The field keeps the requested value because Control.Visible reads False while the
            ' form itself is hidden.
            _ToolBarVisible = value
            ctrToolBar.Visible = _ToolBarVisible
        End Set
        Get
            Return _ToolBarVisible
        End Get
    End Property

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Raised only when a toolbar button changes the action. Setting DatabaseAcción in code never
    ''' raises it.
    ''' </summary>
    Event DatabaseActionChanged()

    ''' <summary>
    ''' Carries the Tag of the clicked button outside the option group.
    ''' </summary>
    Event ToolBarItemActionChange(Acción As String)

#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Métodos"

    ''' <summary>
    ''' This fires both for the button being checked and for the group member being unchecked. The
    ''' "&lt;&gt;" guards let only the newly checked button act, and only once per change.
    ''' </summary>
    Private Sub ToolItem_CheckedChanged(sender As Object, e As EventArgs) Handles ctrToolItemNew.CheckedChanged, ctrToolItemEdit.CheckedChanged, ctrToolItemDelete.CheckedChanged
        If ctrToolItemNew.Checked AndAlso DatabaseAcción <> DatabaseAcciónEnum.Añadir Then
            DatabaseAcción = DatabaseAcciónEnum.Añadir
            ' Search is off while adding. Editing and deleting follow CanSearch.
            ctrToolItemSearch.Enabled = False
            RaiseEvent DatabaseActionChanged()
        ElseIf ctrToolItemEdit.Checked AndAlso DatabaseAcción <> DatabaseAcciónEnum.Modificar Then
            DatabaseAcción = DatabaseAcciónEnum.Modificar
            ctrToolItemSearch.Enabled = CanSearch
            RaiseEvent DatabaseActionChanged()
        ElseIf ctrToolItemDelete.Checked AndAlso DatabaseAcción <> DatabaseAcciónEnum.Eliminar Then
            DatabaseAcción = DatabaseAcciónEnum.Eliminar
            ctrToolItemSearch.Enabled = CanSearch
            RaiseEvent DatabaseActionChanged()
        End If
    End Sub

    ''' <summary>
    ''' Only buttons outside an option group are reported here, by their Tag text (for example
    ''' "Grabar" or "Imprimir"). Add, edit and delete are reported through DatabaseActionChanged
    ''' instead, and label items are ignored.
    ''' </summary>
    Private Sub ctrToolBar_ItemClick(sender As Object, e As EventArgs) Handles ctrToolBar.ItemClick
        Dim mItem = TryCast(sender, ButtonItem)
        If mItem Is Nothing Then Exit Sub

        Select Case mItem.OptionGroup
            Case String.Empty
                RaiseEvent ToolBarItemActionChange(CStr(mItem.Tag))
            Case Else
                Exit Sub
        End Select
    End Sub

#End Region

End Class
End Namespace
