Imports DevComponents.AdvTree

Namespace Formularios.Generales
Partial Public Class Usuarios

    ' Usuarios (007): la pantalla de usuarios es la que crea el InitializeComponent de Usuarios.Diseño.vb (sus
    ' nombres, desordenados, no dicen el dato: se leen por su lugar y su tipo). Usuarios.Designer.vb/.vb
    ' declaran otra generación de nombres (ctrCódigo, ctrSucursales…) que nada crea, y las piezas .Formulario, .Acciones, .Manejadores, .Botones y .OperaciónTerminada
    ' usan otras cinco. Aquí cada nombre se une (UneControles, tras InitializeComponent) al control que
    ' ocupa su lugar: una sola copia de cada control.

    ' Nombres que usan las piezas (se unen en UneControles).
    ' .Formulario
    Private ctrBuscarUsuario As Core.Forms.Controles.SearchTextBoxX
    Private ctrColumnaAgregar, ctrColumnaEditar, ctrColumnaEliminar As ColumnHeader
    Private ctrMasterBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Private ctrMasterPanelArbol As AdvTree
    Private ctrPanelPropiedades As DevComponents.DotNetBar.PanelEx
    Private ctrArbolAccesos As AdvTree
    Private ctrProvisional1 As Core.Forms.Controles.SpecialComboBoxX
    ' .Acciones
    Private txtCódigo As Core.Forms.Controles.SearchTextBoxX
    Private txtNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Private tvwSucursales, tvwAcciones, tvwAccionesEspeciales As AdvTree
    Private ckeSucursalesTodas As DevComponents.DotNetBar.Controls.SwitchButton
    Private cboSucursalInicial, cboGrupoUsuarios As Core.Forms.Controles.SpecialComboBoxX
    Private pnlPassword As DevComponents.DotNetBar.ButtonX
    Private tabDatos As DevComponents.DotNetBar.PanelEx
    Private mnuPropiedades, mnuSeleccionarTodosPropiedades, mnuSeleccionarQuitarTodosPropiedades, mnuSeleccionarPropiedades, mnuQuitarPropiedades As DevComponents.DotNetBar.ButtonItem
    Private mnuAA, mnuSeleccionarTodosAA, mnuSeleccionarQuitarTodosAA As DevComponents.DotNetBar.ButtonItem
    ' .Manejadores
    Private ctrBuscar As Core.Forms.Controles.SearchTextBoxX
    Private tbx1 As DevComponents.DotNetBar.Controls.TextBoxX
    Private cbx9 As Core.Forms.Controles.SpecialComboBoxX
    Private ctrSelección As AdvTree
    Private ctrToolItemAccionEspecialTitle As DevComponents.DotNetBar.LabelX
    Private btnGuardar, btnCancelar, btnBuscar As DevComponents.DotNetBar.ButtonX
    ' .Botones
    Private btnRestablecerContraseña, btnExplorador As DevComponents.DotNetBar.ButtonX
    Private chkTodasSucursales As DevComponents.DotNetBar.Controls.SwitchButton
    Private tvwPermisos As AdvTree
    Private cbxSucursalPrincipal, cbxGruposDeUsuarios As Core.Forms.Controles.SpecialComboBoxX
    Private BackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    ' .OperaciónTerminada
    Private TBCodigo As Core.Forms.Controles.SearchTextBoxX
    Private CBGrupo As Core.Forms.Controles.SpecialComboBoxX
    Private TreeEmpresas, TreeEmpresasDuplicar As AdvTree
    Private BIBuscar As DevComponents.DotNetBar.Controls.TextBoxX

    ''' <summary>Une cada nombre de Usuarios.Designer.vb/.vb y de las piezas al control de Usuarios.Diseño.vb que ocupa su lugar.</summary>
    Private Sub UneControles()
        ' Barra de botones (Guardar, Cancelar y, a la izquierda, Restablecer contraseña), panel y trabajo de fondo.
        Me.ctrButtonsBar = Me.ctrAcciones : Me.ctrPanelPropiedades = Me.ctrAcciones
        Me.ctrShadowPanel = Me.ctrPanelDetalle
        Me.ctrBackgroundWorker = Me.ctrBackgroundProceso : Me.ctrMasterBackgroundWorker = Me.ctrBackgroundProceso : Me.BackgroundWorker = Me.ctrBackgroundProceso
        Me.ctrRestablecerContraseña = Me.ctrSalir : Me.btnRestablecerContraseña = Me.ctrSalir : Me.pnlPassword = Me.ctrSalir : Me.btnBuscar = Me.ctrSalir
        Me.btnGuardar = Me.ctrGuardar : Me.btnCancelar = Me.ctrCancelar
        ' Código (búsqueda) y nombre.
        Me.ctrCódigo = Me.ctrEmpleadoBuscarControl : Me.ctrBuscarUsuario = Me.ctrCódigo : Me.txtCódigo = Me.ctrCódigo : Me.ctrBuscar = Me.ctrCódigo : Me.TBCodigo = Me.ctrCódigo
        Me.ctrNombre = Me.ctrObjetoInactivo : Me.txtNombre = Me.ctrNombre : Me.tbx1 = Me.ctrNombre : Me.BIBuscar = Me.ctrNombre
        ' Izquierda: árbol de sucursales, acceso a todas, sucursal inicial y grupo.
        Me.ctrSucursales = Me.ctrEmpleadoDatos : Me.ctrColumnaSucursales = Me.ctrEmpleadosDatosColumnaDatos
        Me.tvwSucursales = Me.ctrSucursales : Me.TreeEmpresas = Me.ctrSucursales : Me.TreeEmpresasDuplicar = Me.ctrSucursales : Me.ctrMasterPanelArbol = Me.ctrSucursales
        Me.ctrAccesoTodasSucursales = Me.ctrEmpleadoBuscar : Me.ckeSucursalesTodas = Me.ctrAccesoTodasSucursales : Me.chkTodasSucursales = Me.ctrAccesoTodasSucursales
        Me.LabelX12 = Me.ctrEmpleadoSeparadorVertical
        Me.ctrSucursal = Me.ctrTipoBusqueda : Me.LabelX1 = Me.ctrCatalogoTítulo
        Me.cboSucursalInicial = Me.ctrSucursal : Me.cbx9 = Me.ctrSucursal : Me.cbxSucursalPrincipal = Me.ctrSucursal : Me.ctrProvisional1 = Me.ctrSucursal
        Me.ctrGrupo = Me.ctrCatalogoFiltroEstado : Me.LabelX2 = Me.LabelX6
        Me.cboGrupoUsuarios = Me.ctrGrupo : Me.CBGrupo = Me.ctrGrupo : Me.cbxGruposDeUsuarios = Me.ctrGrupo
        ' Centro: árbol de permisos (aplicación | agregar | editar | eliminar).
        Me.ctrParámetros = Me.ctrUsuarioPermisos : Me.tvwAcciones = Me.ctrParámetros : Me.tvwPermisos = Me.ctrParámetros : Me.ctrArbolAccesos = Me.ctrParámetros
        Me.ctrColumnaAcción = Me.ctrUsuarioPermisosColumnaObjeto
        Me.ctrColumnaAddNew = Me.ctrUsuarioPermisosColumnaLectura : Me.ctrColumnaAgregar = Me.ctrColumnaAddNew
        Me.ctrColumnaEdit = Me.ctrUsuarioPermisosColumnaModificar : Me.ctrColumnaEditar = Me.ctrColumnaEdit
        Me.ctrColumnaDelete = Me.ctrUsuarioPermisosColumnaEliminar : Me.ctrColumnaEliminar = Me.ctrColumnaDelete
        Me.ctrAyuda = Me.ctrEmpleadoSeleccionadoTítulo
        ' Derecha: acciones especiales, su información y el botón de copiar los permisos de otro usuario.
        Me.ctrAccionesEspeciales = Me.ctrResultadoBusqueda : Me.ctrColumnaAcciónEspecial = Me.ctrResultadoBusquedaColumnaCódigo
        Me.tvwAccionesEspeciales = Me.ctrAccionesEspeciales : Me.ctrSelección = Me.ctrAccionesEspeciales
        Me.ctrPanelInformación = Me.ctrPanelEmpleado : Me.tabDatos = Me.ctrPanelInformación
        Me.ctrInformación = Me.ctrEmpleadoTítulo : Me.ctrToolItemAccionEspecialTitle = Me.ctrInformación
        Me.ctrCopiarParámetros = Me.ctrEmpleadoLimpiar : Me.btnExplorador = Me.ctrCopiarParámetros
        ' Menú contextual (oculto) de los dos árboles.
        Me.ctrBarraMenúContextual = Me.ctrRecuperacionRapida
        Me.ctrMenúContextualParámetros = Me.ctraBtnOptionsModoBusqueda : Me.mnuPropiedades = Me.ctrMenúContextualParámetros
        Me.ctrMenúContextualParámetrosTodasLista = Me.ctraBtnModoBusqueda_Simple : Me.mnuSeleccionarTodosPropiedades = Me.ctrMenúContextualParámetrosTodasLista
        Me.ctrMenúContextualParámetrosNingunaLista = Me.ctraBtnModoBusqueda_Calendario : Me.mnuSeleccionarQuitarTodosPropiedades = Me.ctrMenúContextualParámetrosNingunaLista
        Me.ctrMenúContextualParámetrosTodasNodo = Me.ctraBtnModoBusqueda_Clasico : Me.mnuSeleccionarPropiedades = Me.ctrMenúContextualParámetrosTodasNodo
        Me.ctrMenúContextualParámetrosNingunaNodo = Me.ctraBtnEmpleadoCalendario : Me.mnuQuitarPropiedades = Me.ctrMenúContextualParámetrosNingunaNodo
        Me.ctrMenúContextualAcciones = Me.ctraBtnVerDatosDobleVágina : Me.mnuAA = Me.ctrMenúContextualAcciones
        Me.ctrMenúContextualAccionesTodasLista = Me.ctraBtnSalirSinGuardar : Me.mnuSeleccionarTodosAA = Me.ctrMenúContextualAccionesTodasLista
        Me.ctrMenúContextualAccionesNingunaLista = Me.ctraBtnVerDatosCerrar : Me.mnuSeleccionarQuitarTodosAA = Me.ctrMenúContextualAccionesNingunaLista
        ' Los manejadores de las piezas escritos sin Handles, unidos a los eventos que atienden.
        AddHandler Me.ctrBackgroundWorker.DoWork, AddressOf Me.OnDoWork
        AddHandler Me.ctrCódigo.ButtonCustomClick, AddressOf Me.ctrBuscar_ButtonCustomClick
        AddHandler Me.ctrCódigo.IniciarBúsqueda, Sub(Control) Me.ctrBuscar_ButtonCustomClick(Control, EventArgs.Empty)
        AddHandler Me.ctrCódigo.RegistroChanged, AddressOf Me.ctrBuscar_BusquedaRealizada
        AddHandler Me.ctrCódigo.EsperandoSelección, AddressOf Me.MostrarEsperandoSelección
        For Each Texto As Control In {Me.ctrCódigo, Me.ctrNombre}
            AddHandler Texto.TextChanged, AddressOf Me.Textos_TextChanged
            AddHandler Texto.Enter, AddressOf Me.Textos_Enter
            AddHandler Texto.Leave, AddressOf Me.Textos_Leave
        Next
        AddHandler Me.ctrSucursales.AfterCheck, AddressOf Me.ActualizarSucursalesSeleccionadas
        AddHandler Me.ctrParámetros.SelectedIndexChanged, AddressOf Me.tvwAcciones_SelectedIndexChanged
        AddHandler Me.ctrParámetros.MouseUp, AddressOf Me.tvwAcciones_MouseUp
        AddHandler Me.ctrAccionesEspeciales.MouseUp, AddressOf Me.tvwAcciones_MouseUp
        AddHandler Me.ctrAccionesEspeciales.AfterCheck, AddressOf Me.tvwAccionesEspeciales_CellCheckChanged
        AddHandler Me.ctrAccionesEspeciales.SelectionChanged, AddressOf Me.ctrSelección_SelecciónCambiada
        For Each Opción In {Me.mnuSeleccionarTodosPropiedades, Me.mnuSeleccionarQuitarTodosPropiedades, Me.mnuSeleccionarPropiedades, Me.mnuQuitarPropiedades, Me.mnuSeleccionarTodosAA, Me.mnuSeleccionarQuitarTodosAA}
            AddHandler Opción.Click, AddressOf Me.mnuSeleccionarTodos_Click
        Next
        AddHandler Me.ctrCopiarParámetros.Click, AddressOf Me.EventosGenerales
    End Sub

#Region "Uniones"
    ' Nombres que las piezas llaman: cada uno es el método o dato de otra pieza que hace su trabajo.

    ''' <summary>.Manejadores (AplicarFormularioAcción), .OperaciónTerminada (DesbloqueoControlesAcciones) y .Formulario (ConfiguraFormulario): dejan la pantalla en el estado de FormularioAcción (CambiaFormularioAcción de .Acciones).</summary>
    Private Sub AplicarFormularioAcción()
        Me.CambiaFormularioAcción()
    End Sub
    Private Sub DesbloqueoControlesAcciones()
        Me.CambiaFormularioAcción()
    End Sub
    Private Sub ConfiguraFormulario()
        Me.CambiaFormularioAcción()
    End Sub
    ''' <summary>.OperaciónTerminada: entre Inicio y Nuevo, la pantalla limpia (el estado de inicio de CambiaFormularioAcción).</summary>
    Private Sub LimpiaControles()
        Me.CambiaFormularioAcción()
    End Sub

    ''' <summary>.Acciones: botones de la barra y de abajo (ActualizarEstadoControles de .Manejadores, mismos siete argumentos).</summary>
    Private Sub ArmaMenuHerramientas(blnGuardar As Boolean, blnCerrar As Boolean, blnNuevo As Boolean, blnEditar As Boolean, blnEliminar As Boolean, blnBuscar As Boolean, blnImprimir As Boolean)
        Me.ActualizarEstadoControles(blnGuardar, blnCerrar, blnNuevo, blnEditar, blnEliminar, blnBuscar, blnImprimir)
    End Sub

    ''' <summary>.Acciones: un texto cambió (Textos_TextChanged de .Manejadores).</summary>
    Private Sub txtCódigo_TextChanged(sender As Object, e As EventArgs)
        Me.Textos_TextChanged(sender, e)
    End Sub

    ''' <summary>.Acciones y .OperaciónTerminada: las sucursales marcadas cambiaron: la lista de la sucursal inicial se rehace (ActualizarSucursalesSeleccionadas de .Manejadores).</summary>
    Private Sub tabAcciones_CellCheckChanged(sender As Object, e As AdvTreeCellEventArgs)
        Me.ActualizarSucursalesSeleccionadas(sender, e)
    End Sub
    Private Sub HabilitarTodosNodos(sender As Object, e As AdvTreeCellEventArgs)
        Me.ActualizarSucursalesSeleccionadas(sender, e)
    End Sub

    ''' <summary>.Botones (Copiar parámetros): los permisos del usuario elegido pasan al que se edita (CargaAccionesEnvolventes de .Acciones).</summary>
    Private Sub ChangeActionEvents(Registro As Database.Módulos.Generales.Usuarios.Registro)
        Me.CargaAccionesEnvolventes(Registro)
    End Sub

    ''' <summary>.Botones y .OperaciónTerminada: las sucursales y los grupos que carga el trabajo de fondo.</summary>
    Private ctlSucursales As Database.Módulos.Generales.Sucursales.Colección
    Private ctlGruposUsuarios As Database.Módulos.Generales.GruposUsuarios.Colección
    Private Sub CargarSucursales(Colección As Database.Módulos.Generales.Sucursales.Colección)
        Me.ctlSucursales = Colección
    End Sub
    Private Sub CargarGruposUsuarios(Colección As Database.Módulos.Generales.GruposUsuarios.Colección)
        Me.ctlGruposUsuarios = Colección
    End Sub
    Private ReadOnly Property ListaSucursales As Database.Módulos.Generales.Sucursales.Colección
        Get
            Return Me.ctlSucursales
        End Get
    End Property
    Private ReadOnly Property ListaGruposUsuarios As Database.Módulos.Generales.GruposUsuarios.Colección
        Get
            Return Me.ctlGruposUsuarios
        End Get
    End Property

    ''' <summary>.Formulario y .OperaciónTerminada: la ventana principal del programa (sus menús, su pantalla, y el usuario y la empresa que muestra).</summary>
    Private ReadOnly Property AppMain As Object
        Get
            Return My.Application.MainForm
        End Get
    End Property
    Private ReadOnly Property FrameMenu As Object
        Get
            Return My.Application.MainForm
        End Get
    End Property

    ''' <summary>.Formulario: estado de cada opción del menú principal en el árbol de permisos (1 = listada).</summary>
    Private ReadOnly EstadosMenú As New Dictionary(Of Object, Integer)
    Private Sub SetEstado(Opción As Object, Estado As Integer)
        Me.EstadosMenú(Opción) = Estado
    End Sub

    ''' <summary>.Manejadores: nombre de la propiedad que muestran las listas de sucursales.</summary>
    Private NotInheritable Class Esquema
        Public Const Nombre As String = "Nombre"
    End Class

    ''' <summary>.Manejadores: prefijos (tres letras) del título de una acción especial y lo que se muestra por cada uno.</summary>
    Private NotInheritable Class AyudasAcciones
        Public Const Código As String = "Cód"
        Public Const Código2 As String = "Código"
        Public Const Leyenda As String = "Ley"
        Public Const Leyenda2 As String = "Leyenda"
        Public Const Secuela As String = "Sec"
        Public Const Secuela2 As String = "Secuela"
        Public Const Nombre As String = "Nombre: "
    End Class
#End Region

End Class
End Namespace
