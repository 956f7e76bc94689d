Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.Ventas
Partial Public Class Movimientos

    ' Ventas Movimientos (007): Movimientos.Designer.vb crea los controles (sus nombres, desordenados,
    ' no dicen el dato: se leen por su lugar, sus botones y su orden de tabulación); Movimientos.vb declara
    ' otra generación de nombres y las piezas .Constructor/.FormularioYAcciones/.EventosControles/.Botones/
    ' .SegundoPlano usan cinco. Aquí cada nombre de las piezas se
    ' une (UneControles, tras InitializeComponent) al control del Designer que ocupa su lugar: una sola
    ' copia de cada control. Tipo (fila 48) | folio (fila 80, dos botones: buscar / folio nuevo) y fecha |
    ' cliente (fila 111, un botón) y su nombre | importe (fila 166); abajo Aceptar y Cancelar.

    ' Tipo de movimiento.
    Friend WithEvents ctbTipoMovimiento As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents cmbTipoDocumento As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents cmbDoctoTipo As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents cbxTiposMovimientos As Core.Forms.Controles.SpecialComboBoxX
    ' Folio.
    Friend WithEvents ctxCliente As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtReferenciaRegistro As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtFolio As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents egoref As Core.Forms.Controles.SearchTextBoxX
    ' Cliente y su nombre.
    Friend WithEvents ctxClave As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtÁtención As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents rfgCliente As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ewsrcCliente As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctxConcepto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDocumentoReferencia As DevComponents.DotNetBar.Controls.TextBoxX
    ' Fecha e importe.
    Friend WithEvents ctdFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtmFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctbImporte As DevComponents.Editors.DoubleInput
    Friend WithEvents txtImporte As DevComponents.Editors.DoubleInput
    Friend WithEvents dbxTotal As DevComponents.Editors.DoubleInput
    ''' <summary>Sin control propio en la pantalla: recibe el foco tras leer un movimiento (el botón Cancelar).</summary>
    Friend cbxMétodosDePagoPesos As Control
    ' Estatus, botones, paneles y el trabajo de fondo.
    Friend WithEvents bltEstatus As Core.Forms.Controles.FlashLabelX
    Friend WithEvents btnProcesar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnAcciónAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrButtonSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnAcciónCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrButtonClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrPanelHeader As DevComponents.DotNetBar.PanelEx

    ' Las colecciones y parámetros que .SegundoPlano carga, declarados en .Constructor con otro nombre: una sola copia.
    Private Property objColecciónImpuestos As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return objImpuestos
        End Get
        Set(value As Database.Módulos.Generales.Impuestos.Colección)
            objImpuestos = value
        End Set
    End Property
    Private Property objColecciónMovimientos As Database.Módulos.Ventas.Configuración.Movimientos.Colección
        Get
            Return objConfiguraciónMovimientos
        End Get
        Set(value As Database.Módulos.Ventas.Configuración.Movimientos.Colección)
            objConfiguraciónMovimientos = value
        End Set
    End Property
    Private Property objParámetroSistema As Database.Módulos.Ventas.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónVentas
        End Get
        Set(value As Database.Módulos.Ventas.Configuración.Parámetros.Registro)
            objConfiguraciónVentas = value
        End Set
    End Property
    Private Property objParámetrosPuntoDeVenta As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónPuntoDeVenta
        End Get
        Set(value As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro)
            objConfiguraciónPuntoDeVenta = value
        End Set
    End Property
    Private ReadOnly Property cfgPuntoDeVenta As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónPuntoDeVenta
        End Get
    End Property

    ''' <summary>Une cada nombre de las piezas al control del Designer que ocupa su lugar.</summary>
    Private Sub UneControles()
        Me.ctrTipo = Me.ctrSerie : Me.ctbTipoMovimiento = Me.ctrSerie : Me.cmbTipoDocumento = Me.ctrSerie
        Me.cmbDoctoTipo = Me.ctrSerie : Me.cbxTiposMovimientos = Me.ctrSerie
        Me.ctrFolio = Me.ctrCliente : Me.ctxCliente = Me.ctrCliente : Me.txtReferenciaRegistro = Me.ctrCliente
        Me.txtFolio = Me.ctrCliente : Me.egoref = Me.ctrCliente
        Me.ctxClave = Me.ctrAlmacén : Me.txtÁtención = Me.ctrAlmacén : Me.rfgCliente = Me.ctrAlmacén : Me.ewsrcCliente = Me.ctrAlmacén
        Me.ctrNombreCliente = Me.ctrIGVPorcentaje : Me.ctxConcepto = Me.ctrIGVPorcentaje : Me.txtDocumentoReferencia = Me.ctrIGVPorcentaje
        Me.ctrFecha = Me.ctrFechaDocumento : Me.ctdFecha = Me.ctrFechaDocumento : Me.dtmFecha = Me.ctrFechaDocumento
        Me.ctrImporte = Me.ctrCantidad : Me.ctbImporte = Me.ctrCantidad : Me.txtImporte = Me.ctrCantidad : Me.dbxTotal = Me.ctrCantidad
        Me.ctrEstatus = Me.ctrEstatusImpresión : Me.bltEstatus = Me.ctrEstatusImpresión
        Me.ctrGuardar = Me.ctrBotónAceptar : Me.btnProcesar = Me.ctrBotónAceptar : Me.btnAcciónAceptar = Me.ctrBotónAceptar
        Me.ctrButtonSave = Me.ctrBotónAceptar
        Me.ctrCancelar = Me.ctrBotónCancelar : Me.btnAcciónCancelar = Me.ctrBotónCancelar : Me.ctrButtonClose = Me.ctrBotónCancelar
        Me.cbxMétodosDePagoPesos = Me.ctrBotónCancelar
        Me.ctrButtonsBar = Me.ctrPanelTítulo : Me.ctrPanelHeader = Me.ctrPanelTítulo
        Me.ctrShadowPanel = Me.ctrPanelEntrada
        ' Los manejadores de las piezas escritos sin Handles, unidos a los eventos que atienden.
        AddHandler Me.ctrBackgroundWorker.DoWork, AddressOf Me.backgroundWorkerProcess_DoWork
        AddHandler Me.ctrBackgroundWorker.RunWorkerCompleted, AddressOf Me.backgroundWorkerProcess_RunWorkerCompleted
        AddHandler Me.ctrBotónAceptar.Click, AddressOf Me.ctrToolsItems
        AddHandler Me.ctrBotónCancelar.Click, AddressOf Me.ctrToolsItems
        For Each objControl As Control In New Control() {Me.ctrCliente, Me.ctrAlmacén}
            AddHandler objControl.LostFocus, AddressOf Me.OnLostFocus
            AddHandler objControl.Enter, AddressOf Me.OnEnter
            AddHandler objControl.TextChanged, AddressOf Me.OnModified
        Next
        For Each objControl As Control In New Control() {Me.ctrCliente, Me.ctrAlmacén, Me.ctrIGVPorcentaje, Me.ctrCantidad, Me.ctrBotónAceptar}
            AddHandler objControl.GotFocus, AddressOf Me.OnGotFocus
            AddHandler objControl.Leave, AddressOf Me.OnLeave
        Next
        AddHandler Me.ctrCantidad.ValueChanged, AddressOf Me.OnModified
    End Sub

    ' Nombres de métodos que las piezas llaman.

    ''' <summary>Aplica a los controles el estado de la forma (.SegundoPlano): el de la espera del tipo, tras cargar, es Buscando de .FormularioYAcciones.</summary>
    Private Sub ChangeActivación()
        If Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Leer Then Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Buscando
        InicializarControles()
    End Sub

    ''' <summary>Tras cargar los tipos autorizados, deja elegido el primero si no hay uno elegido.</summary>
    Private Sub ActualizarTipoMovimiento()
        If Me.ctbTipoMovimiento.SelectedIndex < 0 AndAlso Me.ctbTipoMovimiento.Items.Count > 0 Then Me.ctbTipoMovimiento.SelectedIndex = 0
    End Sub

    ''' <summary>Vuelve a leer el movimiento mostrado (tras cancelarlo) por su tipo y folio.</summary>
    Private Sub GetRegistrosHistóricos()
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro})
    End Sub

    ''' <summary>El cliente hallado por su código (.SegundoPlano) se atiende como el elegido en la búsqueda (.FormularioYAcciones).</summary>
    Private Sub ewsrcCliente_RegistroSeleccionado(sender As Object, Registro As Object)
        ControlInicializando_SelectedItemEventHandler(sender, Registro)
    End Sub

    ''' <summary>Pone en el control el registro elegido: el folio de un movimiento, o el código y nombre de un cliente.</summary>
    Private Sub DisplayRegistro(Control As Object, Registro As Object)
        If Control Is Me.txtReferenciaRegistro Then
            Me.txtReferenciaRegistro.Text = Registro.Folio
        Else
            Control.Text = Registro.Código
            Me.ctxConcepto.Text = Registro.Nombre & Cadena.AbreParéntesis & Registro.RFC & Cadena.CierraParéntesis
        End If
    End Sub

    ''' <summary>Muestra el movimiento elegido (objRegistro) en los controles.</summary>
    Private Sub GetDetallesRegistro()
        InicializarControles()
    End Sub

    ''' <summary>Al entrar a una etapa de captura, la barra de estado pide la selección (como al pasar el ratón).</summary>
    Private Sub ControlInicializando_EnterEventHandler(sender As Object, e As EventArgs)
        ControlInicializando_MouseEnterEventHandler(sender)
    End Sub

End Class
End Namespace
