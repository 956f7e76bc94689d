Namespace Formularios.Ventas
Partial Public Class Documentos

    ' Ventas Documentos (007): textos y nombres que las piezas leen,
    ' y los nombres de métodos que las piezas llaman,
    ' unidos al método de otra pieza que hace ese trabajo.

#Region " Textos "

    ''' <summary>Formato de las columnas de texto (no numérico: CaptureGrid deja el texto como se escribe) y grupo de opción de los botones Nuevo/Editar/Eliminar.</summary>
    Private Const Texto As String = "Texto"
    ''' <summary>Formato numérico de dos decimales de las columnas de importes.</summary>
    Private Const Precisión2decimales As String = "N2"
    ''' <summary>Sufijo del valor del registro de Windows donde CaptureGrid.SaveColumnas guarda si la columna se ve.</summary>
    Private Const DescripciónEstado As String = "_Visible"
    ' Encabezados de las doce columnas de la rejilla, en el orden en que las piezas llenan cada
    ' renglón (AddNewRow): cantidad, unidad, artículo, descripción, precio unitario, impuesto
    ' unitario, importe, descuento, impuesto, ISR retenido, IVA retenido, total. Documentos.Formulario los
    ' nombra con otra generación de nombres; son los textos de CaptureGrid.Columnas.
    Private Const Departamento As String = "Cantidad"
    Private Const Folio As String = "Unidad"
    Private Const Cliente As String = "Artículo"
    Private Const Concepto As String = "Descripción"
    Private Const Cantidad As String = "Precio unitario"
    Private Const Precio As String = "Impuesto unitario"
    Private Const DescuentoPorcentaje As String = "Importe"
    Private Const DescuentoMonetario As String = "Descuento"
    Private Const ImpuestoDelRenglón As String = "Impuesto"
    Private Const Promotor As String = "ISR retenido"
    Private Const Gerente As String = "IVA retenido"
    Private Const FacultadosReales As String = "Total"
    ''' <summary>El aviso de listo (Módulos.Mensajes y Módulos.Constantes lo tienen igual).</summary>
    Private Const MensajeListo As String = Módulos.Mensajes.MensajeListo
    ''' <summary>Título de los avisos del documento.</summary>
    Private Const Titulo As String = "Documentos de ventas"
    Private Const MensajeNuevoRegistro As String = "Capturando documento..."
    ''' <summary>Nombre que muestra el cliente mientras se busca (no es un cliente elegido).</summary>
    Private Const MensajeBuscando As String = "Buscando..."
    ''' <summary>Parámetros de una aplicación que no se aplican a un registro (el valor de Ventas.Configuración.Parámetros).</summary>
    Private Const NoAplica As String = "NP_NA"
    ' Columnas de vendoc con que se vuelve a leer el documento recién grabado para su reporte.
    Private Const CampoSucursalCódigo As String = "vdoc_suc"
    Private Const CampoTipoCódigo As String = "vdoc_tip"
    Private Const CampoFolio As String = "vdoc_fol"

    ''' <summary>Textos de la pantalla por su clave (los de Documentos.Estados).</summary>
    Private NotInheritable Class Base
        Private Shared ReadOnly Mensajes As New Dictionary(Of String, String) From {
            {"CAPTIONEMPTY", ""}, {"CLIEMPTY", "Sin vendedor"}, {"CLISEARCH", "Vendedor: "}, {"CLIRB", ""},
            {"OPEN", " ("}, {"TOPAREN", " ("}, {"CLOSE", ")"},
            {"EstatusActivo", "Activo"}, {"EstatusCancelado", "Cancelado"}, {"EstatusPedido", "Pedido"},
            {"EstatusRemisionado", "Remisionado"}, {"EstatusFacturado", "Facturado"}}
        Public Shared Function GetMessage(ByVal Clave As String) As String
            Dim Mensaje As String = ""
            Mensajes.TryGetValue(Clave, Mensaje)
            Return Mensaje
        End Function
    End Class

    ''' <summary>Motivos de cancelación del SAT (01 lleva el UUID que sustituye al cancelado).</summary>
    Private NotInheritable Class _Documentos
        Public NotInheritable Class Registro
            Public Const Cambio01 As String = "01"
            Public Const Cambio02 As String = "02"
            Public Const Cambio03 As String = "03"
            Public Const Cambio04 As String = "04"
        End Class
    End Class

    ''' <summary>Ayuda de las ventanas de timbrado y cancelación que abre el documento.</summary>
    Private NotInheritable Class _InformaciónTimbradoFactura
        Public Const Ayuda As String = "InformaciónTimbradoFactura"
    End Class
    Private NotInheritable Class _InformaciónCancelaciónFactura
        Public Const Ayuda As String = "InformaciónCancelaciónFactura"
    End Class

