Imports DLLZaltafen
Imports Xunit

Public Class ZaltafenTests

    Private Const Usuario As String = "usuario.prueba@correo.example"
    Private Const Clave As String = "clave.prueba"

    ' Job of 004's Module1: the SAT status of a CFDI the stand-in stamped, and of one it never saw.
    <Fact>
    Public Sub EstadoSatDeUnTimbradoYDeUnoDesconocido()
        Dim z As New DLLZaltafen.zaltafen
        Dim timbrado = z.Stamp(CfdiSellado("AAA010101AAA"), Usuario, Clave)
        Assert.Equal("Comprobante timbrado satisfactoriamente", timbrado.CodEstatus)
        Assert.Contains("TimbreFiscalDigital", timbrado.xml)

        Dim vigente = z.getSatStatus(Usuario, Clave, "AAA010101AAA", "XEXX010101000", timbrado.UUID, "0")
        Assert.Equal("Vigente", vigente.Estado)
        Assert.Equal("S - Comprobante obtenido satisfactoriamente.", vigente.CodigoEstatus)

        Dim desconocido = z.getSatStatus(Usuario, Clave, "AAA010101AAA", "XEXX010101000", "D0DEE800-6706-469F-A154-7F9BF02F350F", "0")
        Assert.Equal("No Encontrado", desconocido.Estado)
        Assert.Null(desconocido.EsCancelable)
    End Sub

    ' Job of 005's Module1: cancel a stamped CFDI with the test certificate and key.
    <Fact>
    Public Sub CancelaUnTimbradoConCertificadoYLlaveDePrueba()
        Dim z As New DLLZaltafen.zaltafen
        Dim uuid = z.Stamp(CfdiSellado("EKU9003173C9"), Usuario, Clave).UUID
        z.AgregarUUID(uuid, "02", Nothing)
        Dim r = z.Cancel(Usuario, Clave, "EKU9003173C9", Archivo("csd.cer"), Archivo("csd.key"), "YOUR_KEY_PASSWORD", False)
        Assert.Equal(uuid, r.UUID)
        Assert.Equal("201", r.EstatusUUID)
        Assert.Equal("Cancelado sin aceptación", r.EstatusCancelacion)
        Assert.Contains(uuid, r.Acuse)
        Assert.Equal("Cancelado", z.getSatStatus(Usuario, Clave, "EKU9003173C9", "XAXX010101000", uuid, "116.00").Estado)

        ' A second cancellation on the same instance sends only the UUID added for it.
        Dim otro = z.Stamp(CfdiSellado("EKU9003173C9"), Usuario, Clave).UUID
        z.AgregarUUID(otro, "02", Nothing)
        Dim r2 = z.Cancel(Usuario, Clave, "EKU9003173C9", Archivo("csd.cer"), Archivo("csd.key"), "YOUR_KEY_PASSWORD", False)
        Assert.Equal(otro, r2.UUID)
        Assert.Equal("201", r2.EstatusUUID)
    End Sub

    ' An error answer (CodEstatus) lands in MensajeIncidencia and in incidence.
    <Fact>
    Public Sub UnErrorDelPacQuedaEnMensajeIncidencia()
        Dim z As New DLLZaltafen.zaltafen
        z.AgregarUUID(Guid.NewGuid().ToString(), "02")
        Dim r = z.Cancel(Usuario, Clave, "AAA010101AAA", Archivo("csd.cer"), Archivo("csd.key"), "YOUR_KEY_PASSWORD", False)
        Assert.Equal("El certificado no corresponde al RFC AAA010101AAA", r.MensajeIncidencia)
        Assert.Equal("El certificado no corresponde al RFC AAA010101AAA", r.incidence)
        Assert.Null(r.EstatusUUID)
    End Sub

End Class
