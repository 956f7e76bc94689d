' Recalculates the sale amounts of each detail line (transferred VAT, ISR and VAT withholdings,
' line total) and rolls them up into the document totals. It also takes a quantity from a scanner
' reading and provides helpers for toolbar state, the security-key prompt, stock validation and
' the working-date clock. Documentos_CargarImpuestoDeVenta reads quantity, price and discount from
' each node of __CtrDetalleItems, writes the computed columns back, and then calls
' __ResumenMovimientos, which sums those columns into the __nf total fields. The timer tick shares
' _FechaDeTrabajo and _AlertaFechaMostrada so that the date-mismatch warning is raised once.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar

Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.FElectronica
Imports ZenriTor.Core.Forms

Imports ZenriTor.JALRINIX.Database.Módulos.Catálogos.Impuestos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Existencias
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos
Imports ZenriTor.JALRINIX.Módulos

Imports System.Math
Imports ZenriTor.Core.Office
Imports System.IO.Ports
Imports CFDI4_VB
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Date that documents are registered with; the timer tick compares it to today by yyyyMMdd
    ''' only, so the time of day never triggers the warning.
    ''' </summary>
    Private _FechaDeTrabajo As Date
    ''' <summary>
    ''' Set to True on the first date mismatch; while it stays True, the tick never shows the
    ''' warning again.
    ''' </summary>
    Private _AlertaFechaMostrada As Boolean

#Region "Eventos Sobrecargados[ON]"

    ''' <summary>
    ''' Evento que se ejecuta cuando Eventos de Controles del Formulario cambian su valor.
    ''' </summary>
    Private Sub Documentos_EstatusChanged(ByVal e As String) Handles objRegistro.EstatusChanged

        ' Any failure while updating the notification is swallowed, so a status change never
        ' interrupts the code that raised it.
        Try
            ' An empty status is passed through as is. Other text gets "..." appended unless it
            ' already ends with a period: "Guardando" becomes "Guardando...", and "Listo." stays
            ' unchanged.
            If e = "" Then
                MyBase.ChangeNotificación(e)
            Else
                MyBase.ChangeNotificación(CStr(IIf(e.EndsWith("."), e, e & "...")))
            End If
            ' Forces an immediate repaint so the new notification is drawn right away.
            Me.Refresh()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Evento que se ejecutan cuando cualquier DatabaseAction es Ejecutado
    ''' </summary>
    Private Sub Documentos_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub Documentos_ToolBarItemActionChange(ByVal e As String) Handles Me.ToolBarItemActionChange

    End Sub

#End Region