#End Region

#Region " Datos cargados "

    ' Las piezas nombran con otras palabras los datos que carga Documentos.Constructor (una sola copia).
    Private ReadOnly Property Impuestos As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return objImpuestos
        End Get
    End Property
    Private Property objMovimientos As Database.Módulos.Ventas.Configuración.Movimientos.Colección
        Get
            Return objConfiguraciónMovimientos
        End Get
        Set(value As Database.Módulos.Ventas.Configuración.Movimientos.Colección)
            objConfiguraciónMovimientos = value
        End Set
    End Property
    ''' <summary>Los tipos de documento que el usuario puede usar (la segunda carga, filtrada).</summary>
    Private ReadOnly Property Filtros As Database.Módulos.Ventas.Configuración.Movimientos.Colección
        Get
            Return objConfiguraciónMovimientos
        End Get
    End Property
    Private Property objParámetrosVentas As Database.Módulos.Ventas.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónVentas
        End Get
        Set(value As Database.Módulos.Ventas.Configuración.Parámetros.Registro)
            objConfiguraciónVentas = value
        End Set
    End Property
    Private Property objParámetrosInventarios As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónInventarios
        End Get
        Set(value As Database.Módulos.Inventarios.Configuración.Parámetros.Registro)
            objConfiguraciónInventarios = value
        End Set
    End Property
    ''' <summary>Parámetros de ventas: precio modificable, venta a cero, vendedor obligado.</summary>
    Private ReadOnly Property Permisos As Database.Módulos.Ventas.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónVentas
        End Get
    End Property
    Private ReadOnly Property EmpresaSeleccionada As Database.Módulos.Ventas.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónVentas
        End Get
    End Property
    Private ReadOnly Property Configuraciones As Database.Módulos.Ventas.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónVentas
        End Get
    End Property
    ''' <summary>El tipo de documento elegido.</summary>
    Private ReadOnly Property TipoDocumento As Object
        Get
            Return ctrTipo.SelectedItem
        End Get
    End Property
    ''' <summary>El vendedor del documento (el que se pidió con SolicitarRegistro).</summary>
    Private ReadOnly Property Vendedor As Database.Módulos.Ventas.Vendedores.Registro
        Get
            Return objVendedor
        End Get
    End Property
    Private Function ObtenerVendedor() As Database.Módulos.Ventas.Vendedores.Registro
        Return objVendedor
    End Function

#End Region

