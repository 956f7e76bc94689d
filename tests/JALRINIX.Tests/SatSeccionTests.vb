Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas

''' <summary>
''' El PAC de prueba (stubs/PacServer, en este proceso) en un puerto libre de 127.0.0.1 con su propio almacén, y un
''' certificado y llave de prueba (openssl, RFC EKU9003173C9, llave PKCS#8 cifrada) hechos para la prueba.
''' </summary>
Public Class PacDePrueba
    Implements IDisposable

    ''' <summary>
    ''' A new GUID in the name gives each fixture instance its own temporary folder, which holds the
    ''' certificates, the stub's store and the program's working folders.
    ''' </summary>
    Public ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "sat007-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Passphrase of the encrypted PKCS#8 key. SatSeccionTests passes the same constant as
    ''' FEContraseña so the program can open prueba.key.
    ''' </summary>
    Public Const ClaveLlave As String = "12345678a"
    Private ReadOnly Servidor As HttpListener

    ''' <summary>
    ''' IClassFixture creates this once for the SatSeccionTests class and disposes it afterwards. It
    ''' builds the working folders, copies the XSLT, makes the keys and certificates with openssl,
    ''' starts the stub PAC on a free port and points DLLZaltafen's service URLs at that port.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Carpeta, "SellosDigitales"))
        Directory.CreateDirectory(Path.Combine(Carpeta, "XSLT"))
        ' The cadena original stylesheet is taken from the test assembly's output folder and
        ' copied to the XSLT folder that PathXslt will point to.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(PacDePrueba).Assembly.Location), "XSLT", "cadenaoriginal_4_0.xslt"), Path.Combine(Carpeta, "XSLT", "cadenaoriginal_4_0.xslt"))
        Dim Pem = Path.Combine(Carpeta, "llave.pem")
        ' -nodes writes llave.pem unencrypted so the next command can read it. The certificate is
        ' written as DER to SellosDigitales/prueba.cer, and its subject carries the same RFC that
        ' the test class sets for the company.
        Openssl("req -x509 -newkey rsa:2048 -nodes -days 30 -set_serial 0x3330303031303030303030353030303033343136 -subj ""/CN=ESCUELA KEMPER URGATE/x500UniqueIdentifier=EKU9003173C9"" -keyout """ & Pem & """ -outform DER -out """ & Path.Combine(Carpeta, "SellosDigitales", "prueba.cer") & """")
        ' Re-encodes that same key as PKCS#8 in DER, encrypted with des3 under ClaveLlave, so
        ' prueba.key pairs with prueba.cer.
        Openssl("pkcs8 -topk8 -v2 des3 -in """ & Pem & """ -outform DER -out """ & Path.Combine(Carpeta, "SellosDigitales", "prueba.key") & """ -passout pass:" & ClaveLlave)
        ' Un certificado de otra llave (con el mismo RFC): el sello hecho con prueba.key no corresponde a él.
        Openssl("req -x509 -newkey rsa:2048 -nodes -days 30 -subj ""/CN=ESCUELA KEMPER URGATE/x500UniqueIdentifier=EKU9003173C9"" -keyout """ & Path.Combine(Carpeta, "otra.pem") & """ -outform DER -out """ & Path.Combine(Carpeta, "SellosDigitales", "otra.cer") & """")
        ' La carpeta Documentos del usuario, donde DLLZaltafen deja sus copias de la petición y los PEM (en Mono con
        ' MONO_IOMAP=all, C:\Users\<usuario>\Documents\ es ./C:/Users/<usuario>/Documents bajo la carpeta actual).
        Directory.CreateDirectory(Path.Combine("C:", "Users", Environment.UserName, "Documents"))
        ' Binding to port 0 lets the operating system pick a free port. The listener is stopped
        ' right away so that PacServer can bind that port itself.
        Dim Escucha As New TcpListener(IPAddress.Loopback, 0)
        Escucha.Start()
        Dim Puerto = CType(Escucha.LocalEndpoint, IPEndPoint).Port
        Escucha.Stop()
        Servidor = PacServer.Programa.Iniciar(Puerto, Path.Combine(Carpeta, "almacen"))
        ' Como el .config del programa: los servicios de DLLZaltafen en este PAC.
        Dim Ajustes = CType(GetType(DLLZaltafen.zaltafen).Assembly.GetType("DLLZaltafen.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        For Each Servicio In {"timbrado_StampSOAP|stamp", "registration_RegistrationSOAP|registration", "utilities_UtilitiesSOAP|utilities", "cancelacion_CancelSOAP|cancel"}
            Ajustes("DLLZaltafen_" & Servicio.Split("|"c)(0)) = "http://127.0.0.1:" & Puerto & "/servicios/soap/" & Servicio.Split("|"c)(1)
        Next
    End Sub

    ''' <summary>
    ''' Runs openssl directly without a shell. It reads all of stderr before WaitForExit, so a full
    ''' error pipe cannot stall the child process. A nonzero exit code throws with the arguments and
    ''' openssl's error text.
    ''' </summary>
    Private Shared Sub Openssl(Argumentos As String)
        Using p = Process.Start(New ProcessStartInfo("openssl", Argumentos) With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim Err = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("openssl " & Argumentos & ": " & Err)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the stub PAC's HttpListener once the test class has finished.
        Servidor.Close()
    End Sub

End Class

''' <summary>
''' Facturas electrónicas de ventas: el documento tipo 4 se arma como CFDI 4.0 (001), se sella con los
''' sellos de la empresa (carpeta SellosDigitales del programa, archivos de la configuración) y se timbra en el PAC
''' de prueba por 006/004; lo timbrado queda en vensat. Cliente propio T16SAT sobre la base de sql/crear-base.sh.
''' </summary>
Public Class SatSeccionTests
    Implements IClassFixture(Of PacDePrueba)

    ''' <summary>
    ''' This customer's documents, lines, stamps and balance are deleted in the constructor, so
    ''' every test starts with none.
    ''' </summary>
    Private Const Cliente As String = "T16SAT"
    Private ReadOnly Pac As PacDePrueba

    ''' <summary>
    ''' Runs before each test with the shared fixture. It rebuilds all the global state, including
    ''' Configuración, so the otra.cer change made by the rejection test does not carry into later
    ''' tests.
    ''' </summary>
    Public Sub New(Pac As PacDePrueba)
        Me.Pac = Pac
        With VariablesGlobales.EstructuraGlobal
            .MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
            .SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
            .SucursalDeTrabajo.Domicilio.CódigoPostal = "06000"
            .EmpresaDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro With {.RFC = "EKU9003173C9", .NombreFiscal = "ESCUELA KEMPER URGATE"}
            .EmpresaDeTrabajo.RégimenFiscal.Código = "601"
            ' La licencia como la deja el rechazo (demostrativa).
            .Licencia = New Licencia.DatosLicencia
            .PAC = New Estructuras.PACStruct With {.Usuario = "usuario.prueba", .Contraseña = "clave.prueba", .Frase = ""}
            ' FEArchivoKey and FEArchivoCer name files inside the SellosDigitales folder that
            ' PathSellosDigitales points to below, where the fixture wrote prueba.key and
            ' prueba.cer.
            .Configuración = New ZenriTor.JALRINIX.Database.Módulos.Comunes.Configuración.Registro With {.FEArchivoKey = "prueba.key", .FEArchivoCer = "prueba.cer", .FEContraseña = PacDePrueba.ClaveLlave}
        End With
        ' Las carpetas de trabajo del programa (Emitidas, SellosDigitales, XSLT), en la de la prueba.
        Constantes.PathEmitidas = Path.Combine(Pac.Carpeta, "Emitidas")
        Constantes.PathSellosDigitales = Path.Combine(Pac.Carpeta, "SellosDigitales")
        Constantes.PathXslt = Path.Combine(Pac.Carpeta, "XSLT")
        ' El tipo de movimiento del pago (5), que la base sembrada no trae.
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (5, 'PAGO', 'PAG', 2, 0)")
        ' The customer's RFC, fiscal regime 616 and postal code 06000 match what Factura puts on
        ' the document.
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis, vcli_cp) VALUES (@p0, 'CLIENTE T16SAT', 'XAXX010101000', '01', '01', '616', '06000')", Cliente)
        ' Stamps are found through the customer's vendoc rows, so they must be deleted before
        ' those rows. Lines, documents and the balance row follow.
        Ejecutar("DELETE FROM vensat WHERE (vsat_suc, vsat_tip, vsat_fol) IN (SELECT vdoc_suc, vdoc_tip, vdoc_fol FROM vendoc WHERE vdoc_cli=@p0)", Cliente)
        Ejecutar("DELETE FROM venren WHERE vren_cli=@p0", Cliente)
        Ejecutar("DELETE FROM vendoc WHERE vdoc_cli=@p0", Cliente)
        Ejecutar("DELETE FROM vensal WHERE vsal_cli=@p0", Cliente)
    End Sub

    ''' <summary>Una factura (tipo 4) hecha desde un pedido de ventas, con lo que pide InformaciónTimbradoFactura.</summary>
    Private Shared Function Factura(ParamArray Renglones() As (Cantidad As Decimal, Precio As Decimal, Tasa As Decimal)) As Documentos.Registro
        ' Builds the invoice in memory only; the test's AddRecord call saves it and has it
        ' stamped. Its movement type is read from vencfgmov code 4.
        Dim D As New Documentos.Registro
        D.Sucursal.Código = "01"
        Assert.Equal(1, D.Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = 4"}))
        D.Cliente.Código = Cliente
        D.Cliente.NombreFiscal = "CLIENTE T16SAT"
        D.Cliente.RFC = "XAXX010101000"
        D.Cliente.RégimenFiscal.Código = "616"
        D.Cliente.Domicilio.CódigoPostal = "06000"
        D.Fecha = Now
        D.Estatus = "A"
        D.MétodoDePago.Código = "PUE"
        D.FormaDePago.Código = "03"
        ' PUE with form 03 is a single-payment invoice; the payment test below replaces these with
        ' PPD and 99.
        D.UsoDelCFDI.Código = "S01"
        D.ReferenciaMódulo = ZenriTor.JALRINIX.Módulos.Constantes.MóduloVentas
        Dim Número = 0
        For Each R In Renglones
            Número += 1
            ' For each line, unit tax is price times rate, subtotal is quantity times price, and
            ' tax is subtotal times rate. For example, (2, 100, 0.16) gives subtotal 200, tax 32
            ' and total 232.
            Dim Renglón As New Documentos.Renglones.Registro With {.Sucursal = "01", .Cliente = Cliente, .Tipo = 4, .Renglón = Número,
                .Cantidad = R.Cantidad, .Unidad = "PZA", .Descripción = "SERVICIO " & Número, .SubTotalUnitario = R.Precio,
                .ImpuestoUnitario = R.Precio * R.Tasa, .SubTotalTotal = R.Cantidad * R.Precio, .ImpuestoTotal = R.Cantidad * R.Precio * R.Tasa}
            Renglón.Total = Renglón.SubTotalTotal + Renglón.ImpuestoTotal
            Renglón.Artículo.Código = "T16SERV"
            ' These SAT product and unit keys are the ones the CFDI concepts carry for the line's
            ' article.
            Renglón.Artículo.SatProducto.Código = "01010101"
            Renglón.Artículo.SatUnidad.Código = "H87"
            D.Renglones.Add(Renglón)
            ' The header adds up its lines. With (2, 100, 0.16) and (1, 50, 0) this gives SubTotal
            ' 250, Impuesto 32, Total 282 and Saldo 282.
            D.SubTotal += Renglón.SubTotalTotal
            D.Impuesto += Renglón.ImpuestoTotal
        Next
        D.Total = D.SubTotal + D.Impuesto
        D.Saldo = D.Total
        Return D
    End Function

    <Fact>
    Public Sub LaFacturaSeSellaSeTimbraYSuTimbreQuedaConElDocumento()
        Dim Documento = Factura((2D, 100D, 0.16D), (1D, 50D, 0D))
        ' The value AddRecord returns is turned into text and used as the path of the written
        ' file, which the last assertion checks.
        Dim Archivo = CStr(Documento.AddRecord())

        Dim Sat As New Documentos.SAT.Registro
        ' The stamp row is found by branch, type and folio, and exactly one must exist for this
        ' invoice.
        Assert.Equal(1, Sat.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vsat_suc='01' AND vsat_tip=4 AND vsat_fol='" & Documento.Folio & "'"}))
        Assert.Equal(36, Sat.UUID.Length)
        Assert.NotEqual("", Sat.FechaTimbrado)
        Dim Timbrado = XDocument.Parse(Sat.XML)
        ' Single fails unless the stamped XML holds exactly one TimbreFiscalDigital element in the
        ' SAT namespace.
        Dim Tfd = Timbrado.Descendants(XName.Get("TimbreFiscalDigital", "http://www.sat.gob.mx/TimbreFiscalDigital")).Single()
        Assert.Equal(Sat.UUID, Tfd.@UUID)
        Assert.Equal(Sat.Sello, Timbrado.Root.@Sello)
        ' Totales del CFDI desde el documento: 250 + IVA 16 % de 200.
        Assert.Equal("250.00", Timbrado.Root.@SubTotal)
        Assert.Equal("282.00", Timbrado.Root.@Total)
        ' Looks only at the root's direct children, so this finds the voucher-level Impuestos
        ' element and not any Impuestos nested inside a concept.
        Dim Impuestos = Timbrado.Root.Elements().Single(Function(e) e.Name.LocalName = "Impuestos")
        Assert.Equal("32.00", Impuestos.@TotalImpuestosTrasladados)
        Assert.True(File.Exists(Archivo))
    End Sub

    <Fact>
    Public Sub UnSelloQueElPacRechazaMuestraSuErrorYNoGuardaNada()
        ' El certificado de la empresa no es el de su llave: el PAC rechaza el sello (302).
        VariablesGlobales.EstructuraGlobal.Configuración.FEArchivoCer = "otra.cer"
        Dim Documento = Factura((1D, 100D, 0.16D))
        ' ThrowsAny accepts any exception type. The message must carry the stub PAC's code 302 and
        ' its text.
        Dim Rechazo = Assert.ThrowsAny(Of Exception)(Sub() Documento.AddRecord())
        Assert.Equal("302 - Sello mal formado o inválido: no fue hecho con la llave del certificado (RSA-SHA256)", Rechazo.Message)
        ' After the rejection there is no document, line or stamp row for this customer or folio.
        Assert.Equal(0L, Ejecutar("SELECT COUNT(*) FROM vendoc WHERE vdoc_cli=@p0", Cliente))
        Assert.Equal(0L, Ejecutar("SELECT COUNT(*) FROM venren WHERE vren_cli=@p0", Cliente))
        Assert.Equal(0L, Ejecutar("SELECT COUNT(*) FROM vensat WHERE vsat_tip=4 AND vsat_fol=@p0", Documento.Folio))
    End Sub

    ''' <summary>
    ''' Saves and stamps a 500 invoice at 16 % (total 580), then reads it back from vendoc without
    ''' its lines. The returned record carries InformaciónSAT, which the cancel and utilities tests
    ''' use.
    ''' </summary>
    Private Shared Function Timbrada() As Documentos.Registro
        Dim Documento = Factura((1D, 500D, 0.16D))
        Documento.AddRecord()
        Dim Leída As New Documentos.Registro
        Assert.Equal(1, Leída.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vdoc_cli='" & Cliente & "' AND vdoc_tip=4 AND vdoc_fol='" & Documento.Folio & "'"}, FillRenglones:=False))
        Return Leída
    End Function

    <Fact>
    Public Sub LaFacturaTimbradaSeCancelaConSuMotivo()
        Dim Documento = Timbrada()
        Dim Argumentos As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos
        ' PreCancelarCFDI returns whether it succeeded and leaves any error in
        ' Argumentos.Excepción. The ?. operator puts that message in the failure only when an
        ' error exists.
        Assert.True(Documento.PreCancelarCFDI(Argumentos, "02"), Argumentos.Excepción?.Message)
        Assert.Equal("C", Ejecutar("SELECT vdoc_sta FROM vendoc WHERE vdoc_cli=@p0 AND vdoc_tip=4 AND vdoc_fol=@p1", Cliente, Documento.Folio))
        ' Asks the stub PAC for the SAT status of the UUID; 580 is the invoice total from
        ' Timbrada.
        Dim Estado = ZenriTor.Core.FElectrónica.Zaltafen.SAT.GetSATStatus("usuario.prueba", "clave.prueba", "EKU9003173C9", "XAXX010101000", Documento.InformaciónSAT.UUID, 580, True)
        Assert.Equal(ZenriTor.Core.FElectrónica.Zaltafen.SAT.EstatusEnum.Cancelado, Estado.Estatus)
    End Sub

    <Fact>
    Public Sub ElMotivo01SinUUIDQueLaSustituyaNoCancela()
        Dim Documento = Timbrada()
        Dim Argumentos As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos
        ' Reason 01 is refused when no replacing UUID is given. The error comes back in
        ' Argumentos, and the status stays A.
        Assert.False(Documento.PreCancelarCFDI(Argumentos, "01"))
        Assert.Equal("Motivo de cancelación no válido: 01", Argumentos.Excepción.Message)
        Assert.Equal("A", Ejecutar("SELECT vdoc_sta FROM vendoc WHERE vdoc_cli=@p0 AND vdoc_tip=4 AND vdoc_fol=@p1", Cliente, Documento.Folio))
    End Sub

    <Fact>
    Public Sub ElPagoDeUnaFacturaEnParcialidadesLlevaSuComplementoTimbrado()
        Dim Documento = Factura((1D, 500D, 0.16D))
        ' PPD with form 99 makes this an invoice paid in installments, which the payment below
        ' then references.
        Documento.MétodoDePago.Código = "PPD"
        Documento.FormaDePago.Código = "99"
        Documento.AddRecord()
        ' The payment's related document must carry the invoice's UUID, so it is read from the
        ' stamp row.
        Dim UUIDFactura = CStr(Ejecutar("SELECT vsat_uuid FROM vensat WHERE vsat_suc='01' AND vsat_tip=4 AND vsat_fol=@p0", Documento.Folio))

        ' El pago (tipo 5) de 290 de los 580 de la factura, como lo arma la pantalla de movimientos con la factura leída.
        Dim Pago As New Documentos.Registro
        Pago.Sucursal.Código = "01"
        Assert.Equal(1, Pago.Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = 5"}))
        Pago.Cliente = Documento.Cliente
        Pago.Fecha = Now
        Pago.FechaDePago = Now
        Pago.Estatus = "A"
        Pago.MétodoDePago.Código = "PPD"
        Pago.FormaDePago.Código = "03"
        Pago.UsoDelCFDI.Código = "CP01"
        ' 290 of the invoice's 580.
        Pago.SubTotal = 290D
        Pago.Total = 290D
        Pago.Aplicaciones = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Colección
        ' SaldoAnterior 580 minus Importe 290 gives the remaining balance of 290.00, which is
        ' checked as ImpSaldoInsoluto below.
        Pago.Aplicaciones.Add(New ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro With {.Sucursal = "01", .ReferenciaSucursal = "01",
            .ReferenciaTipo = 4, .ReferenciaFolio = Documento.Folio, .ReferenciaCliente = Cliente, .ReferenciaUUID = UUIDFactura, .Importe = 290D,
            .NúmeroDeParcialidad = 1, .SaldoAnterior = 580D, .DocumentoRelacionado = Documento})
        ' El cliente ya tiene su renglón de saldo (sin él, CreateDocument inserta uno y pierde los parámetros del encabezado).
        Ejecutar("INSERT INTO vensal (vsal_suc, vsal_cli, vsal_sal) VALUES ('01', @p0, 580)", Cliente)
        ' The balance row goes from 580 to 580 − 290 = 290.
        Pago.AddRecord()
        Assert.Equal(290D, CDec(Ejecutar("SELECT vsal_sal FROM vensal WHERE vsal_suc='01' AND vsal_cli=@p0", Cliente)))

        Dim Xml = XDocument.Parse(CStr(Ejecutar("SELECT vsat_xml FROM vensat WHERE vsat_suc='01' AND vsat_tip=5 AND vsat_fol=@p0", Pago.Folio)))
        ' A payment voucher has type P and must carry one stamp of its own.
        Assert.Equal("P", Xml.Root.@TipoDeComprobante)
        Assert.Single(Xml.Descendants().Where(Function(e) e.Name.LocalName = "TimbreFiscalDigital"))
        Dim Relacionado = Xml.Descendants().Single(Function(e) e.Name.LocalName = "DoctoRelacionado")
        Assert.Equal(UUIDFactura, Relacionado.@IdDocumento)
        Assert.Equal("290.00", Relacionado.@ImpPagado)
        Assert.Equal("290.00", Relacionado.@ImpSaldoInsoluto)
    End Sub

    <Fact>
    Public Sub LasUtileríasDelPacListanLosUUIDTimbradosHoy()
        Dim Documento = Timbrada()
        ' EjecutaAplicación opens a screen from its menu key using the global user, the root
        ' namespace and the list of applications. That list is global, so it is loaded only when
        ' it is still empty.
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ' PACUTIS desde su entrada del menú: se elige "Obtener UUIDs" (el reporte del día) y se acepta.
        Dim Resultados As String = Nothing, Pedido = False
        ' The timer drives the utilities screen. Once the list has at least two nodes and is
        ' enabled, it selects node 1 and presses Accept. It then waits for the result text to
        ' contain the UUID or "Error", and closes the screen.
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.SAT.UtileríasPAC).FirstOrDefault()
                                       If Pantalla Is Nothing OrElse Not Pantalla.Visible Then Exit Sub
                                       Dim Listado As Object = Pantalla.Controls.Find("ctrListado", True).Single(), Texto = Pantalla.Controls.Find("ctrResultados", True).Single()
                                       If Not Pedido Then
                                           ' Index 1 is selected next, so the list needs at least
                                           ' two nodes first.
                                           If Listado.Nodes.Count < 2 OrElse Not Listado.Enabled Then Exit Sub
                                           Listado.SelectedNode = Listado.Nodes(1)
                                           Pedido = True
                                           CObj(Pantalla.Controls.Find("ctrAceptar", True).Single()).PerformClick()
                                       ElseIf Texto.Text.Contains(Documento.InformaciónSAT.UUID) OrElse Texto.Text.Contains("Error") Then
                                           Resultados = Texto.Text
                                           Pantalla.Close()
                                       End If
                                   End Sub
            Reloj.Start()
            ' If EjecutaAplicación returns while the screen is still open, the loop below keeps
            ' pumping messages for up to 20 s so the timer can keep ticking.
            Aplicaciones.EjecutaAplicación("PACUTIS")
            Dim Límite = Date.Now.AddSeconds(20)
            Do Until Resultados IsNot Nothing OrElse Date.Now > Límite
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        End Using
        ' Nothing means the result text showed neither the UUID nor "Error" within the 20 s.
        Assert.NotNull(Resultados)
        Assert.Contains(Documento.InformaciónSAT.UUID, Resultados)
    End Sub

    ' Como al teclear: el texto cambia marcado como modificado por el usuario.
    Private Shared Sub Escribir(Caja As Object, Texto As String)
        Caja.Modificado = True
        Caja.SelectAll()
        Caja.SelectedText = Texto
        Caja.Modificado = True
    End Sub

    ''' <summary>
    ''' Cada catálogo desde su entrada del menú, en edición: el código exacto trae su renglón y el nombre cambiado se
    ''' guarda (Aduanas y Formas de pago tienen ya su prueba en SatFormulariosTests). El otro renglón no contiene el código
    ''' buscado (varios catálogos buscan por subcadena y con más de uno muestran la lista). Una ventana que se queda en un
    ''' paso se desecha a los 20 s y la prueba falla en vez de colgarse.
    ''' </summary>
    <Theory>
    <InlineData("SATBAN", "satban", "sban")>
    <InlineData("SATUNI", "satuni", "suni")>
    <InlineData("SATREGFIS", "satregfis", "srfi")>
    <InlineData("SATPRO", "satpro", "spro")>
    <InlineData("SATUSO", "satuso", "suso")>
    <InlineData("SATMETPAG", "satmetpag", "smpa")>
    Public Sub CadaCatálogoHallaSuRenglónPorCódigoYLoEdita(Clave As String, Tabla As String, Prefijo As String)
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ' Builds the queries from the theory's table and column prefix. For example, SATBAN,
        ' satban, sban gives SELECT sban_nom FROM satban WHERE sban_cod='T16Z'.
        Dim Nombre = "SELECT " & Prefijo & "_nom FROM " & Tabla & " WHERE " & Prefijo & "_cod='T16Z'"
        Ejecutar("DELETE FROM " & Tabla & " WHERE " & Prefijo & "_cod IN ('T16Z', 'T16Y', 'T16Z2')")
        ' T16Y does not contain T16Z, so even a substring search for T16Z finds exactly one row
        ' and opens no list.
        Ejecutar("INSERT INTO " & Tabla & " (" & Prefijo & "_cod, " & Prefijo & "_nom) VALUES ('T16Z', 'RENGLON T16'), ('T16Y', 'OTRO T16')")
        ' Paso 0 types the code, 1 reads the name and saves, 2 waits for the database, and 3 means
        ' finished. Fin is the deadline checked inside the timer.
        Dim Paso = 0, Mostrado As String = Nothing, Falla As Exception = Nothing, Fin = Date.Now.AddSeconds(20)
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.Core.Forms.Templates.CatalogForm).FirstOrDefault(Function(f) f.ClaveAutorizada = Clave)
                                       If Pantalla Is Nothing OrElse Not Pantalla.Visible Then Exit Sub
                                       ' After the deadline, stores a timeout that names the stuck
                                       ' step and disposes the window, so a modal loop ends and
                                       ' the test fails instead of hanging.
                                       If Paso < 3 AndAlso Date.Now > Fin Then Falla = New TimeoutException(Clave & ": la ventana no pasó del paso " & Paso) : Paso = 3 : Pantalla.Dispose() : Exit Sub
                                       Try
                                           Dim Código As Object = Pantalla.Controls.Find("ctrCódigo", True).Single(), Texto As Object = Pantalla.Controls.Find("ctrNombre", True).Single()
                                           Select Case Paso
                                               Case 0
                                                   If Not Código.Enabled Then Exit Sub
                                                   Código.Text = "T16Z"
                                                   ' Paso advances before the click, because the click
                                                   ' may still be running when the next tick arrives;
                                                   ' that tick should handle step 1, not type the code
                                                   ' again.
                                                   Paso = 1
                                                   Código.PerformButtonCustomClick()
                                               Case 1
                                                   If Not Texto.Enabled Then Exit Sub
                                                   Mostrado = Texto.Text
                                                   Escribir(Texto, "RENGLON T16 EDITADO")
                                                   Paso = 2
                                                   CObj(Pantalla.Controls.Find("ctrGuardar", True).Single()).PerformClick()
                                               Case 2
                                                   ' Closes only after the database shows the edited
                                                   ' name.
                                                   If "RENGLON T16 EDITADO".Equals(Ejecutar(Nombre)) Then Paso = 3 : Pantalla.Close()
                                           End Select
                                       Catch ex As Exception
                                           Falla = ex
                                           Paso = 3
                                           Pantalla.Close()
                                       End Try
                                   End Sub
            Reloj.Start()
            ' Opens the catalog from its menu key in edit mode.
            Aplicaciones.EjecutaAplicación(Clave, "", Nothing, ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.EditarInformación)
            Dim Límite = Date.Now.AddSeconds(15)
            Do Until Paso = 3 OrElse Date.Now > Límite
                ' Also checks the database from the test loop, in case no tick arrives after the
                ' save.
                If Paso = 2 AndAlso "RENGLON T16 EDITADO".Equals(Ejecutar(Nombre)) Then Paso = 3
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        End Using
        ' Disposes any catalog window for this key that is still open, so it does not linger in
        ' Application.OpenForms for later tests.
        For Each Pantalla In Application.OpenForms.OfType(Of ZenriTor.Core.Forms.Templates.CatalogForm).Where(Function(f) f.ClaveAutorizada = Clave).ToList()
            Pantalla.Dispose()
        Next
        ' Throws again with the stored message and keeps the original as the inner exception.
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        ' The name shown proves the exact code loaded T16Z. The unchanged T16Y proves that only
        ' that row was edited.
        Assert.Equal("RENGLON T16", Mostrado)
        Assert.Equal("RENGLON T16 EDITADO", Ejecutar(Nombre))
        Assert.Equal("OTRO T16", Ejecutar("SELECT " & Prefijo & "_nom FROM " & Tabla & " WHERE " & Prefijo & "_cod='T16Y'"))
    End Sub

    ''' <summary>
    ''' Bancos desde su entrada del menú, en edición: el código vacío abre la búsqueda común (Búsquedas.BuscarRegistro) y
    ''' Enter con el filtro vacío lista los renglones del catálogo. Buscar con texto y devolver el renglón elegido dependen
    ''' de textos ocultos (Módulos/ag.vb, caso SATBAN: ag.nra, ag.hyt, ag.htv): no se prueban.
    ''' </summary>
    <Fact>
    Public Sub UnCódigoVacíoAbreLaBúsquedaQueListaLosBancos()
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Ejecutar("DELETE FROM satban WHERE sban_cod='T16L'")
        Ejecutar("INSERT INTO satban (sban_cod, sban_nom) VALUES ('T16L', 'BANCO LISTADO T16')")
        ' Paso 9 means finished. Total starts at −1, so a listing that never happened fails the
        ' count assertion.
        Dim Paso = 0, Listados As New List(Of String), Total = -1, Falla As Exception = Nothing, Fin = Date.Now.AddSeconds(20)
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       Dim Catálogo = Application.OpenForms.OfType(Of ZenriTor.Core.Forms.Templates.CatalogForm).FirstOrDefault(Function(f) f.ClaveAutorizada = "SATBAN")
                                       Dim Búsqueda = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Especiales.Búsquedas).FirstOrDefault()
                                       ' Past the deadline, closes the search window before the
                                       ' catalog so that neither stays open.
                                       If Paso < 9 AndAlso Date.Now > Fin Then Falla = New TimeoutException("SATBAN: no pasó del paso " & Paso) : Paso = 9 : Búsqueda?.Close() : Catálogo?.Close() : Exit Sub
                                       Try
                                           Select Case Paso
                                               Case 0
                                                   If Catálogo Is Nothing OrElse Not Catálogo.Visible OrElse Not Control(Catálogo, "ctrCódigo").Enabled Then Exit Sub
                                                   ' Advances Paso before queueing the click, so later
                                                   ' ticks do not clear the code and open a second
                                                   ' search.
                                                   Paso = 1
                                                   Control(Catálogo, "ctrCódigo").Text = ""
                                                   ' Después del Tick: la búsqueda es modal y Mono no repite un Tick que no ha terminado.
                                                   Catálogo.BeginInvoke(Sub() Control(Catálogo, "ctrCódigo").PerformButtonCustomClick())
                                               Case 1
                                                   If Búsqueda Is Nothing OrElse Not Búsqueda.Visible OrElse Not Control(Búsqueda, "ctrFiltroBúsqueda").Enabled Then Exit Sub
                                                   Paso = 2
                                                   Control(Búsqueda, "ctrFiltroBúsqueda").Focus()
                                                   ' Enter en el filtro vacío: la ventana ve la tecla antes que el control (KeyPreview).
                                                   GetType(Form).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Búsqueda, {New KeyPressEventArgs(ChrW(Keys.Return))})
                                               Case 2
                                                   Dim Listado As Object = Control(Búsqueda, "ctrListado")
                                                   ' Waits until the list has rows. Each row is
                                                   ' recorded as "code|name" from its first two cells.
                                                   If Listado.Nodes.Count = 0 Then Exit Sub
                                                   For Each Nodo In Listado.Nodes
                                                       Listados.Add(Nodo.Cells(0).Text & "|" & Nodo.Cells(1).Text)
                                                   Next
                                                   ' TotalRegistros is the pager's total row count,
                                                   ' which is compared below with COUNT(*) of the whole
                                                   ' table.
                                                   Total = Control(Búsqueda, "ctrPaginationControl").TotalRegistros
                                                   Paso = 3
                                                   Control(Búsqueda, "ctrFiltroBúsqueda").Focus()
                                                   Control(Búsqueda, "ctrCancelar").PerformClick()
                                               Case 3
                                                   ' Cancelar: BuscarRegistro no devuelve nada y el catálogo sigue abierto.
                                                   If Búsqueda IsNot Nothing Then Exit Sub
                                                   Paso = 9
                                                   Catálogo.Close()
                                           End Select
                                       Catch ex As Exception
                                           Falla = ex
                                           Paso = 9
                                           Búsqueda?.Close()
                                           Catálogo?.Close()
                                       End Try
                                   End Sub
            Reloj.Start()
            ' No polling loop follows: the timer is disposed as soon as this call returns, so
            ' every step above must run while the call is still in progress.
            Aplicaciones.EjecutaAplicación("SATBAN", "", Nothing, ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.EditarInformación)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        ' COUNT(*) comes back as Long, and CInt converts it to match the Integer Total.
        Assert.Equal(CInt(CLng(Ejecutar("SELECT COUNT(*) FROM satban"))), Total)
        Assert.Contains("T16L|BANCO LISTADO T16", Listados)
    End Sub

End Class
