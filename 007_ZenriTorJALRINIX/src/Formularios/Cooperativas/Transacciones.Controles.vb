Namespace Formularios.Cooperativas
Partial Public Class Transacciones

    ' Transacciones (COOTRAN): Transacciones.Designer.vb crea la pantalla sin declarar sus
    ' controles (nombres y textos desordenados u ocultos: se leen por lugar, tipo y orden de tabulación). Aquí se declaran
    ' y UneControles une los nombres de Transacciones.vb/.Controles.Designer.vb (ctr*), de .Manejadores (ctrFooter*, ctrToolItemDocumentsLiquidation*…)
    ' y de .Formulario/.OperaciónTerminada (treeConceptosRecepción, txtCuenta…) al control que ocupa su lugar.

    ' Controles que crea Transacciones.Designer.vb sin declararlos (LabelX1, LabelX2 y LabelX4 ya los declara .Controles.Designer.vb).
    Friend WithEvents Panel1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ShadowPanel1 As Core.Forms.Controles.ShadowPanel
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblEjercicios As DevComponents.DotNetBar.LabelX
    Friend WithEvents cboEjercicio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btnActualizarTransacciones As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnCapturaAplicaciones As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnReportes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnLimpiar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSistemas As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btnReimprimir As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblBaseDatos As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtBaseDatos As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cboBuscarCliente As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents AdvTree1 As DevComponents.AdvTree.AdvTree
    Friend WithEvents ColumnHeader1 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader2 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader4 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader5 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents txtFechaFin As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents txtFechaInicio As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnAgregarConcepto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnEditarPersona As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnEliminarConcepto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tbtAgregar As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btneliminar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnFiltros As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCuentasXNombre As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents BackgroundWorker1 As Core.Forms.Controles.SpecialBackgroundWorker

    ' Nombres de .Manejadores (un solo Handles de view_Click); exportar a Excel no tiene lugar en esta pantalla: suelto.
    Friend WithEvents ctrFooterButtonClose, ctrToolItemDocumentsLiquidationSend, ctrToolItemDocumentsLiquidationReceipt, ctrFooterButtonImprimirCorte,
        ctrFooterButtonImprimirSaldo, ctrFooterButtonExpandNodes, ctrFooterButtonCollapseNodes, ctrFooterButtonDateNow, ctrFooterButtonDateCurrentWeek,
        ctrFooterButtonDateCurrentMonth, ctrFooterButtonDateCurrentYear As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrFooterButtonExportExcel As New DevComponents.DotNetBar.ButtonX

    ''' <summary>Une cada nombre de las piezas al control del Designer que ocupa su lugar.</summary>
    Private Sub UneControles()
        ' Barra de abajo y su botón, marco, trabajador, panel de la derecha.
        Me.ctrButtonsBar = Me.Panel1 : Me.ctrCancelar = Me.btnCancelar : Me.ctrShadowPanel = Me.ShadowPanel1
        Me.ctrBackgroundWorker = Me.BackgroundWorker1 : Me.ctrPanelTransacciones = Me.PanelEx2
        ' Pescador (código con búsqueda, nombre), periodo (fecha de la izquierda = inicial) y su título.
        Me.ctrCódigo = Me.cboBuscarCliente : Me.ctrNombre = Me.txtBaseDatos
        Me.ctrFechaInicial = Me.txtFechaInicio : Me.ctrFechaFinal = Me.txtFechaFin : Me.ctrTítuloFechas = Me.LabelX4
        ' Los cuatro botones apilados a la derecha del periodo, de arriba abajo (orden de tabulación): día, semana, mes, año.
        Me.ctrDía = Me.btnLimpiar : Me.ctrSemana = Me.btnReportes : Me.ctrMes = Me.BtnCapturaAplicaciones : Me.ctrAño = Me.btnActualizarTransacciones
        ' Árbol de transacciones y sus columnas; debajo Expandir | Contraer y los saldos (total | del periodo).
        Me.ctrListado = Me.AdvTree1
        Me.ctrColumnaMovimiento = Me.ColumnHeader1 : Me.ctrColumnaFecha = Me.ColumnHeader2 : Me.ctrColumnaTipo = Me.ColumnHeader4 : Me.ctrColumnaTotal = Me.ColumnHeader5
        Me.ctrExpandir = Me.btnReimprimir : Me.ctrContraer = Me.Panel2
        Me.ctrSaldo = Me.btnSistemas : Me.ctrSaldoPeriodo = Me.cboEjercicio
        ' Panel expandible de la izquierda con las herramientas (de arriba abajo) y sus separadores.
        Me.ctrPanelExpandible = Me.ExpandablePanel1 : Me.ctrPanelHerramientas = Me.PanelEx1
        Me.ctrHerramientaNuevaRecepción = Me.btnFiltros : Me.ctrHerramientaNuevoEnvío = Me.btneliminar
        Me.ctrHerramientaImprimirSaldo = Me.btnEliminarConcepto : Me.ctrHerramientaImprimirCorteDiario = Me.btnEditarPersona
        Me.ctrHerramientaUtileríasReimprimir = Me.btnAgregarConcepto
        ' .Manejadores: cerrar, liquidaciones (envío, recepción), impresiones, nodos, periodos.
        Me.ctrFooterButtonClose = Me.btnCancelar : Me.ctrToolItemDocumentsLiquidationSend = Me.btneliminar : Me.ctrToolItemDocumentsLiquidationReceipt = Me.btnFiltros
        Me.ctrFooterButtonImprimirCorte = Me.btnEditarPersona : Me.ctrFooterButtonImprimirSaldo = Me.btnEliminarConcepto
        Me.ctrFooterButtonExpandNodes = Me.btnReimprimir : Me.ctrFooterButtonCollapseNodes = Me.Panel2
        Me.ctrFooterButtonDateNow = Me.btnLimpiar : Me.ctrFooterButtonDateCurrentWeek = Me.btnReportes : Me.ctrFooterButtonDateCurrentMonth = Me.BtnCapturaAplicaciones : Me.ctrFooterButtonDateCurrentYear = Me.btnActualizarTransacciones
        ' Transacciones (007): los demás nombres de .Manejadores (árbol, búsqueda del pescador, su nombre, periodo, saldos: por pagar = saldo
        ' total, pagos = saldo del periodo), de .Formulario (txtEstadoCuenta, txtNombre, ctrSaldoInicial, treeConceptosRecepción, herramientas)
        ' y de .OperaciónTerminada (txtCuenta, advMovimientos, txtTotal = saldo del periodo, txtTotalSaldo = saldo, btnImprimir = corte diario).
        Me.ctrAdvTree = Me.AdvTree1 : Me.treeConceptosRecepción = Me.AdvTree1 : Me.advMovimientos = Me.AdvTree1
        Me.ctrHeaderControlFind = Me.cboBuscarCliente : Me.txtEstadoCuenta = Me.cboBuscarCliente : Me.txtCuenta = Me.cboBuscarCliente
        Me.ctrFooterControlName = Me.txtBaseDatos : Me.txtNombre = Me.txtBaseDatos
        Me.ctrFooterSaleDateBefore = Me.txtFechaInicio : Me.ctrFooterSaleDateAfter = Me.txtFechaFin : Me.txtConcepto = Me.txtFechaInicio
        Me.ctrFooterAmountByPay = Me.btnSistemas : Me.ctrSaldoInicial = Me.btnSistemas : Me.txtTotalSaldo = Me.btnSistemas
        Me.ctrFooterAmountPayment = Me.cboEjercicio : Me.txtTotal = Me.cboEjercicio
        Me.ctrHerramientas = Me.PanelEx1 : Me.ctrHerramientaImprimir = Me.btnEliminarConcepto : Me.btnImprimir = Me.btnEditarPersona
        Me.ctrExportarCCP = Me.ctrFooterButtonExportExcel : Me.btnExportar = Me.ctrFooterButtonExportExcel
        ' La caja de búsqueda de .Formulario bajo el árbol no tiene lugar aquí: suelta, en el renglón de abajo del árbol (.Formulario mide el árbol con ella).
        Me.txt_Buscar.Top = Me.btnReimprimir.Top
        ' Manejadores escritos sin Handles.
        AddHandler Me.ctrBackgroundWorker.RunWorkerCompleted, AddressOf Me.ProcesoSegundoPlano_RunWorkerCompleted
        AddHandler Me.ctrHeaderControlFind.RegistroChanged, AddressOf Me.txtCuenta_RegistroSeleccionadoChanged
        AddHandler Me.ctrHeaderControlFind.GotFocus, AddressOf Me.view_CtrHeaderControlTrim_GotFocus
        AddHandler Me.ctrHeaderControlFind.LostFocus, AddressOf Me.view_CtrHeaderControlTrim_LostFocus
        AddHandler Me.ctrFooterSaleDateBefore.ValueChanged, AddressOf Me.view_CtrHeaderControlTrim_TextChanged
        AddHandler Me.ctrFooterSaleDateAfter.ValueChanged, AddressOf Me.view_CtrHeaderControlTrim_TextChanged
        AddHandler Me.ctrAdvTree.AfterNodeSelect, AddressOf Me.ViewHeaderActionChange
    End Sub

    ' Transacciones (007): nombres de .Manejadores/.Formulario/.OperaciónTerminada sin control propio; los sueltos no tienen lugar en esta pantalla.
    Friend WithEvents ctrAdvTree, treeConceptosRecepción, advMovimientos As DevComponents.AdvTree.AdvTree
    Friend WithEvents ctrHeaderControlFind, txtEstadoCuenta, txtCuenta As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrFooterSaleDateBefore, ctrFooterSaleDateAfter As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrFooterControlName, txtNombre, ctrFooterAmountByPay, ctrFooterAmountPayment, ctrSaldoInicial, txtTotal, txtTotalSaldo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtConcepto As Control
    Friend WithEvents ctrHerramientas As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrHerramientaImprimir, btnImprimir, ctrExportarCCP, btnExportar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txt_Buscar As New DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrHerramientaAgenteVendedor As New DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnRepetirBúsqueda As New DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbAgenteCliente As New DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmbEmpresa As New DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ctrMainMenuClose As New DevComponents.DotNetBar.ButtonItem

    ''' <summary>Parámetros de la cooperativa (.Manejadores Configuración, .OperaciónTerminada objConfiguración; el campo es el de .Formulario).</summary>
    Private Property Configuración As Database.Módulos.Cooperativas.Configuración.Parámetros.Registro
        Get
            Return Me.objConfiguraciónCooperativas
        End Get
        Set(value As Database.Módulos.Cooperativas.Configuración.Parámetros.Registro)
            Me.objConfiguraciónCooperativas = value
        End Set
    End Property
    Private ReadOnly Property objConfiguración As Database.Módulos.Cooperativas.Configuración.Parámetros.Registro
        Get
            Return Me.objConfiguraciónCooperativas
        End Get
    End Property
    ''' <summary>Impuestos (.Manejadores lstImpuestos; el campo es objImpuestos de .Formulario, que .OperaciónTerminada lee).</summary>
    Private Property lstImpuestos As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return Me.objImpuestos
        End Get
        Set(value As Database.Módulos.Generales.Impuestos.Colección)
            Me.objImpuestos = value
        End Set
    End Property

    ''' <summary>Estilos de las celdas del árbol (.OperaciónTerminada): texto a la izquierda o a la derecha.</summary>
    Private ReadOnly AdvTreeEstilos As New EstilosÁrbol
    Private NotInheritable Class EstilosÁrbol
        Public ReadOnly AlineaciónNormalIzquierda As New DevComponents.DotNetBar.ElementStyle With {.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near}
        Public ReadOnly AlineaciónNormalDerecha As New DevComponents.DotNetBar.ElementStyle With {.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far}
    End Class

    ' Rutinas nombradas y nunca escritas, unidas a la pieza que hace su trabajo.
    ''' <summary>.Manejadores manda Enter por aquí tras elegir un periodo: .Formulario PresionandoTecla (Enter en la fecha final carga el periodo).</summary>
    Private Sub view_CtrHeaderControlTrim_KeyPress(sender As Object, e As KeyPressEventArgs)
        Me.PresionandoTecla(sender, e)
    End Sub
    ''' <summary>.Formulario lo llama tras cambiar de estado: .Manejadores view_CtrHeaderControlTrim_TextChanged (sólo marca cambios si el control tiene el foco).</summary>
    Private Sub ctrSaldoPeriodo_TextChanged(sender As Object, e As EventArgs)
        Me.view_CtrHeaderControlTrim_TextChanged(sender, e)
    End Sub
    ''' <summary>.Formulario ToolBarNoItem = .Manejadores ViewActionChange (mismos siete interruptores en el mismo orden).</summary>
    Private Sub ToolBarNoItem(boolSave As Boolean, boolClose As Boolean, boolNew As Boolean, boolEdit As Boolean, boolDelete As Boolean, boolSearch As Boolean, boolPrint As Boolean)
        Me.ViewActionChange(boolSave, boolClose, boolNew, boolEdit, boolDelete, boolSearch, boolPrint)
    End Sub
    ''' <summary>.OperaciónTerminada ActualizarControles = .Formulario ActualizarEstadoFormulario, con los estados de .OperaciónTerminada leídos como los de .Formulario (Nuevo = Explorador,
    ''' Modificar = Edición: un pescador elegido).</summary>
    Private Sub ActualizarControles()
        If Me.FormularioAcción = FormularioAcciónEnum.Modificar Then Me.FormularioAcción = FormularioAcciónEnum.Edición
        Me.ActualizarEstadoFormulario()
    End Sub
    ''' <summary>.OperaciónTerminada LimpiarControles: olvida al pescador elegido y su saldo, y vuelve a abrir su búsqueda.</summary>
    Private Sub LimpiarControles()
        Me.objRegistro = Nothing : Me.SaldoNetoSocio = 0
        Me.ctrHeaderControlFind.RegistroSeleccionado = Nothing : Me.ctrHeaderControlFind.Enabled = True
    End Sub
    ''' <summary>.OperaciónTerminada txtCuenta_RegistroSeleccionadoChanged = .Manejadores ViewGetRegistro (el pescador elegido en la búsqueda).</summary>
    Private Sub txtCuenta_RegistroSeleccionadoChanged(sender As Object, Registro As Object)
        Me.ViewGetRegistro(sender, Registro)
    End Sub

End Class
End Namespace
