Namespace Formularios.PuntoDeVenta
    ' Punto de venta: los nombres que Facturación (Factruación.vb) lee.
    Partial Public Class Factruación
        ''' <summary>Usos del CFDI por omisión del diálogo de timbrado: el cliente "9999" (factura global) y cualquier otro.</summary>
        Private NotInheritable Class Registro
            Public NotInheritable Class Clientes
                Public Const USO_DEL_CFDI_POR_DEFINIR As String = "P01"
                Public Const USO_DEL_CFDI_SIN_EFECTOS_FISCALES As String = "S01"
            End Class
        End Class
    End Class
End Namespace

Namespace Módulos
    ' Punto de venta (Facturación).
    Partial Public Module Constantes
        ''' <summary>Marca que rodea los títulos de la acción; se quita al mostrarlos.</summary>
        Public TextoMarcadorInicioFin As String = "|"
        Public MensajeStatusBarPreparado As String = "Listo."
        ''' <summary>Periodicidad de la factura global cuando el diálogo no da otra (c_Periodicidad del SAT: 01 diario).</summary>
        Public FacturaGlobalPeriodicidadDiario As String = "01"
        ''' <summary>Motivos de cancelación del SAT (c_Motivo) por la casilla marcada en InformaciónCancelaciónFactura (01 lleva el folio que la sustituye).</summary>
        Public FacturaCanceladaPorVoluntad As String = "01"
        Public FacturaCanceladaEnCredito As String = "02"
        Public FacturaCanceladaPorTransferencia As String = "03"
        Public FacturaCanceladaPorTarjeta As String = "04"
        Public OperadorAND As String = " AND "
        ''' <summary>Las fechas se comparan como texto: DATE_FORMAT(col, DateFormatDB) con Format(fecha, DateFormatAplicación), el mismo año-mes-día.</summary>
        Public DateFormatDB As String = "%Y-%m-%d"
        Public DateFormatAplicación As String = "yyyy-MM-dd"
        ''' <summary>Extensión del PDF que sustituye "xml" en la ruta del XML timbrado.</summary>
        Public PDFExt As String = "pdf"
    End Module
End Namespace

Namespace My.Resources
    ' Punto de venta: textos de Facturación.
    Partial Friend Class Lenguaje
        Friend Shared ReadOnly Property FacturaciónAcciónCancelar As String = "Cancelar facturas del punto de venta"
        Friend Shared ReadOnly Property ConstantesCancelar As String = "Cancelar"
        ''' <summary>Temas de ayuda de los dos diálogos que abre Facturación.</summary>
        Friend Shared ReadOnly Property _frm_facturación_información_timbrado__pdv_ As String = "frm_facturación_información_timbrado_pdv"
        Friend Shared ReadOnly Property _frm_facturación_información_cancelación__pdv_ As String = "frm_facturación_información_cancelación_pdv"
    End Class
End Namespace

Namespace Database.Módulos.Sat.MétodoDePago
    ' Punto de venta: la clave del SAT (c_MetodoPago) con que Facturación arma la factura.
    Partial Public Class Registro
        Public Const PAGO_EN_UNA_EXHIBICIÓN As String = "PUE"
    End Class
End Namespace

Namespace Database.Módulos.Sat.FormaDePago
    ' Punto de venta: claves del SAT (c_FormaPago) del pago mayor del ticket.
    Partial Public Class Registro
        Public Const EFECTIVO As String = "01"
        Public Const TRANSFERENCIA_ELECTRONICA_DE_FONDOS As String = "03"
        Public Const TARJETA As String = "04"
        Public Const DÉBITO As String = "28"
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Configuración.Movimientos
    ' Punto de venta: el tipo de movimiento de la factura (vencfgmov por su código).
    Partial Public Class Registro
        Public Const FieldTipo As String = "vcm_cod"
        Public Const TipoFactura As Short = Documentos.Constantes.TipoFactura
        ''' <summary>Las facturas del punto de venta son del mismo tipo con que Facturación las graba.</summary>
        Public Const TipoFacturaPOS As Short = TipoFactura
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Documentos
    ' Punto de venta: columnas de vendoc con que Facturación filtra las facturas.
    Partial Public Class Registro
        Public Const FieldSucursal As String = "vdoc_suc"
        Public Const FieldTipo As String = "vdoc_tip"
        Public Const FieldEstatus As String = "vdoc_sta"
        Public Const FieldFecha As String = "vdoc_fch"
        Public Const FieldFechaDeRegistro As String = "vdoc_fch"
        Public Const FieldReferenciaMódulo As String = "vdoc_ref_mod"
        Public Const FieldReferenciaTipo As String = "vdoc_ref_tip"
    End Class
    Public NotInheritable Class Registros
        ''' <summary>La factura de un ticket lleva como referencia la nota (remisión) del ticket.</summary>
        Public Enum ReferenciaTipoEnum As Short
            FacturaGlobalPuntoDeVenta = Constantes.TipoRemisión
        End Enum
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Documentos.Renglones
    ' Punto de venta: columnas de venren del reporte de la factura.
    Partial Public Class Registro
        Public Const FieldSucursal As String = "vren_suc"
        Public Const FieldTipo As String = "vren_tip"
        Public Const FieldFolio As String = "vren_fol"
        Public Const FieldArtículo As String = "vren_art"
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Artículos
    ' Punto de venta: la columna del código del artículo de facturación.
    Partial Public Class Registro
        Public Const FieldCódigo As String = "iart_cod"
    End Class
End Namespace

Namespace My
    ' Punto de venta: Facturación toma su alto de la pantalla de la ventana principal (= MainForm, la ventana marco).
    Partial Friend Class MyApplication
        Public ReadOnly Property Aplicacion As Form
            Get
                Return MainForm
            End Get
        End Property
    End Class
End Namespace
