Namespace Formularios.Cooperativas
Partial Public Class Transacciones

    ' Historial (007), primer paso de Transacciones (COOTRAN): Transacciones.Designer.vb crea la pantalla sin declarar sus
    ' controles (nombres y textos desordenados u ocultos: se leen por lugar, tipo y orden de tabulación). Aquí se declaran
    ' y UneControles une los nombres de Transacciones.vb/.2.Designer.vb (ctr*) al control que ocupa su lugar; los de .3
    ' (ctrFooter*, ctrToolItemDocumentsLiquidation*…) y .2/.4 (treeConceptosRecepción, txt_Buscar…) faltan (NEEDS.md).

    ' Controles que crea Transacciones.Designer.vb sin declararlos (LabelX1, LabelX2 y LabelX4 ya los declara .2.Designer.vb).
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

    ' Nombres de .3 (un solo Handles de view_Click); exportar a Excel no tiene lugar en esta pantalla: suelto.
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
        ' .3: cerrar, liquidaciones (envío, recepción), impresiones, nodos, periodos.
        Me.ctrFooterButtonClose = Me.btnCancelar : Me.ctrToolItemDocumentsLiquidationSend = Me.btneliminar : Me.ctrToolItemDocumentsLiquidationReceipt = Me.btnFiltros
        Me.ctrFooterButtonImprimirCorte = Me.btnEditarPersona : Me.ctrFooterButtonImprimirSaldo = Me.btnEliminarConcepto
        Me.ctrFooterButtonExpandNodes = Me.btnReimprimir : Me.ctrFooterButtonCollapseNodes = Me.Panel2
        Me.ctrFooterButtonDateNow = Me.btnLimpiar : Me.ctrFooterButtonDateCurrentWeek = Me.btnReportes : Me.ctrFooterButtonDateCurrentMonth = Me.BtnCapturaAplicaciones : Me.ctrFooterButtonDateCurrentYear = Me.btnActualizarTransacciones
    End Sub

End Class
End Namespace
