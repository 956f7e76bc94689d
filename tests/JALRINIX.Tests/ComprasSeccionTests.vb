Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Compras

''' <summary>
''' Sección Compras (segunda sesión): documentos de compra con renglones, sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que llenaría el arranque tras la licencia.
''' Cada prueba usa sus propios códigos (T7R…) y los borra al empezar.
''' </summary>
Public Class ComprasSeccionTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Ejecutar("INSERT IGNORE INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc) VALUES ('T7R', 'CLASIFICACION T7R', 0, 0)")
        Ejecutar("DELETE FROM comren WHERE cren_pro LIKE 'T7R%'")
        Ejecutar("DELETE FROM comdoc WHERE cdoc_pro LIKE 'T7R%'")
        Ejecutar("DELETE FROM comsal WHERE csal_pro LIKE 'T7R%'")
        Ejecutar("DELETE FROM compro WHERE cpro_cod LIKE 'T7R%'")
        Ejecutar("DELETE FROM invren WHERE iren_art LIKE 'T7R%'")
        Ejecutar("DELETE FROM invexi WHERE iexi_art LIKE 'T7R%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T7R%'")
    End Sub

    Private Shared Function Ejecutar(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    Private Shared Function NuevoProveedor(Código As String) As Proveedores.Registro
        Dim Proveedor As New Proveedores.Registro With {.Código = Código, .NombreFiscal = "PROVEEDOR " & Código, .RFC = "XAXX010101000", .DíasDeCrédito = 30}
        Assert.Equal(1, Proveedor.AddRecord())
        Return Proveedor
    End Function

    Private Shared Function NuevoArtículo(Código As String, Costo As Decimal) As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
        Dim Artículo As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = Código, .Nombre = "ARTICULO " & Código,
            .UnidadDeCompra = "PZA", .UnidadDeVenta = "PZA", .FactorDeConversión = 1, .Costo = Costo, .ImpuestoDeCompra = 1, .ControlDeExistencias = True}
        Artículo.Clasificación.Código = "T7R"
        Assert.Equal(1, Artículo.AddRecord())
        Return Artículo
    End Function

    Private Shared Function Renglón(Número As Integer, Artículo As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro, Cantidad As Decimal, Costo As Decimal) As Documentos.Renglones.Registro
        Dim R As New Documentos.Renglones.Registro With {.Sucursal = "01", .Tipo = 4, .Proveedor = "T7R", .Renglón = Número, .Cantidad = Cantidad,
            .Unidad = "PZA", .Artículo = Artículo, .Descripción = Artículo.Nombre, .SubTotalUnitario = Costo, .ImpuestoUnitario = Costo * 0.16D,
            .SubTotalTotal = Cantidad * Costo, .ImpuestoTotal = Cantidad * Costo * 0.16D, .Total = Cantidad * Costo * 1.16D}
        Return R
    End Function

    ''' <summary>
    ''' Una factura de compra (tipo 4) con dos renglones se guarda con ellos: comren tiene ambos, el saldo del proveedor
    ''' (comsal) sube por el total, la existencia de cada artículo (invexi) por su cantidad, y el documento se lee de
    ''' vuelta con sus renglones y el artículo de cada uno.
    ''' </summary>
    <Fact>
    Public Sub UnaFacturaConRenglonesSubeElSaldoYLaExistencia()
        NuevoProveedor("T7R")
        Dim Uno = NuevoArtículo("T7RA", 10D), Dos = NuevoArtículo("T7RB", 20D)
        Dim Tipos As New Configuración.Movimientos.Colección
        Tipos.FillRecords()
        Dim Factura As New Documentos.Registro With {.Folio = "T7RF1", .Fecha = Now, .FechaDeVencimiento = Now, .Estatus = Constantes.EstatusActivo}
        Factura.Sucursal.Código = "01"
        Factura.Tipo = Tipos.Single(Function(t) t.Código = 4)
        Factura.Proveedor.Código = "T7R"
        Factura.Proveedor.NombreFiscal = "PROVEEDOR T7R"
        Factura.Renglones.Add(Renglón(1, Uno, 2D, 10D))
        Factura.Renglones.Add(Renglón(2, Dos, 3D, 20D))
        Factura.SubTotal = Factura.Renglones.Sum(Function(r) r.SubTotalTotal)
        Factura.Impuesto = Factura.Renglones.Sum(Function(r) r.ImpuestoTotal)
        Factura.Total = Factura.Renglones.Sum(Function(r) r.Total)
        Factura.Saldo = Factura.Total
        Factura.AddRecord()

        Assert.Equal(2L, Ejecutar("SELECT COUNT(*) FROM comren WHERE cren_suc='01' AND cren_tip=4 AND cren_fol='T7RF1' AND cren_pro='T7R'"))
        Assert.Equal(60D, CDec(Ejecutar("SELECT cren_sub_tot FROM comren WHERE cren_fol='T7RF1' AND cren_art='T7RB'")))
        Assert.Equal(92.8D, CDec(Ejecutar("SELECT csal_sal FROM comsal WHERE csal_suc='01' AND csal_pro='T7R'")))
        Assert.Equal(2D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T7RA'")))
        Assert.Equal(3D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T7RB'")))

        Dim Leída As New Documentos.Registro
        Leída.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "cdoc_suc='01' AND cdoc_tip=4 AND cdoc_fol='T7RF1' AND cdoc_pro='T7R'"})
        Assert.Equal(12.8D, Leída.Impuesto)
        Assert.Equal(2, Leída.Renglones.Count)
        Assert.Equal("ARTICULO T7RB", Leída.Renglones(1).Artículo.Nombre)
        Assert.Equal(3D, Leída.Renglones(1).Cantidad)
    End Sub

End Class