#Region " Métodos que las piezas llaman con otro nombre "

    ' Poner los controles según FormularioAcción: Documentos.Estados MostrarEstatusForma.
    Private Sub EstablecerEstado()
        MostrarEstatusForma()
    End Sub
    Private Sub ActualizarControles()
        MostrarEstatusForma()
    End Sub
    Private Sub MostrarInformación()
        MostrarEstatusForma()
    End Sub
    Private Sub MostrarInfo()
        MostrarEstatusForma()
    End Sub
    Private Sub MostrarRegistro()
        MostrarEstatusForma()
    End Sub
    Private Sub MostrarEstado()
        MostrarEstatusForma()
    End Sub
    ' Botones de la barra: Documentos.AccionesYPartidas tbActivarDesactivar.
    Private Sub FrmDetalle(chkGuardar As Boolean, chkCerrar As Boolean, chkNuevo As Boolean, chkEditar As Boolean, chkEliminar As Boolean, chkBuscar As Boolean, chkImprimir As Boolean)
        tbActivarDesactivar(chkGuardar, chkCerrar, chkNuevo, chkEditar, chkEliminar, chkBuscar, chkImprimir)
    End Sub
    ''' <summary>Nuevo, Editar y Eliminar según los derechos del usuario.</summary>
    Private Sub MostrarPermisos()
        ctrToolItemNew.Enabled = ctrToolItemNew.Visible AndAlso CanAddNew
        ctrToolItemEdit.Enabled = ctrToolItemEdit.Visible AndAlso CanEdit
    End Sub
    ''' <summary>El vendedor que se muestra (Nothing: ninguno).</summary>
    Private Sub MostrarObjRegistro(ByVal Registro As Object)
        objVendedor = CType(Registro, Database.Módulos.Ventas.Vendedores.Registro)
    End Sub
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Control).Focus()
    End Sub
    ''' <summary>El registro elegido en una búsqueda se muestra en su caja (su código).</summary>
    Private Sub AsignarRegistro(ByVal Caja As Core.Forms.Controles.SearchTextBoxX, ByVal Registro As Object)
        Caja.Text = CStr(Registro.Código)
        Caja.RegistroSeleccionado = Registro
    End Sub
    ' Totales: Documentos.Detalle (advátNodos_AfterNodeSelect recalcula uno o todos los renglones y los totales).
    Private Sub CalcularTotales()
        CalculoDeDetalle()
    End Sub
    Private Sub CalcularRenglón(ByVal Renglón As Integer)
        advátNodos_AfterNodeSelect(Renglón)
    End Sub
    Private Sub ctrNodeColumnValue_SelectedNodeChanged(ByVal Renglón As Integer)
        advátNodos_AfterNodeSelect(Renglón)
    End Sub
    Private Sub ctrAdvTreeDetalleDocumento_Changed(ByVal sender As Object, ByVal e As EventArgs)
        advátNodos_AfterNodeSelect()
    End Sub
    ' Agregar el renglón capturado: Documentos.Detalle AgregarArtículoAlDetalle.
    Private Sub AgregarRenglón()
        AgregarArtículoAlDetalle()
    End Sub
    Private Sub EstablecerPrimerRenglónVacioGridDetalle()
        AgregarArtículoAlDetalle()
    End Sub
    ' Si se puede grabar: Documentos.EventosControles ctrTextBoxX_TextChanged.
    Private Sub tvKeyDown(ByVal sender As Object, ByVal e As EventArgs)
        ctrTextBoxX_TextChanged(sender, e)
    End Sub
    Private Sub CalculosDeLaOperación_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ctrTextBoxX_TextChanged(sender, e)
    End Sub
    ''' <summary>Quita los renglones elegidos (con la confirmación de Documentos.AccionesYPartidas) y recalcula.</summary>
    Private Sub ctrSpeedButtonEliminarRenglones_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim Cancelar As Boolean = False
        tvPartidas_ConfirmarEliminación(Cancelar)
        If Cancelar Then Exit Sub
        advátNodos.DeleteSelectedRows()
        tvPartidas_RenglonesEliminados(advátNodos)
    End Sub
    Private Sub ctrSearchTextBoxX_RegistroSeleccionado(ByVal sender As Object, ByVal RegistroAnterior As Object)
        Búsqueda_EstatusChanged(sender, RegistroAnterior)
    End Sub
    Private Sub mnuVisibilidadColumna_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ctrButtonItemColumna_Click(sender, e)
    End Sub
    Private Sub DesbloquearFormulario()
        DesbloquearControles()
    End Sub

#End Region

End Class
End Namespace

Namespace Database.Módulos.Ventas.Documentos.Renglones
    ''' <summary>Columna del número de renglón (Formularios/Ventas/Documentos agrupa y ordena por ella el reporte del documento).</summary>
    Friend NotInheritable Class Constantes
        Friend Const CampoRenglonID As String = "vren_ren"
    End Class
End Namespace
