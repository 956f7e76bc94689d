Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    ' Punto de venta formularios: DetalleMovimiento y CobroMovimiento, que ToolStripButtonAcciones_Click
    ' (Documentos.Acciones.vb) llama al cobrar y al guardar el ticket en espera.

    ''' <summary>La forma de pago SAT del efectivo, la del cobro mientras el llamador no ponga otra.</summary>
    Private Const FormaDePagoEfectivo As String = "01"

    ''' <summary>
    ''' La nota de venta del ticket a la fecha dada, con los renglones capturados: la arma ObtenerDocumento.
    ''' </summary>
    Private Function DetalleMovimiento(Fecha As Date) As Database.Módulos.Ventas.Documentos.Registro
        Return ObtenerDocumento(Fecha)
    End Function

    ''' <summary>
    ''' El pago de la nota del ticket (objRegistro.Remisión, armada antes por DetalleMovimiento) por el importe
    ''' cobrado (lo entregado menos el cambio), en efectivo: PuntoDeVenta.Documentos.Registro.AddRecord lo graba
    ''' con la nota y lo aplica a ella. El llamador cambia la forma de pago si se pagó con tarjeta o transferencia.
    ''' </summary>
    Private Function CobroMovimiento(Fecha As Date, Importe As Double) As Database.Módulos.Ventas.Documentos.Registro
        Dim Nota As Database.Módulos.Ventas.Documentos.Registro = objRegistro.Remisión
        Dim Cobro As New Database.Módulos.Ventas.Documentos.Registro

        With Cobro
            Nota.Sucursal.Clonar(.Sucursal)
            .Tipo.Código = Database.Módulos.Ventas.Documentos.Constantes.TipoPago
            Nota.Cliente.Clonar(.Cliente)
            .Fecha = Fecha
            .FechaDeVencimiento = Fecha
            .FechaDePago = Fecha
            .Estatus = Módulos.Constantes.EstatusActivo
            .SubTotal = CDec(Importe)
            .Total = CDec(Importe)
            .Saldo = 0
            .MétodoDePago.Código = Nota.MétodoDePago.Código
            .FormaDePago.Código = FormaDePagoEfectivo
            .Vendedor = Nota.Vendedor
            .Caja = Nota.Caja
        End With

        Return Cobro
    End Function

End Class
End Namespace
