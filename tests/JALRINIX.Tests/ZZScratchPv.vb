Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Public Class ZZScratchPv
    <Fact>
    Public Sub Probar()
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        Dim R As New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Efectivo.Registro With {.Caja = "X", .Total = 500D, .Comentario = "FONDO"}
        ImpresiónDirecta.ImprimeEfectivo(Nothing, "{ENTRADA [EFECTIVO_CAJA]}" & vbCrLf & "{[EFECTIVO_COMENTARIO]}{[EFECTIVO_TOTAL]|2|28|12}", "FILE:/tmp/pv/efe.txt", R)
        Console.WriteLine(IO.File.ReadAllText("/tmp/pv/efe.txt"))
    End Sub
End Class
