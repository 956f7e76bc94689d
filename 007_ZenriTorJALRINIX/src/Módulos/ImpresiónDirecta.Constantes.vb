Namespace Módulos
    ' Impresión (007): las constantes que Módulos/ImpresiónDirecta.vb nombra sin clase (valores de sus
    ' nombres y usos). Son clases, no módulos, para que sus miembros no se promuevan a todo el proyecto.
    ' Las líneas de configuración y las etiquetas se comparan con la línea en mayúsculas (StartsWith), así
    ' que van en mayúsculas; los comandos que ImprimeCorte pasa a Templates.ReplaceForImpresiónDirecta son
    ' las mismas etiquetas que Templates reemplaza (Constantes.Documento*), para que ambos los reconozcan.

    Friend NotInheritable Class ConstantesCampos
        Public Const Vacío As String = ""

        ' Líneas de configuración de la plantilla: "COPIAS=2", "CARACTERES POR RENGLÓN=40"...
        Public Const CampoPermitir As String = "PERMITIR:"
        ''' <summary>
        ''' "NO PERMITIR:" does not begin with "PERMITIR:", so a StartsWith test on either prefix
        ''' matches only its own lines. Both end in a colon, unlike the keys below, which end in
        ''' "=".
        ''' </summary>
        Public Const CampoNoPermitir As String = "NO PERMITIR:"
        ''' <summary>
        ''' Each key includes its "=", so the value is whatever follows the prefix. For "COPIAS=2"
        ''' the prefix is 7 characters long and what remains is "2".
        ''' </summary>
        Public Const LogotipoAutomático As String = "LOGOTIPO AUTOMÁTICO="
        Public Const ImpresiónCopias As String = "COPIAS="
        ''' <summary>
        ''' The key carries an accented Ó. Because lines are compared after being put in upper case,
        ''' a template written "renglón" becomes "RENGLÓN" and matches, while one written without
        ''' the accent does not.
        ''' </summary>
        Public Const CaracteresPorRenglón As String = "CARACTERES POR RENGLÓN="
        Public Const MargenSuperior As String = "MARGEN SUPERIOR="
        Public Const Slash As String = "/"

        ' Condiciones de un campo (Core.Funciones.ImpresiónDirecta las evalúa: "a=b").
        Public Const Permitir As String = "1=1"
        ''' <summary>
        ''' "1=1" has equal sides and so always holds, while "1=0" never does. A field given one of
        ''' these conditions has a fixed outcome.
        ''' </summary>
        Public Const NoPermitir As String = "1=0"

        ' Bloques de renglones.
        Public Const EtiquetaDetalle As String = "<DETALLE>"
        ''' <summary>
        ''' Each closing tag is its opening tag with "/" after "&lt;". The two are separate
        ''' constants, so a change to one is not carried to the other.
        ''' </summary>
        Public Const EtiquetaDetalleFin As String = "</DETALLE>"
        Public Const RenglónDetalleInicio As String = "<RENGLÓN DE DETALLE>"
        Public Const RenglónDetalleOmitir As String = "<OMITIR>"
        Public Const EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaTickets As String = "<TICKETS>"
        Public Const EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaTickets As String = "</TICKETS>"
        ''' <summary>
        ''' "&lt;TICKETS&gt;" is not a prefix of "&lt;TICKETS CANCELADOS&gt;". After "&lt;TICKETS"
        ''' one has "&gt;" and the other a space, so a StartsWith test tells the two blocks apart.
        ''' </summary>
        Public Const EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaTicketsCancelados As String = "<TICKETS CANCELADOS>"
        Public Const EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaTicketsCancelados As String = "</TICKETS CANCELADOS>"
        Public Const EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaFacturas As String = "<FACTURAS>"
        Public Const EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaFacturas As String = "</FACTURAS>"
        Public Const EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaCobranza As String = "<COBRANZA>"
        Public Const EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaCobranza As String = "</COBRANZA>"
        Public Const EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaMovimientosEfectivo As String = "<MOVIMIENTOS DE EFECTIVO>"
        Public Const EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaMovimientosEfectivo As String = "</MOVIMIENTOS DE EFECTIVO>"
        ''' <summary>
        ''' Like the configuration keys, these tags keep their accents, which survive the upper-case
        ''' conversion, so template text must carry the accents too.
        ''' </summary>
        Public Const EtiquetaEnvío As String = "<ENVÍO>"
        Public Const EtiquetaEnvíoFin As String = "</ENVÍO>"
        Public Const EtiquetaRecepción As String = "<RECEPCIÓN>"
        Public Const EtiquetaRecepciónFin As String = "</RECEPCIÓN>"

        ' Comandos dentro de un campo del detalle.
        Public Const ComandoEspecialNuevoRenglon As String = "[NUEVO_RENGLON]"
        Public Const ComandoEspecialSeries As String = "[SERIES]"
        Public Const ComandoEspecialComentario As String = "[COMENTARIO]"
        ''' <summary>
        ''' Because these are Const, the Constantes members they name must be constants as well. The
        ''' command text is then the very label Templates replaces, and a change to that label
        ''' reaches here on the next build.
        ''' </summary>
        Public Const ComandoEspecialCantidad As String = Constantes.DocumentoCantidadVenta
        Public Const ComandoEspecialDescripción As String = Constantes.ArtículoDescripción
        ''' <summary>Lo que queda de un salto de línea CRLF al partir la descripción por CR.</summary>
        Public Const ComandoEspecialRenglonesDoblesSeparador As String = vbLf
        ''' <summary>El nombre del ticket (mismo campo que el ticket de venta).</summary>
        Public Const CampoClienteNombre As String = Constantes.DocumentoNombreTicket
        Public Const ParréntesisIzquierdo As String = "("
        Public Const Guión As String = "-"
        Public Const ErrorEnFórmula As String = "ERROR EN FÓRMULA"

        ' Corte: cada comando es la etiqueta de Templates que da su total sobre la colección.
        Public Const ComandoEspecialCorteAlgebráicaIniciar As String = "##="
        ''' <summary>
        ''' Ticket group: each command takes a Constantes.DocumentoCantidadActiva or
        ''' DocumentoTotalActiva label. Factorización1 to 4 go to cash, card, debit and transfer
        ''' payments in that order, and the invoice and collection groups below keep the same order.
        ''' </summary>
        Public Const ComandoEspecialCorteNumeroTicketsEmitidos As String = Constantes.DocumentoCantidadActiva
        Public Const ComandoEspecialCorteFactorización1 As String = Constantes.DocumentoTotalActivaPagoEfectivo
        Public Const ComandoEspecialCorteFactorización2 As String = Constantes.DocumentoTotalActivaPagoTarjeta
        Public Const ComandoEspecialCorteFactorización3 As String = Constantes.DocumentoTotalActivaPagoDébito
        Public Const ComandoEspecialCorteFactorización4 As String = Constantes.DocumentoTotalActivaPagoTransferencia
        Public Const ComandoEspecialCorte_SUM_TIC_SUB As String = Constantes.DocumentoTotalActivaSubTotal
        Public Const ComandoEspecialCorte_SUM_TIC_DSC As String = Constantes.DocumentoTotalActivaDescuento
        Public Const ComandoEspecialCorte_SUM_TIC_IVA As String = Constantes.DocumentoTotalActivaImpuesto
        Public Const ComandoEspecialCorte_SUM_TIC_ISR_RET As String = Constantes.DocumentoTotalActivaISRRetenido
        Public Const ComandoEspecialCorte_SUM_TIC_IVA_RET As String = Constantes.DocumentoTotalActivaIVARetenido
        Public Const ComandoEspecialCorte_SUM_TIC_TOT As String = Constantes.DocumentoTotalActivaTotal
        Public Const ComandoEspecialCorte_SUM_TIC_CON As String = Constantes.DocumentoTotalActivaPago
        Public Const ComandoEspecialCorte_SUM_TIC_CRE As String = Constantes.DocumentoTotalActivaSaldo
        ''' <summary>
        ''' Invoice group: the Facturada labels, including the four Corted_ payment members, mirror
        ''' the ticket group one for one, down to the Pago (CON) and Saldo (CRE) totals.
        ''' </summary>
        Public Const ComandoEspecialCorteNumeroFacturasEmitidas As String = Constantes.DocumentoCantidadFacturada
        Public Const ComandoEspecialCorted_SUM_FAC_EFE As String = Constantes.DocumentoTotalFacturadaPagoEfectivo
        Public Const ComandoEspecialCorted_SUM_FAC_TAR As String = Constantes.DocumentoTotalFacturadaPagoTarjeta
        Public Const ComandoEspecialCorted_SUM_FAC_TD As String = Constantes.DocumentoTotalFacturadaPagoDébito
        Public Const ComandoEspecialCorted_SUM_FAC_TB As String = Constantes.DocumentoTotalFacturadaPagoTransferencia
        Public Const ComandoEspecialCorte_SUM_FAC_SUB As String = Constantes.DocumentoTotalFacturadaSubTotal
        Public Const ComandoEspecialCorte_SUM_FAC_DSC As String = Constantes.DocumentoTotalFacturadaDescuento
        Public Const ComandoEspecialCorte_SUM_FAC_IVA As String = Constantes.DocumentoTotalFacturadaImpuesto
        Public Const ComandoEspecialCorte_SUM_FAC_ISR_RET As String = Constantes.DocumentoTotalFacturadaISRRetenido
        Public Const ComandoEspecialCorte_SUM_FAC_IVA_RET As String = Constantes.DocumentoTotalFacturadaIVARetenido
        Public Const ComandoEspecialCorte_SUM_FAC_TOT As String = Constantes.DocumentoTotalFacturadaTotal
        Public Const ComandoEspecialCorte_SUM_FAC_CON As String = Constantes.DocumentoTotalFacturadaPago
        Public Const ComandoEspecialCorte_SUM_FAC_CRE As String = Constantes.DocumentoTotalFacturadaSaldo
        ''' <summary>
        ''' Collection group: the Abono count and the CorteCobranza payment totals read the
        ''' DocumentoTotalVentas labels. Unlike the ticket and invoice groups, this group has no
        ''' Pago (CON) or Saldo (CRE) entry.
        ''' </summary>
        Public Const ComandoEspecialAbonoNumeroTicketsEmitidos As String = Constantes.DocumentoCantidadVentas
        Public Const ComandoEspecialCorteCobranzaFactorización1 As String = Constantes.DocumentoTotalVentasPagoEfectivo
        Public Const ComandoEspecialCorteCobranzaFactorización2 As String = Constantes.DocumentoTotalVentasPagoTarjeta
        Public Const ComandoEspecialCorteCobranzaFactorización3 As String = Constantes.DocumentoTotalVentasPagoDébito
        Public Const ComandoEspecialCorteCobranzaFactorización4 As String = Constantes.DocumentoTotalVentasPagoTransferencia
        Public Const ComandoEspecialCorte_SUM_COB_SUB As String = Constantes.DocumentoTotalVentasSubTotal
        Public Const ComandoEspecialCorte_SUM_COB_DSC As String = Constantes.DocumentoTotalVentasDescuento
        Public Const ComandoEspecialCorte_SUM_COB_IVA As String = Constantes.DocumentoTotalVentasImpuesto
        Public Const ComandoEspecialCorte_SUM_COB_ISR_RET As String = Constantes.DocumentoTotalVentasISRRetenido
        Public Const ComandoEspecialCorte_SUM_COB_IVA_RET As String = Constantes.DocumentoTotalVentasIVARetenido
        Public Const ComandoEspecialCorte_SUM_COB_TOT As String = Constantes.DocumentoTotalVentasTotal
        ''' <summary>
        ''' Cash group: ingresos, retiros and the overall cash total, each taken from its own
        ''' Constantes label.
        ''' </summary>
        Public Const ComandoEspecialCorte_SUM_EFE_ING As String = Constantes.DocumentoCantidadTotalIngresosEfectivo
        Public Const ComandoEspecialCorte_SUM_EFE_RET As String = Constantes.DocumentoTotalRetirosEfectivo
        Public Const ComandoEspecialCorte_SUM_EFE_TOT As String = Constantes.DocumentoTotalEfectivo
    End Class

    Friend NotInheritable Class ConstantesGeneralesDelSistema
        Public Const LlaveIzquierda As String = "{"
        Public Const LlaveDerecha As String = "}"
        ''' <summary>
        ''' This holds the same "(" as ConstantesCampos.ParréntesisIzquierdo. They are separate
        ''' constants, so changing one leaves the other as it is.
        ''' </summary>
        Public Const ParréntesisIzquierdo As String = "("
        Public Const Punto As String = "."
    End Class

    ''' <summary>Marcas alrededor de los textos del pie, entre los asteriscos de relleno.</summary>
    Friend NotInheritable Class ConstantesComandosEscapes
        ''' <summary>
        ''' Both markers are a single space, so a footer text wrapped by them grows by two
        ''' characters, one on each side, before the asterisks fill the rest of the line.
        ''' </summary>
        Public Const ComandoInicio As String = " "
        Public Const ComandoFin As String = " "
    End Class

    Friend NotInheritable Class ConstantesFormatosFecha
        ''' <summary>
        ''' This gives eight digits, year then month then day, with no separators, unlike
        ''' Constantes.FormatoFechaMySQL. In .NET format strings MM is the month, whereas mm would
        ''' be minutes.
        ''' </summary>
        Public Const AñoMesDía As String = "yyyyMMdd"
    End Class

    Friend NotInheritable Class ConstantesExtensionesArchivo
        ''' <summary>
        ''' The extension has no leading dot, so a file name built from it needs "." between the
        ''' base name and the extension.
        ''' </summary>
        Public Const jpg As String = "jpg"
    End Class

    Friend NotInheritable Class Errores
        ''' <summary>
        ''' These are the title and detail texts for a print failure, kept as a pair in one class.
        ''' </summary>
        Public Const TituloImprimir As String = "No se pudo imprimir."
        Public Const DetalleError As String = "Error de impresión"
    End Class

    Friend NotInheritable Class MensajesAuxiliares
        ''' <summary>
        ''' The demo-version notice text, kept in upper case like the other fixed template texts.
        ''' </summary>
        Public Const DemoGraciasPor As String = "VERSIÓN DE DEMOSTRACIÓN"
        ''' <summary>Sin correo de ventas configurado (Core.Aplicación.Contacto.EMailVentas) no se imprime ninguno.</summary>
        Public Const EMailVentasMostrador As String = ""
    End Class

    Friend NotInheritable Class Licenciamiento
        ''' <summary>Nombre del producto en el pie cuando no hay EstructuraGlobal.NombreAplicación.</summary>
        Public Const ClaveDeProducto As String = "JALRINIX"
    End Class
End Namespace
