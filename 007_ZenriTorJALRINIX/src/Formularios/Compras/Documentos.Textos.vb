Namespace Formularios.Compras
Partial Public Class Documentos

    ' Compras Documentos (007): nombres que las piezas usan.

    ' Estilos, fuente y etiquetas que lee Documentos.designer.vb (los nombres de estilo de
    ' ClavesEstilosProvider que usan las demás ventanas de documentos).
    Private NotInheritable Class Configuracion
        Public Const Fuente As String = "Tahoma"
        Public Const EstiloToolbar As String = "ToolBar"
        Public Const EstiloToolbarTítulo As String = "Title"
        Public Const EstiloToolbarBotones As String = "BarButton"
        Public Const EstiloBotones As String = "Button"
        Public Const EstiloPanelControles As String = "WorkArea"
        Public Const EstiloPanelInformacion As String = "InformationBar"
        Public Const EstiloPanelInformacionTítulo As String = "InformationTitle"
        Public Const EstiloPanelInformacionDescripción As String = "Description"
        Public Const EstiloShadowPanel As String = "ShadowPanel"
        Public Const EstiloStatusBar As String = "StatusBar"
        Public Const EstiloStatusBarBotónesTexto As String = "StatusBarItem"
        Public Const EstiloStatusBarProgreso As String = "StatusBarProgress"
        Public Const EstiloSuperToolTipControl As String = "SuperTooltip"
        Public Const EstiloTextBox As String = "TextBlockWithButtonSearch"
        Public Const EstiloTextBoxDesactivado As String = "DateTime"
        Public Const EstiloTextBoxMonetario As String = "HeightFixed"
        Public Const EstiloComboBoxDesactivadoVisible As String = "SmoothCombo"
        Public Const EstiloLabelControl As String = "InfoLabel"
        Public Const EstiloArbolProductosConImágen As String = "TreeCaptureGrid"
        Public Const EtiquetaFormulario As String = "HeightFixed"
        Public Const EtiquetaEncabezadoFormulario As String = "Title"
        Public Const EtiquetaTotalFormulario As String = "InfoLabel"
        Public Const ObtenerConfiguracionGeneral As String = "Compras"

        ' La etiqueta de una clave: la clave con su primera letra en mayúscula.
        Public Shared Function ObtenerEtiqueta(ByVal clave As String) As String
            Return StrConv(clave, VbStrConv.ProperCase)
        End Function
    End Class

    ' Comp: los accesores de texto oculto de a.ag con otro nombre (Comp.hen, Comp.ird... son los de
    ' a.ag); se une a esa clase, no se da valor a ninguno.
    Private NotInheritable Class Comp
        Inherits Global.a.ag
    End Class

    ' Nombres de métodos que las piezas llaman: se unen al de la pieza que hace ese
    ' trabajo. .Acciones: ConfigurarControlesPorAcción pone los controles según FormularioAcción, AgregarRenglónCapturado agrega el renglón capturado,
    ' SumarTotales suma los totales; .Renglones Formulario_ToolBarItemActionChange pone la barra (siete banderas);
    ' .Foco OnDataChanged es la regla de guardar (y la de imprimir).
    Private Sub ConfiguraControles()
        ConfigurarControlesPorAcción()
    End Sub
    Private Sub AplicarFormularioAcción()
        ConfigurarControlesPorAcción()
    End Sub
    Private Sub ChangeFormularioAcción()
        ConfigurarControlesPorAcción()
    End Sub
    Private Sub ChangeAspectoControles()
        ConfigurarControlesPorAcción()
    End Sub
    Private Sub AgregaPartida()
        AgregarRenglónCapturado()
    End Sub
    Private Sub AgregarRenglón()
        AgregarRenglónCapturado()
    End Sub
    Private Sub CalcularTotales()
        SumarTotales()
    End Sub
    Private Sub EstadoDelFormulario(ByVal Guardar As Boolean, ByVal Cerrar As Boolean, ByVal Nuevo As Boolean, ByVal Editar As Boolean,
                                    ByVal Eliminar As Boolean, ByVal Buscar As Boolean, ByVal Imprimir As Boolean)
        Formulario_ToolBarItemActionChange(Guardar, Cerrar, Nuevo, Editar, Eliminar, Buscar, Imprimir)
    End Sub
    Private Sub ckn_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        OnDataChanged(sender, e)
    End Sub

    ' Cambio de renglón seleccionado: los botones de quitar renglón y de mercancía siguen al renglón.
    Private Sub grdRenglones_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        ActualizarBotónEliminar(sender, e)
        ActualizarBotónMercancía(sender, e)
    End Sub
    Private Sub ckp_DatabaseRegistroSeleccionadoChanged(ByVal sender As Object, ByVal e As EventArgs)
        grdRenglones_SelectionChanged(sender, e)
    End Sub

    ' Registro elegido en una caja de búsqueda: la caja muestra su código y lo guarda.
    Private Sub InputInicio(ByVal Caja As Object, ByVal Registro As Object)
        Caja.RegistroSeleccionado = Registro
        Caja.Text = CStr(Registro.Código)
    End Sub
    Private Sub OnValueSelected_SearchTextBoxes(ByVal Caja As Object, ByVal Registro As Object)
        InputInicio(Caja, Registro)
        OnDataChanged(Caja, EventArgs.Empty)
    End Sub

    ' Limpia la captura del renglón (artículo, descripción, costo) y deja la cantidad en 1.
    Private Sub LimpiaCapturaArtículo(ByVal sender As Object, ByVal e As EventArgs)
        ctrArtículo.Text = String.Empty
        ctrArtículo.RegistroSeleccionado = Nothing
        ctrDescripción.Text = String.Empty
        ctrCosto.Value = 0
        ctrCantidad.Value = 1
    End Sub

    ' El botón de las fechas de captura cierra el renglón: lo agrega.
    Private Sub ctrFechasCapturaControl_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs)
        AgregaPartida()
    End Sub

    ' Muestra u oculta la columna cuyo encabezado es el texto de la opción marcada.
    Private Sub ShowHideColumn(ByVal sender As Object, ByVal e As EventArgs)
        Dim Opción As DevComponents.DotNetBar.ButtonItem = CType(sender, DevComponents.DotNetBar.ButtonItem)
        For Each Columna As DevComponents.AdvTree.ColumnHeader In ctrColumnasControl.Columns
            If Columna.Text = Opción.Text Then Columna.Visible = Opción.Checked
        Next
    End Sub

    ' Tras guardar, un documento nuevo vacío para la siguiente captura.
    Private Sub AddNewRegistro()
        objRegistro = New Database.Módulos.Compras.Documentos.Registro
    End Sub

    ' La carga (.Botones) crea los objetos de trabajo de .Constructor (impuestos, parámetros de inventarios y de
    ' compras, movimientos) y después los llena por los nombres ctrFea*.
    Private Sub FillRecord(ByVal Objeto As Object)
        Select Case True
            Case TypeOf Objeto Is Database.Módulos.Generales.Impuestos.Colección
                objImpuestos = CType(Objeto, Database.Módulos.Generales.Impuestos.Colección)
            Case TypeOf Objeto Is Database.Módulos.Inventarios.Configuración.Parámetros.Registro
                objConfiguraciónInventarios = CType(Objeto, Database.Módulos.Inventarios.Configuración.Parámetros.Registro)
            Case TypeOf Objeto Is Database.Módulos.Compras.Configuración.Parámetros.Registro
                objConfiguraciónCompras = CType(Objeto, Database.Módulos.Compras.Configuración.Parámetros.Registro)
            Case TypeOf Objeto Is Database.Módulos.Compras.Configuración.Movimientos.Colección
                objConfiguraciónMovimientos = CType(Objeto, Database.Módulos.Compras.Configuración.Movimientos.Colección)
        End Select
    End Sub
    Private ReadOnly Property ctrFeaTipos As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return objImpuestos
        End Get
    End Property
    Private ReadOnly Property lstImpuestos As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return objImpuestos
        End Get
    End Property
    Private ReadOnly Property ctrFeaParámetros As Database.Módulos.Compras.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónCompras
        End Get
    End Property
    Private ReadOnly Property ctrFeaParámetrosDeCompras As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónInventarios
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónCompras As Database.Módulos.Compras.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónCompras
        End Get
    End Property
    Private ReadOnly Property cmbConfiguraciónCompras As Database.Módulos.Compras.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónCompras
        End Get
    End Property
    Private ReadOnly Property cmbConfiguraciónGlobal As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónInventarios
        End Get
    End Property
    Private ReadOnly Property ctrFeaMovimientos As Database.Módulos.Compras.Configuración.Movimientos.Colección
        Get
            Return objConfiguraciónMovimientos
        End Get
    End Property

    ' Encabezados de las columnas de los renglones (los textos ocultos que .Formulario les da, en el orden en
    ' que .Acciones llena el renglón): se unen a esos accesores de a.ag, no se da valor a ninguno.
    Private ReadOnly Property clnCantidad As String
        Get
            Return Comp.ird
        End Get
    End Property
    Private ReadOnly Property clnUnidad As String
        Get
            Return Comp.irw
        End Get
    End Property
    Private ReadOnly Property tncArticuloCodigo As String
        Get
            Return Comp.htv
        End Get
    End Property
    Private ReadOnly Property clnDescripción As String
        Get
            Return Comp.irx
        End Get
    End Property
    Private ReadOnly Property ClnSubtotalUnitario As String
        Get
            Return Comp.iry
        End Get
    End Property
    Private ReadOnly Property tctCostoUnitario As String
        Get
            Return Comp.iry
        End Get
    End Property
    Private ReadOnly Property clnImpuestoUnitario As String
        Get
            Return Comp.irz
        End Get
    End Property
    Private ReadOnly Property clnSubtotalTotal As String
        Get
            Return Comp.isa
        End Get
    End Property
    Private ReadOnly Property clnImpuestoTotal As String
        Get
            Return Comp.isb
        End Get
    End Property
    Private ReadOnly Property clnTotal As String
        Get
            Return Comp.isc
        End Get
    End Property
    ' La ayuda de los avisos: el mismo lugar que .Formulario llena con el oculto Comp.het.
    Private ReadOnly Property sAuthor As String
        Get
            Return Comp.het
        End Get
    End Property
    Private ReadOnly Property ConstantMsg As String
        Get
            Return Comp.het
        End Get
    End Property

    ' Columnas de comren con que .Resultados arma el filtro del reporte tras guardar (los códigos van sin
    ' comillas tras cada una; tncFolio abre la comilla del folio) y su agrupación.
    Private Const tncSucursalCodigo As String = "cren_suc = "
    Private Const tntCodigo As String = "cren_tip = "
    Private Const tncProveedorCodigo As String = "cren_pro = "
    Private Const tncFolio As String = "cren_fol = '"
    Private Const tctCodigo As String = "cren_art"
    ' Columnas de la lista para elegir proveedor o documento.
    Private Const tncCodigo As String = "Código"
    Private Const tctNombre As String = "Nombre"

    ' Textos vacíos: sin artículo (todos los paquetes que lo contienen) y folio limpio; el proveedor
    ' sin identificador (la búsqueda sin referencia; la regla de guardar pide otro).
    Private Const NoFound As String = ""
    Private Const MensajeEstablecerRegistro As String = ""
    ' Títulos de las búsquedas de proveedor y documento (Compras.Documentos.Modificadores) y de artículo.
    Friend Const Modificadores As String = "Seleccione el registro deseado"
    Private NotInheritable Class Articulos
        Public Const Modificadores As String = "Seleccione el artículo deseado"
    End Class
    Private Const MensajeTituloModificar As String = "Modificar documento"
    Private Const MensajeNoSePermiteConsultarIntegraciones_MultiSucursales As String = "El documento es de otra sucursal: no se permite consultarlo desde ésta."
    ' Teclas que SendKeys envía.
    Private NotInheritable Class TeclasEnum
        Public Const Enter As String = "{ENTER}"
    End Class
    ' Mensajes de error por su clave.
    Private Enum MensajesEnum
        ErrorShowMessageListaDePreciosCambioExternoError
    End Enum
    Private NotInheritable Class FuncionesGenerales
        Public Shared Function ObtenerMensaje(ByVal Mensaje As MensajesEnum) As String
            Select Case Mensaje
                Case MensajesEnum.ErrorShowMessageListaDePreciosCambioExternoError
                    Return "La lista de precios del artículo fue cambiada por otro usuario: no se actualizó el costo."
            End Select
            Return String.Empty
        End Function
    End Class

    ' Impuestos (catálogo de .Constructor) por los nombres de .Renglones y .Foco.
    Private ReadOnly Property cmbCatalogoImpuestos As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return objImpuestos
        End Get
    End Property
    Private ReadOnly Property _arrListaImpuestoVenta As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return objImpuestos
        End Get
    End Property
    ' Parámetros de inventarios (duplicados y multiselección de los renglones).
    Private ReadOnly Property Tabla As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónInventarios
        End Get
    End Property

    ' Sucursales que ofrece la lista de sucursales: la de trabajo (el documento es de ella).
    Private NotInheritable Class ListaDeSucursales
        Inherits List(Of Object)
        Public ReadOnly iProp_SucursalNombre As String = "Nombre"
        Public ReadOnly iProp_SucursalCodigo As String = "Código"
    End Class
    Private ReadOnly Property Sucursales As ListaDeSucursales
        Get
            Dim Lista As New ListaDeSucursales
            If VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo IsNot Nothing Then Lista.Add(VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo)
            Return Lista
        End Get
    End Property

    ' El control que sigue al cambiar de aspecto: la cantidad del renglón.
    Private ReadOnly Property ctrSiguienteControl As Control
        Get
            Return ctrCantidad
        End Get
    End Property

End Class
End Namespace

Namespace My

    ' Compras Documentos (007): Formularios/Compras/Documentos toma el tamaño de la pantalla de
    ' My.Forms.Main: la misma ventana marco.
    Partial Friend Module MyProject
        Partial Friend NotInheritable Class MyForms
            Public ReadOnly Property Main As Form
                Get
                    Return Marco
                End Get
            End Property
        End Class
    End Module

End Namespace
