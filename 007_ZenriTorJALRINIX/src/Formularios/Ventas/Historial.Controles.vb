Namespace Formularios.Ventas
Partial Public Class Historial

    ' Historial (007): Historial.Designer.vb crea la pantalla del historial del cliente sin declarar sus
    ' controles (nombres y textos desordenados: se leen por lugar, tipo y orden de tabulación). Historial.vb y
    ' Historial.Declaraciones.Designer.vb declaran otra generación de nombres (ctr*), y las piezas .Formulario
    ' (ctrMovimientos, backWorker…), .AccionesYSegundoPlano (txt*, trwDocumentos, dtp*, cmbFechas, chkCancelados,
    ' btn*) y .Resultados (TreeVista, AgrupadoPorControl) tres
    ' más. Aquí se declaran los controles del Designer y UneControles (tras InitializeComponent) une cada nombre
    ' de las piezas al control que ocupa su lugar: una sola copia de cada control. Pantalla: a la izquierda el
    ' cliente (código | nombre fiscal | nombre comercial | calle, número exterior, número interior | código
    ' postal, colonia | ciudad, municipio | estado, país | teléfonos 1 y 2 | comentarios | saldo); a la derecha
    ' el interruptor (todas las sucursales), la lista (Documento/Movimiento), las fechas inicial y final, el
    ' árbol de documentos y sus botones Expandir | Contraer; abajo el botón que cierra.

    ' Controles que crea Historial.Designer.vb sin declararlos (LabelX1, ctrEstado y ctrCiudad ya los declara Historial.Declaraciones.Designer.vb).
    Friend WithEvents ctrPanelFilters As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrConsultar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHeaderPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrMostrarFiltros As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CódiguSupervisor As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents EtiquetaTipoClienteAsignado As DevComponents.DotNetBar.LabelX
    Friend WithEvents EtiquetaRepresentante As DevComponents.DotNetBar.LabelX
    Friend WithEvents TipoCliente As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrkilometrajeFin As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrKilometrajeInicio As DevComponents.DotNetBar.ButtonX
    Friend WithEvents AdvTree1 As DevComponents.AdvTree.AdvTree
    Friend WithEvents ColumnHeader1 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader2 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader3 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents FechaInicio As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents FechaFin As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents EtiquetaFechaInicio As DevComponents.DotNetBar.LabelX
    Friend WithEvents EtiquetaTecnico As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNúmeroCliente As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents AsuntoHistorial As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents EtiquetaEstado As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrClienteAsignadoSeleccionado As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents CódigoCliente As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents EtiquetaCódigoCliente As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNumeroInterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrNumeroExterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ciudad As DevComponents.DotNetBar.LabelX
    Friend WithEvents EtiquetaDomicilio As DevComponents.DotNetBar.LabelX
    Friend WithEvents TelefonoHistorial As Core.Forms.Controles.PhoneControl
    Friend WithEvents ContactoAdministrativo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTelefono As Core.Forms.Controles.PhoneControl
    Friend WithEvents EtiquetaAsunto As DevComponents.DotNetBar.LabelX
    Friend WithEvents EtiquetaPais As DevComponents.DotNetBar.LabelX
    Friend WithEvents EtiquetaTelefono As DevComponents.DotNetBar.LabelX
    Friend WithEvents EtiquetaCliente As DevComponents.DotNetBar.LabelX
    Friend WithEvents Direccion As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents EtiquetaCiudad As DevComponents.DotNetBar.LabelX
    Friend WithEvents EtiquetaDireccion As DevComponents.DotNetBar.LabelX
    Friend WithEvents CodigoPostalHistorial As Core.Forms.Controles.CódigoPostalControl
    Friend WithEvents ctrLocalidad As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Pais As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents EtiquetaLocalidad As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrGuardarManDoc As Core.Forms.Controles.SpecialBackgroundWorker

    ' Nombres de .Formulario (los que sólo compara con el control activo y no tienen lugar en esta pantalla quedan en Nothing).
    Friend ctrListView As Control
    Friend ctrTreeView As DevComponents.DotNetBar.Controls.TextBoxX
    Friend ctrMovimientos As DevComponents.AdvTree.AdvTree
    Friend ctrCvePertenencia As Control
    Friend ctrRazónSocial, ctrDomicilio, ctrTelefonos, ctrGrupo, ctrRFC, ctrDescripciónPuesto, ctrLímiteCrédito, ctrPlazoCrédito, ctrCalificación, ctrDescuento As Control
    ' Sin lugar en la pantalla: controles sueltos (.Formulario les pone imagen o lee su caja).
    Friend ctrTrabajador As New DevComponents.DotNetBar.Controls.TextBoxX
    Friend ctrCorreoElectrónico, ctrCorreoElectrónicoGrupo As New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv
    Friend ctrPanelFiltros As Control
    Friend backWorker As Core.Forms.Controles.SpecialBackgroundWorker
    ' Nombres de .AccionesYSegundoPlano.
    Friend txtCódigo As Core.Forms.Controles.SearchTextBoxX
    Friend txtNombreFiscal, txtNombreComercial, txtCalle, txtNumeroExterior, txtNumeroInterior, txtColonia, txtCiudad, txtMunicipio, txtEstado, txtPais, txtComentarios, txtImporte As DevComponents.DotNetBar.Controls.TextBoxX
    Friend txtCodigoPostal As Core.Forms.Controles.CódigoPostalControl
    Friend txtTelefono1, txtTelefono2 As Core.Forms.Controles.PhoneControl
    Friend chkCancelados As DevComponents.DotNetBar.Controls.SwitchButton
    Friend cmbFechas As Core.Forms.Controles.SpecialComboBoxX
    Friend dtpFechaInicial, dtpFechaFinal As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend trwDocumentos As DevComponents.AdvTree.AdvTree
    Friend btnExpandir, btnAcortar, btnCerrar As DevComponents.DotNetBar.ButtonX
    ' Nombres de .Resultados (imprimir = la herramienta Imprimir de la barra; generar factura no tiene lugar: suelto).
    Friend TreeVista As DevComponents.AdvTree.AdvTree
    Friend AgrupadoPorControl As Core.Forms.Controles.SpecialComboBoxX
    Friend ImprimirControl As DevComponents.DotNetBar.BaseItem
    Friend GenerarFacturaControl As New DevComponents.DotNetBar.ButtonItem

    ''' <summary>Une cada nombre de las piezas al control del Designer que ocupa su lugar.</summary>
    Private Sub UneControles()
        ' Cliente (columna izquierda, en orden de tabulación).
        Me.ctrCódigo = Me.ctrClienteAsignadoSeleccionado : Me.txtCódigo = Me.ctrCódigo : Me.ctrCvePertenencia = Me.ctrCódigo
        Me.ctrNombreFiscal = Me.ContactoAdministrativo : Me.txtNombreFiscal = Me.ContactoAdministrativo : Me.ctrRazónSocial = Me.ContactoAdministrativo
        Me.ctrNombreComercial = Me.AsuntoHistorial : Me.txtNombreComercial = Me.AsuntoHistorial
        Me.ctrCalle = Me.ctrEstado : Me.txtCalle = Me.ctrCalle : Me.ctrDomicilio = Me.ctrCalle
        Me.ctrNúmeroExterior = Me.ctrNumeroExterior : Me.txtNumeroExterior = Me.ctrNumeroExterior
        Me.ctrNúmeroInterior = Me.ctrNumeroInterior : Me.txtNumeroInterior = Me.ctrNumeroInterior
        Me.ctrCódigoPostal = Me.CodigoPostalHistorial : Me.txtCodigoPostal = Me.CodigoPostalHistorial
        Me.ctrColonia = Me.Pais : Me.txtColonia = Me.Pais
        Me.txtCiudad = Me.ctrCiudad
        Me.ctrMunicipio = Me.ctrLocalidad : Me.txtMunicipio = Me.ctrLocalidad
        Me.ctrEstado = Me.Direccion : Me.txtEstado = Me.Direccion
        Me.ctrPaís = Me.CódigoCliente : Me.txtPais = Me.CódigoCliente
        Me.ctrTeléfono1 = Me.ctrTelefono : Me.txtTelefono1 = Me.ctrTelefono : Me.ctrTelefonos = Me.ctrTelefono
        Me.ctrTeléfono2 = Me.TelefonoHistorial : Me.txtTelefono2 = Me.TelefonoHistorial
        Me.ctrComentarios = Me.ctrNúmeroCliente : Me.txtComentarios = Me.ctrNúmeroCliente : Me.ctrTreeView = Me.ctrNúmeroCliente
        Me.ctrSaldo = Me.CódiguSupervisor : Me.txtImporte = Me.CódiguSupervisor
        ' Historial (columna derecha): interruptor, lista, fechas (la de la izquierda es la inicial), árbol y sus botones.
        Me.ctrTodasLasSucursales = Me.ctrMostrarFiltros : Me.chkCancelados = Me.ctrMostrarFiltros
        Me.ctrTipo = Me.TipoCliente : Me.cmbFechas = Me.TipoCliente : Me.AgrupadoPorControl = Me.TipoCliente
        Me.ctrTítuloFechas = Me.EtiquetaFechaInicio
        Me.ctrFechaInicial = Me.FechaFin : Me.dtpFechaInicial = Me.FechaFin
        Me.ctrFechaFinal = Me.FechaInicio : Me.dtpFechaFinal = Me.FechaInicio
        Me.ctrListado = Me.AdvTree1 : Me.ctrMovimientos = Me.AdvTree1 : Me.trwDocumentos = Me.AdvTree1 : Me.TreeVista = Me.AdvTree1
        Me.ctrColumnaMovimiento = Me.ColumnHeader1 : Me.ctrColumnaFecha = Me.ColumnHeader2 : Me.ctrColumnaTotal = Me.ColumnHeader3
        Me.ctrExpandir = Me.ctrKilometrajeInicio : Me.btnExpandir = Me.ctrKilometrajeInicio
        Me.ctrContraer = Me.ctrkilometrajeFin : Me.btnAcortar = Me.ctrkilometrajeFin
        ' Marco, barra de abajo, su botón (cierra: DialogResult Cancel), trabajador.
        Me.ctrShadowPanel = Me.ctrHeaderPanel : Me.ctrListView = Me.ctrHeaderPanel
        Me.ctrButtonsBar = Me.ctrPanelFilters : Me.ctrPanelFiltros = Me.ctrPanelFilters
        Me.ctrCancelar = Me.ctrConsultar : Me.btnCerrar = Me.ctrConsultar
        Me.ctrBackgroundWorker = Me.ctrGuardarManDoc : Me.backWorker = Me.ctrGuardarManDoc
        Me.ImprimirControl = Me.ctrToolItemPrint
        ' Manejadores de .AccionesYSegundoPlano escritos sin Handles.
        AddHandler Me.ctrGuardarManDoc.DoWork, AddressOf Me.BackgroundWorkerListaDoWork
        For Each Botón In {Me.ctrKilometrajeInicio, Me.ctrkilometrajeFin, Me.ctrConsultar}
            AddHandler Botón.Click, AddressOf Me.NodoEvaluateGrid
        Next
        AddHandler Me.FechaFin.ValueChanged, AddressOf Me.ModificadoEvent
    End Sub

    ''' <summary>
    ''' Aplica a los controles el estado de .Formulario con la rutina de .AccionesYSegundoPlano que lo atiende (nombre nunca escrito):
    ''' Ninguna = en blanco y bloqueada (Mostrar de .AccionesYSegundoPlano), CargandoInformación = el cliente en pantalla con su
    ''' saldo (Modificar de .AccionesYSegundoPlano), Navegando = filtros abiertos (Crear de .AccionesYSegundoPlano). El estado de .Formulario se conserva.
    ''' </summary>
    Private Sub DesbloquearOperaciones()
        Dim Acción = Me.FormularioAcción
        ImporteSaldo = dblSaldo
        Select Case Acción
            Case FormularioAcciónEnum.Ninguna : Me.FormularioAcción = FormularioAcciónEnum.Mostrar
            Case FormularioAcciónEnum.CargandoInformación : Me.FormularioAcción = FormularioAcciónEnum.Modificar
            Case FormularioAcciónEnum.Navegando : Me.FormularioAcción = FormularioAcciónEnum.Crear
        End Select
        FormularioAcciónChanged()
        Me.FormularioAcción = Acción
    End Sub

End Class
End Namespace