#Region "Métodos Generador[ON]"

    ''' <summary>
    ''' With RowIndex -1 (the default) every detail line is recalculated; with a non-negative index,
    ''' only that node is. Either way the document totals are refreshed at the end.
    ''' </summary>
    Private Sub Documentos_CargarImpuestoDeVenta(Optional ByVal RowIndex As Integer = -1)

        ' Company withholding percentages become fractions (10 becomes 0.10); zero or negative
        ' settings give a rate of 0.
        Dim tasaISR As Double = 0
        If __DatosEmpresa.RetenciónISR > 0 Then
            tasaISR = (__DatosEmpresa.RetenciónISR / 100)
        End If

        Dim tasaIVA As Double = 0
        If __DatosEmpresa.RetenciónIVA > 0 Then
            tasaIVA = (__DatosEmpresa.RetenciónIVA / 100)
        End If

        If RowIndex >= 0 Then

            ' An index beyond the node count throws here.
            Dim Nodo As Node = __CtrDetalleItems.Nodes(RowIndex)
            Dim Artículo As Database.Módulos.Inventarios.Artículos.Registro = Nodo.Tag

            ' The article is cached in the node's Tag. When it is missing, it is loaded by the
            ' IdArtículo column value, so later recalculations of this row skip the lookup.
            If Artículo Is Nothing Then
                Artículo = New Database.Módulos.Inventarios.Artículos.Registro
                Call Artículo.FillRecord(New Parámetros With {.Where = SysNameColumnasOp.IdArtículo & " = " & Me.__CtrDetalleItems.GetColumnaValue(Nodo, SysNameColumnasOp.IdArtículo) & ";"}, 1)
                Nodo.Tag = Artículo
            End If

            Dim CantidadMovimiento As Double = Me.__CtrDetalleItems.GetColumnaValue(Nodo, SysNameColumnasOp.Ingresos)
            Dim PrecioUnitario As Double = Me.__CtrDetalleItems.GetColumnaValue(Nodo, SysNameColumnasOp.Pub)
            ' ImpuestoDeVenta is used as a 1-based position in __ObtenerImpuestosDeVenta, and
            ' Factor is a percentage: a price of 100 with Factor 16 gives 16.
            Dim ImporteIVAUnitario As Double = PrecioUnitario * (__ObtenerImpuestosDeVenta(Artículo.ImpuestoDeVenta - 1).Factor / 100)

            Dim ImporteMovimiento As Double = CantidadMovimiento * PrecioUnitario
            Dim ImporteDescuento As Double = Me.__CtrDetalleItems.GetColumnaValue(Nodo, SysNameColumnasOp.ImporteDescuento)
            ' Worked example: quantity 2, price 50, discount 10 gives a base of 90. With Factor
            ' 16, VAT is 14.4; with an ISR rate of 0.10, ISR is 9; with a VAT withholding rate of
            ' 0.10, the withholding is 1.44.
            Dim ImporteTrasladoDeIVA As Double = (ImporteMovimiento - ImporteDescuento) * (__ObtenerImpuestosDeVenta(Artículo.ImpuestoDeVenta - 1).Factor / 100)
            Dim ImporteSinIVA As Double = (ImporteMovimiento - ImporteDescuento) * tasaISR
            Dim ImporteDeRetenciónDeIVA As Double = ImporteTrasladoDeIVA * tasaIVA
            ' Ratio of the VAT withholding to the discounted base (1.44 / 90 = 0.016 in the
            ' example). A zero base makes this Double division yield NaN or infinity instead of
            ' throwing.
            Dim UnidadRetenciónIVA As Double = (ImporteTrasladoDeIVA * tasaIVA / (ImporteMovimiento - ImporteDescuento))

            ' The ratio is rounded to 6 decimals through FormatNumber and CDbl before being handed
            ' to the bound functions together with the discounted base.
            Dim ImporteLímiteInferior = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteInferior(ImporteMovimiento - ImporteDescuento, CDbl(FormatNumber(UnidadRetenciónIVA, 6, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)))
            Dim ImporteLímiteSuperior = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteSuperior(ImporteMovimiento - ImporteDescuento, CDbl(FormatNumber(UnidadRetenciónIVA, 6, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)))

            ' A withholding outside the accepted range is replaced by the midpoint of the bounds;
            ' for example, bounds of 1.43 and 1.45 give 1.44.
            If ImporteDeRetenciónDeIVA < ImporteLímiteInferior OrElse ImporteDeRetenciónDeIVA > ImporteLímiteSuperior Then
                ImporteDeRetenciónDeIVA = (ImporteLímiteSuperior + ImporteLímiteInferior) / 2
            End If

            ' Line total = base − discount + VAT − ISR − VAT withholding; in the example, 90 +
            ' 14.4 − 9 − 1.44 = 93.96.
            Dim CantidadFaltante As Double = ImporteMovimiento - ImporteDescuento + ImporteTrasladoDeIVA - ImporteSinIVA - ImporteDeRetenciónDeIVA

            ' Quantity and price are written back unchanged. The ImporteIVATrasladado column
            ' receives the pre-discount amount (quantity × price), which __ResumenMovimientos sums
            ' as the subtotal.
            __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.Ingresos, CantidadMovimiento)
            __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.Pub, PrecioUnitario)
            __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.ImporteIVAUnitario, ImporteIVAUnitario)
            __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.ImporteIVATrasladado, ImporteMovimiento)
            __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.TrasladadoIVA_Importe, ImporteTrasladoDeIVA)
            __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.EleIsr_Importe, ImporteSinIVA)
            __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.EleIva_Importe, ImporteDeRetenciónDeIVA)
            __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.ImporteTotal, CantidadFaltante)

        Else

            ' Same computation as the single-row branch, but it reads the article straight from
            ' Tag. Every node must therefore already hold its article there.
            For Each Nodo As Node In __CtrDetalleItems.Nodes

                Dim Artículo As Database.Módulos.Inventarios.Artículos.Registro = Nodo.Tag
                Dim CantidadMovimiento As Double = Me.__CtrDetalleItems.GetColumnaValue(Nodo, SysNameColumnasOp.Ingresos)
                Dim PrecioUnitario As Double = Me.__CtrDetalleItems.GetColumnaValue(Nodo, SysNameColumnasOp.Pub)
                Dim ImporteIVAUnitario As Double = PrecioUnitario * (__ObtenerImpuestosDeVenta(Artículo.ImpuestoDeVenta - 1).Factor / 100)

                Dim ImporteMovimiento As Double = CantidadMovimiento * PrecioUnitario
                Dim ImporteDescuento As Double = Me.__CtrDetalleItems.GetColumnaValue(Nodo, SysNameColumnasOp.ImporteDescuento)
                Dim ImporteTrasladoDeIVA As Double = (ImporteMovimiento - ImporteDescuento) * (__ObtenerImpuestosDeVenta(Artículo.ImpuestoDeVenta - 1).Factor / 100)
                Dim ImporteSinIVA As Double = (ImporteMovimiento - ImporteDescuento) * tasaISR
                Dim ImporteDeRetenciónDeIVA As Double = ImporteTrasladoDeIVA * tasaIVA
                Dim UnidadRetenciónIVA As Double = (ImporteTrasladoDeIVA * tasaIVA / (ImporteMovimiento - ImporteDescuento))

                Dim ImporteLímiteInferior = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteInferior(ImporteMovimiento - ImporteDescuento, CDbl(FormatNumber(UnidadRetenciónIVA, 6, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)))
                Dim ImporteLímiteSuperior = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteSuperior(ImporteMovimiento - ImporteDescuento, CDbl(FormatNumber(UnidadRetenciónIVA, 6, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)))

                If ImporteDeRetenciónDeIVA < ImporteLímiteInferior OrElse ImporteDeRetenciónDeIVA > ImporteLímiteSuperior Then
                    ImporteDeRetenciónDeIVA = (ImporteLímiteSuperior + ImporteLímiteInferior) / 2
                End If

                Dim CantidadFaltante As Double = ImporteMovimiento - ImporteDescuento + ImporteTrasladoDeIVA - ImporteSinIVA - ImporteDeRetenciónDeIVA

                __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.Ingresos, CantidadMovimiento)
                __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.Pub, PrecioUnitario)
                __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.ImporteIVAUnitario, ImporteIVAUnitario)
                __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.ImporteIVATrasladado, ImporteMovimiento)
                __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.TrasladadoIVA_Importe, ImporteTrasladoDeIVA)
                __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.EleIsr_Importe, ImporteSinIVA)
                __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.EleIva_Importe, ImporteDeRetenciónDeIVA)
                __CtrDetalleItems.SetColumnaValue(Nodo, SysNameColumnasOp.ImporteTotal, CantidadFaltante)

            Next

        End If

        ' Totals are refreshed only after all affected rows have their computed columns written.
        __ResumenMovimientos()

    End Sub

    ''' <summary>
    ''' Actualiza los totales del documento a partir del detalle de movimientos.
    ''' </summary>
    Private Sub __ResumenMovimientos()

        ' Each column sum is stored in both Tag and Value, so when a column changes, both sets of
        ' assignments must stay in step.
        __nfSubtotal.Tag = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.ImporteIVATrasladado)
        ' The discount sum is converted with CDbl before being stored.
        __nfDescuento.Tag = CDbl(__CtrDetalleItems.SumarColumna(SysNameColumnasOp.ImporteDescuento))
        __nfIVATrasladado.Tag = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.TrasladadoIVA_Importe)
        __nfRetenciónISR.Tag = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.EleIsr_Importe)
        __nfRetenciónIVA.Tag = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.EleIva_Importe)
        __nfTotal.Tag = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.ImporteTotal)

        __nfSubtotal.Value = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.ImporteIVATrasladado)
        __nfDescuento.Value = CDbl(__CtrDetalleItems.SumarColumna(SysNameColumnasOp.ImporteDescuento))
        __nfIVATrasladado.Value = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.TrasladadoIVA_Importe)
        __nfRetenciónISR.Value = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.EleIsr_Importe)
        __nfRetenciónIVA.Value = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.EleIva_Importe)
        __nfTotal.Value = __CtrDetalleItems.SumarColumna(SysNameColumnasOp.ImporteTotal)

    End Sub

#End Region

#Region "Métodos de Captura de Lectura - Pistolas Laser"

    ''' <summary>
    ''' Método que se ejecuta al detectar un Scan Válido por parte del módulo de captura de lecturas.
    ''' </summary>
    Private Sub Documentos_ScanDetected(ByVal sender As Object, ByVal Lectura As String)

        ' A numeric reading is taken as the quantity. In both branches the port is closed, so each
        ' opening yields one reading.
        If IsNumeric(Lectura) Then

            __nfGetCantidad.Value = CDbl(Lectura)
            If _SerialPort.IsOpen Then
                _SerialPort.CerrarPuerto()
            End If

            ' Simulates pressing F3 in the active window; SendWait returns only after the
            ' keystroke has been processed.
            SendKeys.SendWait(SysNameCommandKeys.F3)

        Else

            If _SerialPort.IsOpen Then
                _SerialPort.CerrarPuerto()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Método que se ejecuta al Detectarce un Error en el módulo de captura de lecturas
    ''' </summary>
    Private Sub Documentos_ScanError(ByVal sender As Object, ByVal ex As Exception)

        ' The scan error is reported with the generic unexpected-error message before the port is
        ' released.
        Call Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

        ' The port is closed after a scan error, as it is after a valid reading.
        If _SerialPort.IsOpen Then
            _SerialPort.CerrarPuerto()
        End If

    End Sub

#End Region

#Region "Métodos Auxiliares"

    ''' <summary>
    ''' Habilita o deshabilita los botones de la barra de herramientas.
    ''' </summary>
    Private Sub __HabilitarBotones(Optional ByVal Guardar As Boolean = True,
                                   Optional ByVal Cerrar As Boolean = True,
                                   Optional ByVal Nuevo As Boolean = True,
                                   Optional ByVal Editar As Boolean = True,
                                   Optional ByVal Eliminar As Boolean = True,
                                   Optional ByVal Buscar As Boolean = True,
                                   Optional ByVal Imprimir As Boolean = True)

        ' Save and close are mirrored on the __btnGuardar and __btnCerrar buttons, which always
        ' take the same state as their toolbar items.
        ctrToolItemSave.Enabled = Guardar
        __btnGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        __btnCerrar.Enabled = ctrToolItemClose.Enabled
        ' A hidden toolbar item is always disabled, whatever argument is passed. Calling with no
        ' arguments enables every visible item.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)

    End Sub

    ''' <summary>
    ''' Solicita las claves de seguridad del documento cuando éste las requiere.
    ''' </summary>
    Private Function __ValidarClavesDeSeguridad() As Boolean

        Dim Resultado As Boolean = False

        ' Keys that are blank after trimming need no prompt, and validation passes.
        If __TipoDeDocumento.ClavesDeSeguridad.Trim() = "" Then
            Resultado = True
        Else
            MyBase.ChangeNotificación(Constantes.MensajeEsperandoCredenciales)
            Dim frmSeguridad As New Seguridad With {.HelpId = MyBase.HelpId, .ClavesVálidas = __TipoDeDocumento.ClavesDeSeguridad}
            ' Validation passes only when the dialog returns Yes; any other result, including
            ' closing it, denies access. The form is disposed explicitly because ShowDialog leaves
            ' it alive.
            Resultado = (frmSeguridad.ShowDialog(Me) = DialogResult.Yes)
            frmSeguridad.Dispose()
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Valida que exista inventario suficiente del artículo para la cantidad indicada.
    ''' </summary>
    Private Function __ValidarExistencia(ByVal Artículo As Database.Módulos.Inventarios.Artículos.Registro,
                                         ByVal Cantidad As Double,
                                         Optional ByVal Descripción As String = "") As Boolean

        Dim Resultado As Boolean

        ' A setting of 0 turns stock checking off entirely.
        If __ConfiguraciónPuntoDeVenta.ValidarExistencia = 0 Then
            Resultado = True
        Else
            ' The check is strict unless the user's special actions include "VenderSinExistencia".
            Dim ValidarEstricto As Boolean = Not MyBase.AccionesEspeciales.Contains("VenderSinExistencia")
            ' The quantity is divided by the article's conversion factor before the stock check:
            ' 12 units with factor 12 is checked as 1.
            If Database.Módulos.Inventarios.Existencias.Registro.ValidarExistencia(Artículo, Cantidad / Artículo.FactorDeConversión, ValidarEstricto) Then
                Resultado = True
            Else
                ' When stock is short, the answer from the insufficient-stock message decides the
                ' result, based on the configured validation mode.
                Resultado = Mensajes.ShowExistenciaInsuficiente(Me, __ConfiguraciónPuntoDeVenta.ValidarExistencia, 0, Descripción)
            End If
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Actualiza la fecha y hora mostradas y avisa cuando la fecha de trabajo ya no coincide con la actual.
    ''' </summary>
    Private Sub _tmrFechaHora_Tick(ByVal sender As Object, ByVal e As EventArgs)

        ' The clock label is rewritten on every tick.
        __lblFechaHora.Text = "Fecha: " & Now.ToShortDateString() & "   Hora: " & Now.ToShortTimeString() & " "

        ' The mismatch is detected once per flag reset. The label turns dark red and flashes, and
        ' the flag is set before the modal message, so ticks that arrive while the message is open
        ' do not show it again.
        If _FechaDeTrabajo.ToString("yyyyMMdd") <> Now.ToString("yyyyMMdd") AndAlso Not _AlertaFechaMostrada Then
            __lblFechaHora.ForeColor = Color.FromArgb(192, 0, 0)
            __lblFechaHora.SymbolColor = Color.FromArgb(192, 0, 0)
            __lblFechaHora.StartFlash(-1)
            _AlertaFechaMostrada = True
            Mensajes.Show("La fecha de trabajo (" & _FechaDeTrabajo.ToString("dd/MM/yyyy") & ") no coincide con la fecha actual (" & Now.ToString("dd/MM/yyyy") & "). Los documentos se registrarán con fecha " & _FechaDeTrabajo.ToString("dd/MM/yyyy") & ".", Me, "Cambio de fecha", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
        End If

    End Sub

#End Region

End Class

End Namespace
