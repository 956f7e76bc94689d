' Stand-in for the PAC (proveedor autorizado de certificación) whose SOAP services 004_DLLZaltafen
' calls: stamp (timbrado), cancel (cancelacion), registration (registrar) and utilities. The real
' servers can't be had here; this one does the same work on this machine:
' - stamp, sign_stamp, quick_stamp: takes a sealed CFDI (base64), checks that it is well-formed XML
'   (cfdi:Comprobante) and sealed (Sello made with the key of its Certificado, RSA-SHA256), adds a
'   TimbreFiscalDigital 1.1 with a new UUID, the date and its own SelloSAT, keeps it and answers it.
'   A CFDI already stamped (same Sello, or carrying a timbre) is answered with incidence 307 and
'   the earlier stamp. stamped answers the earlier stamp of a CFDI; query_pending the kept one.
' - cancel, sign_cancel: cancels the kept CFDIs of the issuer (201), answers 205 for a UUID it never
'   stamped, 203 for another issuer's, 202 for one already cancelled; cancel also checks that the
'   certificate and the key sent belong together and to the RFC. get_sat_status answers Vigente,
'   Cancelado or No Encontrado from what it keeps; get_receipt and query_pending_cancellation too;
'   so does the SAT's own status query (ConsultaCFDIService, operation Consulta, no account).
' - registration: add, edit, assign, switch and get keep the issuers in emisores.txt.
' - utilities: datetime, get_xml, report_uuid, report_total, report_credit from what it keeps.
' Start: mono PacServer.exe [puerto] [carpeta]   (defaults 8081 and "almacen" beside the exe).
' It listens on http://127.0.0.1:<puerto>/ and answers any path; the operation is read from the
' SOAP body. Accounts: any non-empty user name and password is accepted (the real accounts can't be
' had); an empty one is refused.
Imports System.Threading

Public Module Programa

    Const NsSoap As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Const NsVistas As String = "apps.services.soap.core.views"
    Const NsTfd As String = "http://www.sat.gob.mx/TimbreFiscalDigital"
    Const NsXsi As String = "http://www.w3.org/2001/XMLSchema-instance"
    Const RfcPac As String = "PAC010101AA1"
    Const NoCertificadoPac As String = "00001000000000000001"
    Const TimbradoCorrecto As String = "Comprobante timbrado satisfactoriamente"

    Private Carpeta As String
    Private ReadOnly Candado As New Object
    ''' <summary>
    ''' The PAC key is a new random 2048-bit RSA key created at each start and never saved. So in
    ''' this stub the SelloSAT of a TimbreFiscalDigital can't be verified with any published SAT
    ''' certificate, unlike a real stamp. Seals from one run also match no key of a later run, and
    ''' NoCertificadoPac names no real certificate.
    ''' </summary>
    Private ReadOnly LlavePac As New RSACryptoServiceProvider(2048)

    Sub Main(ByVal args() As String)
        Dim puerto As Integer = If(args.Length > 0, CInt(args(0)), 8081)
        Carpeta = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "almacen"))
        Directory.CreateDirectory(Path.Combine(Carpeta, "cfdi"))
        Dim servidor As New HttpListener
        servidor.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        servidor.Start()
        Console.WriteLine("PacServer escuchando en http://127.0.0.1:" & puerto & "/ (almacén " & Carpeta & ")")
        Do
            Dim contexto = servidor.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Atender(contexto))
        Loop
    End Sub

    ''' <summary>Arranca el servidor en otro hilo (para pruebas en el mismo proceso).</summary>
    Public Function Iniciar(ByVal puerto As Integer, ByVal carpetaAlmacén As String) As HttpListener
        Carpeta = carpetaAlmacén
        Directory.CreateDirectory(Path.Combine(Carpeta, "cfdi"))
        Dim servidor As New HttpListener
        servidor.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        servidor.Start()
        Dim hilo As New Thread(Sub()
                                   Try
                                       Do
                                           Dim contexto = servidor.GetContext()
                                           ThreadPool.QueueUserWorkItem(Sub() Atender(contexto))
                                       Loop
                                   Catch ex As Exception
                                   End Try
                               End Sub)
        hilo.IsBackground = True
        hilo.Start()
        Return servidor
    End Function

    Private Sub Atender(ByVal contexto As HttpListenerContext)
        Dim estado As Integer = 200
        Dim respuesta As XElement
        Try
            Dim texto As String
            Using lector As New StreamReader(contexto.Request.InputStream, Encoding.UTF8)
                texto = lector.ReadToEnd()
            End Using
            Dim cuerpo = XDocument.Parse(texto).Root.Element(XName.Get("Body", NsSoap)).Elements().First()
            SyncLock Candado
                respuesta = Despachar(cuerpo)
            End SyncLock
        Catch ex As Exception
            estado = 500
            respuesta = New XElement(XName.Get("Fault", NsSoap), New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message))
        End Try
        Dim sobre As New XElement(XName.Get("Envelope", NsSoap), New XAttribute(XNamespace.Xmlns + "soap", NsSoap),
                                  New XAttribute(XNamespace.Xmlns + "xsi", NsXsi), New XElement(XName.Get("Body", NsSoap), respuesta))
        Dim bytes = New UTF8Encoding(False).GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & sobre.ToString(SaveOptions.DisableFormatting))
        contexto.Response.StatusCode = estado
        contexto.Response.ContentType = "text/xml; charset=utf-8"
        contexto.Response.ContentLength64 = bytes.Length
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.Close()
    End Sub

    Private Function Despachar(ByVal p As XElement) As XElement
        Dim op = p.Name.LocalName
        Dim ns = p.Name.NamespaceName
        Dim salida As XElement
        ' In this stub Consulta, like get_sat_status, answers only from the CFDIs kept in the
        ' local folder. Any CFDI this server never stamped, or whose re differs from the stored
        ' emisor, comes back No Encontrado. The public SAT service answers for CFDIs stamped by
        ' any PAC.
        If op = "Consulta" Then
            ' Servicio de consulta de estatus del SAT (ConsultaCFDIService): público, sin cuenta.
            salida = ConsultaSat(p)
        ElseIf Not Autorizado(p) Then
            salida = If(op.Contains("stamp") OrElse op = "query_pending", AcuseTimbrado(Nothing, Incidencia("300", "Usuario o contraseña no válidos", V(p, "uuid"))),
                           Resultado(("error", "Usuario o contraseña no válidos"), ("message", "Usuario o contraseña no válidos"), ("CodEstatus", "Usuario o contraseña no válidos"), ("success", "false")))
        Else
            Select Case op
                Case "stamp", "sign_stamp", "quick_stamp" : salida = Timbrar(p)
                Case "stamped" : salida = ConsultarTimbrado(p)
                Case "query_pending" : salida = PendienteTimbrado(p)
                Case "cancel", "sign_cancel" : salida = Cancelar(p)
                Case "get_sat_status" : salida = EstadoSat(p)
                Case "get_receipt" : salida = Acuse(p)
                Case "query_pending_cancellation" : salida = PendienteCancelación(p)
                Case "add", "edit", "assign", "switch", "get" : salida = Registrar(p)
                Case "datetime" : salida = Resultado(("datetime", Ahora()))
                Case "get_xml" : salida = ObtenerXml(p)
                Case "report_uuid", "report_total" : salida = Reporte(p)
                Case "report_credit" : salida = ReporteCréditos(p)
                Case Else : Throw New InvalidOperationException("Operación no disponible: " & op)
            End Select
        End If
        salida.Name = XName.Get(op & "Result", ns)
        Return New XElement(XName.Get(op & "Response", ns), salida)
    End Function

    ' ---------- utilidades de XML ----------

    ''' <summary>Texto del primer descendiente con ese nombre local (o "" si no hay).</summary>
    Private Function V(ByVal e As XElement, ByVal nombre As String) As String
        Dim d = e.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = nombre)
        Return If(d Is Nothing, "", d.Value)
    End Function

    Private Function Autorizado(ByVal p As XElement) As Boolean
        Dim usuario = V(p, "username") & V(p, "reseller_username")
        Dim clave = V(p, "password") & V(p, "reseller_password")
        Return usuario <> "" AndAlso clave <> ""
    End Function

    ''' <summary>Elemento de resultado con hijos en el espacio de las vistas del servicio.</summary>
    Private Function Resultado(ParamArray campos() As (String, Object)) As XElement
        Dim r As New XElement("Result")
        For Each c In campos
            r.Add(New XElement(XName.Get(c.Item1, NsVistas), c.Item2))
        Next
        Return r
    End Function

    Private Function Ahora() As String
        Return Date.Now.ToString("yyyy-MM-ddTHH:mm:ss")
    End Function

    ' ---------- almacén ----------

    Private Class Registro
        Public UUID, Emisor, Receptor, Total, Fecha, Sello, SelloSat, Estado, FechaCancelación, Motivo, Acuse As String
    End Class

    Private Function RutaCfdi(ByVal uuid As String, ByVal extensión As String) As String
        Return Path.Combine(Carpeta, "cfdi", uuid.ToUpperInvariant() & extensión)
    End Function

    Private Function Leer(ByVal uuid As String) As Registro
        If uuid = "" OrElse uuid.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse Not File.Exists(RutaCfdi(uuid, ".txt")) Then Return Nothing
        Dim r As New Registro
        For Each línea In File.ReadAllLines(RutaCfdi(uuid, ".txt"))
            Dim i = línea.IndexOf("="c)
            Dim campo = GetType(Registro).GetField(línea.Substring(0, i))
            campo.SetValue(r, Encoding.UTF8.GetString(Convert.FromBase64String(línea.Substring(i + 1))))
        Next
        Return r
    End Function

    Private Sub Guardar(ByVal r As Registro)
        File.WriteAllLines(RutaCfdi(r.UUID, ".txt"), GetType(Registro).GetFields().Select(
                           Function(c) c.Name & "=" & Convert.ToBase64String(Encoding.UTF8.GetBytes(If(CStr(c.GetValue(r)), "")))))
    End Sub

    Private Function Todos() As IEnumerable(Of Registro)
        Return Directory.GetFiles(Path.Combine(Carpeta, "cfdi"), "*.txt").Select(Function(f) Leer(Path.GetFileNameWithoutExtension(f))).ToList()
    End Function

    ' ---------- timbrado ----------

    Private Function Incidencia(ByVal código As String, ByVal mensaje As String, Optional ByVal uuid As String = "", Optional ByVal rfc As String = "") As XElement
        Return New XElement(XName.Get("Incidencia", NsVistas),
                            New XElement(XName.Get("IdIncidencia", NsVistas), Guid.NewGuid().ToString("N")),
                            New XElement(XName.Get("RfcEmisor", NsVistas), rfc),
                            New XElement(XName.Get("Uuid", NsVistas), uuid),
                            New XElement(XName.Get("CodigoError", NsVistas), código),
                            New XElement(XName.Get("WorkProcessId", NsVistas), Guid.NewGuid().ToString()),
                            New XElement(XName.Get("MensajeIncidencia", NsVistas), mensaje),
                            New XElement(XName.Get("NoCertificadoPac", NsVistas), NoCertificadoPac),
                            New XElement(XName.Get("FechaRegistro", NsVistas), Ahora()))
    End Function

    ''' <summary>AcuseRecepcionCFDI: con el registro timbrado y/o una incidencia.</summary>
    Private Function AcuseTimbrado(ByVal r As Registro, ByVal inc As XElement) As XElement
        Dim a = Resultado(("xml", If(r Is Nothing, "", File.ReadAllText(RutaCfdi(r.UUID, ".xml")))),
                          ("UUID", If(r Is Nothing, "", r.UUID)),
                          ("Fecha", If(r Is Nothing, "", r.Fecha)),
                          ("CodEstatus", If(r IsNot Nothing AndAlso inc Is Nothing, TimbradoCorrecto, "")),
                          ("SatSeal", If(r Is Nothing, "", r.SelloSat)),
                          ("NoCertificadoSAT", If(r Is Nothing, "", NoCertificadoPac)))
        a.Add(New XElement(XName.Get("Incidencias", NsVistas), inc))
        Return a
    End Function

    Private Function Timbrar(ByVal p As XElement) As XElement
        Dim doc As XDocument
        Try
            doc = XDocument.Parse(Encoding.UTF8.GetString(Convert.FromBase64String(V(p, "xml"))))
        Catch ex As Exception
            Return AcuseTimbrado(Nothing, Incidencia("301", "XML mal formado: " & ex.Message))
        End Try
        Dim c = doc.Root
        If c.Name.LocalName <> "Comprobante" OrElse Not c.Name.NamespaceName.StartsWith("http://www.sat.gob.mx/cfd/") Then
            Return AcuseTimbrado(Nothing, Incidencia("301", "XML mal formado: no es un cfdi:Comprobante"))
        End If
        Dim emisor = c.Elements().FirstOrDefault(Function(x) x.Name.LocalName = "Emisor")
        Dim receptor = c.Elements().FirstOrDefault(Function(x) x.Name.LocalName = "Receptor")
        Dim rfc = If(emisor Is Nothing, "", CStr(emisor.Attribute("Rfc")))
        Dim sello = If(CStr(c.Attribute("Sello")), "")
        ' Timbre previo: el mismo sello ya timbrado aquí, o un TimbreFiscalDigital en el documento.
        Dim previo = c.Descendants(XName.Get("TimbreFiscalDigital", NsTfd)).FirstOrDefault()
        Dim anterior = If(previo IsNot Nothing, Leer(CStr(previo.Attribute("UUID"))), Todos().FirstOrDefault(Function(x) x.Sello = sello AndAlso sello <> ""))
        If previo IsNot Nothing OrElse anterior IsNot Nothing Then
            Return AcuseTimbrado(anterior, Incidencia("307", "El CFDI contiene un timbre previo", If(anterior Is Nothing, CStr(previo.Attribute("UUID")), anterior.UUID), rfc))
        End If
        ' This stub checks only that Sello, NoCertificado and Certificado are present, plus the
        ' seal check below. The comprobante is not validated against the CFDI schema, its
        ' certificate's validity period or type, or its dates, all of which a real PAC rejects on.
        Dim falla = RevisarSello(c)
        If falla <> "" Then Return AcuseTimbrado(Nothing, Incidencia("302", falla, "", rfc))

        Dim r As New Registro With {.UUID = Guid.NewGuid().ToString().ToUpperInvariant(), .Emisor = rfc, .Fecha = Ahora(), .Sello = sello,
                                    .Receptor = If(receptor Is Nothing, "", CStr(receptor.Attribute("Rfc"))), .Total = If(CStr(c.Attribute("Total")), ""), .Estado = "Vigente"}
        Dim cadena = "||1.1|" & r.UUID & "|" & r.Fecha & "|" & RfcPac & "|" & sello & "|" & NoCertificadoPac & "||"
        r.SelloSat = Convert.ToBase64String(LlavePac.SignData(Encoding.UTF8.GetBytes(cadena), CryptoConfig.MapNameToOID("SHA256")))
        Dim tfd As New XElement(XName.Get("TimbreFiscalDigital", NsTfd), New XAttribute(XNamespace.Xmlns + "tfd", NsTfd),
                                New XAttribute(XName.Get("schemaLocation", NsXsi), NsTfd & " http://www.sat.gob.mx/sitio_internet/cfd/TimbreFiscalDigital/TimbreFiscalDigitalv11.xsd"),
                                New XAttribute("Version", "1.1"), New XAttribute("UUID", r.UUID), New XAttribute("FechaTimbrado", r.Fecha),
                                New XAttribute("RfcProvCertif", RfcPac), New XAttribute("SelloCFD", sello),
                                New XAttribute("NoCertificadoSAT", NoCertificadoPac), New XAttribute("SelloSAT", r.SelloSat))
        Dim complemento = c.Element(c.Name.Namespace + "Complemento")
        If complemento Is Nothing Then
            complemento = New XElement(c.Name.Namespace + "Complemento")
            Dim addenda = c.Element(c.Name.Namespace + "Addenda")
            If addenda Is Nothing Then c.Add(complemento) Else addenda.AddBeforeSelf(complemento)
        End If
        complemento.Add(tfd)
        File.WriteAllText(RutaCfdi(r.UUID, ".xml"), "<?xml version=""1.0"" encoding=""UTF-8""?>" & c.ToString(SaveOptions.DisableFormatting), New UTF8Encoding(False))
        Guardar(r)
        ' Un emisor registrado lleva la cuenta de sus timbres.
        Dim emisores = LeerEmisores()
        If emisores.ContainsKey(rfc) Then
            emisores(rfc)(4) = CStr(CInt(emisores(rfc)(4)) + 1)
            GuardarEmisores(emisores)
        End If
        Return AcuseTimbrado(r, Nothing)
    End Function

    ''' <summary>"" si el comprobante está sellado con la llave de su Certificado (RSA-SHA256, PKCS#1).</summary>
    Private Function RevisarSello(ByVal c As XElement) As String
        Dim sello = If(CStr(c.Attribute("Sello")), ""), certificado = If(CStr(c.Attribute("Certificado")), "")
        If sello = "" OrElse certificado = "" OrElse If(CStr(c.Attribute("NoCertificado")), "") = "" Then Return "Sello mal formado o inválido: faltan Sello, NoCertificado o Certificado"
        Try
            Dim cert As New X509Certificate2(Convert.FromBase64String(certificado))
            Dim clave = CType(cert.PublicKey.Key, RSA).ExportParameters(False)
            Dim firma = Convert.FromBase64String(sello)
            If firma.Length <> clave.Modulus.Length Then Return "Sello mal formado o inválido: longitud distinta a la llave del certificado"
            Dim bloque = APositivo(BigInteger.ModPow(DeBytes(firma), DeBytes(clave.Exponent), DeBytes(clave.Modulus)), clave.Modulus.Length)
            Dim infoSha256 As Byte() = {&H30, &H31, &H30, &HD, &H6, &H9, &H60, &H86, &H48, &H1, &H65, &H3, &H4, &H2, &H1, &H5, &H0, &H4, &H20}
            ' Only the PKCS#1 v1.5 padding and the SHA-256 DigestInfo prefix are checked; the 32
            ' digest bytes after them are never compared with a hash of the comprobante's cadena
            ' original. So a seal made with the certificate's key over any data passes here,
            ' whereas a real PAC rebuilds the cadena original and rejects a seal that doesn't
            ' match it.
            Dim inicio = bloque.Length - 32 - infoSha256.Length
            If bloque(0) <> 0 OrElse bloque(1) <> 1 OrElse bloque(inicio - 1) <> 0 OrElse
               Not bloque.Skip(2).Take(inicio - 3).All(Function(b) b = &HFF) OrElse
               Not bloque.Skip(inicio).Take(infoSha256.Length).SequenceEqual(infoSha256) Then
                Return "Sello mal formado o inválido: no fue hecho con la llave del certificado (RSA-SHA256)"
            End If
        Catch ex As Exception
            Return "Sello mal formado o inválido: " & ex.Message
        End Try
        Return ""
    End Function

    Private Function DeBytes(ByVal granEndian As Byte()) As BigInteger
        Return New BigInteger(granEndian.Reverse().Concat({CByte(0)}).ToArray())
    End Function

    Private Function APositivo(ByVal n As BigInteger, ByVal largo As Integer) As Byte()
        Dim b = n.ToByteArray().Reverse().SkipWhile(Function(x) x = 0).ToArray()
        Return Enumerable.Repeat(CByte(0), largo - b.Length).Concat(b).ToArray()
    End Function

    Private Function ConsultarTimbrado(ByVal p As XElement) As XElement
        Dim sello = ""
        Try
            sello = If(CStr(XDocument.Parse(Encoding.UTF8.GetString(Convert.FromBase64String(V(p, "xml")))).Root.Attribute("Sello")), "")
        Catch ex As Exception
            Return AcuseTimbrado(Nothing, Incidencia("301", "XML mal formado: " & ex.Message))
        End Try
        Dim r = Todos().FirstOrDefault(Function(x) x.Sello = sello AndAlso sello <> "")
        Return If(r Is Nothing, AcuseTimbrado(Nothing, Incidencia("602", "El comprobante no ha sido timbrado")), AcuseTimbrado(r, Nothing))
    End Function

    Private Function PendienteTimbrado(ByVal p As XElement) As XElement
        Dim r = Leer(V(p, "uuid"))
        If r Is Nothing Then Return Resultado(("status", ""), ("uuid", V(p, "uuid")), ("error", "El UUID " & V(p, "uuid") & " no se encuentra en la tabla de pendientes"))
        Return Resultado(("status", "F"), ("xml", File.ReadAllText(RutaCfdi(r.UUID, ".xml"))), ("uuid", r.UUID), ("date", r.Fecha))
    End Function

    ' ---------- cancelación ----------

    Private Function Cancelar(ByVal p As XElement) As XElement
        Dim rfc = V(p, "taxpayer_id")
        If p.Name.LocalName = "cancel" Then
            Dim falla = RevisarCertificadoYLlave(Encoding.UTF8.GetString(Convert.FromBase64String(V(p, "cer"))),
                                                 Encoding.UTF8.GetString(Convert.FromBase64String(V(p, "key"))), V(p, "password"), rfc)
            If falla <> "" Then Return Resultado(("CodEstatus", falla), ("RfcEmisor", rfc), ("Fecha", Ahora()))
        End If
        Dim uuids = p.Descendants().Where(Function(x) x.Name.LocalName = "UUIDS").Elements().ToList()
        If uuids.Count = 0 Then Return Resultado(("CodEstatus", "No se recibió ningún UUID"), ("RfcEmisor", rfc), ("Fecha", Ahora()))
        Dim fecha = Ahora()
        Dim folios As New List(Of XElement)
        For Each u In uuids
            Dim uuid = V(u, "UUID"), motivo = V(u, "Motivo"), sustitución = V(u, "FolioSustitucion")
            Dim r = Leer(uuid)
            Dim estatus As String, cancelación As String = ""
            If r Is Nothing Then
                estatus = "205"     ' UUID no existe
            ElseIf r.Emisor <> rfc Then
                estatus = "203"     ' no corresponde al emisor
            ElseIf r.Estado = "Cancelado" Then
                estatus = "202" : cancelación = "Cancelado sin aceptación"
            ElseIf Not {"01", "02", "03", "04"}.Contains(motivo) OrElse (motivo = "01" AndAlso sustitución = "") Then
                estatus = "Motivo de cancelación no válido: " & motivo
            Else
                ' Here cancellation takes effect at once, with 201 and "Cancelado sin aceptación",
                ' for every motivo and amount. The SAT cancels asynchronously and, for some
                ' comprobantes, only after the receptor accepts, so a real service can answer
                ' pending or acceptance states that this stub never gives.
                estatus = "201" : cancelación = "Cancelado sin aceptación"
                r.Estado = "Cancelado" : r.FechaCancelación = fecha : r.Motivo = motivo
            End If
            folios.Add(New XElement(XName.Get("Folio", NsVistas), New XElement(XName.Get("EstatusUUID", NsVistas), estatus),
                                    New XElement(XName.Get("UUID", NsVistas), uuid), New XElement(XName.Get("EstatusCancelacion", NsVistas), cancelación)))
        Next
        ' The acuse is a plain, unsigned Acuse element built here, unlike the SAT's cancellation
        ' acuse, which carries the SAT's XML signature.
        Dim acuseXml As New XElement("Acuse", New XAttribute("Fecha", fecha), New XAttribute("RfcEmisor", rfc),
                                     folios.Select(Function(f) New XElement("Folios", New XElement("UUID", V(f, "UUID")), New XElement("EstatusUUID", V(f, "EstatusUUID")))))
        For Each f In folios.Where(Function(x) V(x, "EstatusUUID") = "201")
            Dim r = Leer(V(f, "UUID"))
            r.Estado = "Cancelado" : r.FechaCancelación = fecha : r.Acuse = acuseXml.ToString(SaveOptions.DisableFormatting)
            r.Motivo = V(uuids.First(Function(u) V(u, "UUID").ToUpperInvariant() = r.UUID), "Motivo")
            Guardar(r)
        Next
        Dim res = Resultado(("Acuse", acuseXml.ToString(SaveOptions.DisableFormatting)), ("Fecha", fecha), ("RfcEmisor", rfc), ("CodEstatus", ""))
        res.AddFirst(New XElement(XName.Get("Folios", NsVistas), folios))
        Return res
    End Function

    ''' <summary>"" si el certificado (PEM) es del RFC y la llave (PEM, cifrada con la contraseña de la cuenta) es su pareja.</summary>
    Private Function RevisarCertificadoYLlave(ByVal cerPem As String, ByVal keyPem As String, ByVal contraseña As String, ByVal rfc As String) As String
        Dim cert As X509Certificate2
        Try
            cert = New X509Certificate2(Convert.FromBase64String(CuerpoPem(cerPem)))
        Catch ex As Exception
            Return "El certificado no es válido"
        End Try
        If Not cert.Subject.Contains(rfc) OrElse rfc = "" Then Return "El certificado no corresponde al RFC " & rfc
        Dim módulo As Byte()
        Try
            Dim der = Convert.FromBase64String(CuerpoPem(keyPem))
            Dim dek = keyPem.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault(Function(l) l.StartsWith("DEK-Info:"))
            If dek IsNot Nothing Then
                If Not dek.Contains("DES-EDE3-CBC") Then Return "Cifrado de la llave no admitido"
                Dim iv = Enumerable.Range(0, 8).Select(Function(i) Convert.ToByte(dek.Split(","c)(1).Trim().Substring(i * 2, 2), 16)).ToArray()
                Dim md5 = System.Security.Cryptography.MD5.Create(), clave = Encoding.UTF8.GetBytes(contraseña)
                Dim d1 = md5.ComputeHash(clave.Concat(iv).ToArray()), d2 = md5.ComputeHash(d1.Concat(clave).Concat(iv).ToArray())
                Using des As TripleDES = TripleDES.Create()
                    des.Key = d1.Concat(d2).Take(24).ToArray() : des.IV = iv
                    der = des.CreateDecryptor().TransformFinalBlock(der, 0, der.Length)
                End Using
            End If
            ' RSAPrivateKey ::= SEQUENCE { version INTEGER, modulus INTEGER, ... }
            Dim pos = 0
            LeerEncabezado(der, pos)              ' SEQUENCE
            Dim versión = LeerEncabezado(der, pos) ' version
            pos += versión
            Dim largo = LeerEncabezado(der, pos)  ' modulus
            módulo = der.Skip(pos).Take(largo).SkipWhile(Function(b) b = 0).ToArray()
        Catch ex As Exception
            Return "La llave no se pudo abrir con la contraseña de la cuenta"
        End Try
        Dim delCertificado = CType(cert.PublicKey.Key, RSA).ExportParameters(False).Modulus
        If Not módulo.SequenceEqual(delCertificado) Then Return "La llave no corresponde al certificado"
        Return ""
    End Function

    Private Function CuerpoPem(ByVal pem As String) As String
        Return String.Concat(pem.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) Not l.StartsWith("-----") AndAlso Not l.Contains(":")))
    End Function

    ''' <summary>Lee etiqueta y largo DER en pos; deja pos al inicio del contenido y devuelve el largo.</summary>
    Private Function LeerEncabezado(ByVal der As Byte(), ByRef pos As Integer) As Integer
        pos += 1
        Dim largo As Integer = der(pos) : pos += 1
        If largo > &H7F Then
            Dim n = largo And &H7F
            largo = 0
            For i = 1 To n
                largo = largo * 256 + der(pos) : pos += 1
            Next
        End If
        Return largo
    End Function

    Private Function EstadoSat(ByVal p As XElement) As XElement
        Dim r = Leer(V(p, "uuid"))
        If r Is Nothing OrElse r.Emisor <> V(p, "taxpayer_id") Then
            Return Resultado(("sat", {New XElement(XName.Get("CodigoEstatus", NsVistas), "N - 602: Comprobante no encontrado."),
                                      New XElement(XName.Get("Estado", NsVistas), "No Encontrado")}))
        End If
        Dim cancelado = r.Estado = "Cancelado"
        Return Resultado(("sat", {New XElement(XName.Get("CodigoEstatus", NsVistas), "S - Comprobante obtenido satisfactoriamente."),
                                  New XElement(XName.Get("Estado", NsVistas), r.Estado),
                                  New XElement(XName.Get("EsCancelable", NsVistas), If(cancelado, "No cancelable", "Cancelable sin aceptación")),
                                  New XElement(XName.Get("EstatusCancelacion", NsVistas), If(cancelado, "Cancelado sin aceptación", "")),
                                  New XElement(XName.Get("ValidacionEFOS", NsVistas), "200")}))
    End Function

    ''' <summary>
    ''' Consulta del SAT (ConsultaCFDIService.Consulta): expresionImpresa "?re=..&amp;rr=..&amp;tt=..&amp;id=..";
    ''' contesta como get_sat_status, de lo que guarda.
    ''' </summary>
    Private Function ConsultaSat(ByVal p As XElement) As XElement
        Dim campos As New Dictionary(Of String, String)
        For Each par In V(p, "expresionImpresa").TrimStart("?"c).Split("&"c).Select(Function(c) c.Split({"="c}, 2)).Where(Function(c) c.Length = 2)
            campos(par(0).ToLowerInvariant()) = par(1)
        Next
        Dim valor = Function(k As String) If(campos.ContainsKey(k), campos(k), "")
        Dim sat = EstadoSat(New XElement("Consulta", New XElement("uuid", valor("id")), New XElement("taxpayer_id", valor("re"))))
        Return New XElement("Result", sat.Elements().First().Elements())
    End Function

    Private Function Acuse(ByVal p As XElement) As XElement
        Dim r = Leer(V(p, "uuid"))
        If r Is Nothing OrElse r.Emisor <> V(p, "taxpayer_id") Then Return Resultado(("success", "false"), ("uuid", V(p, "uuid")), ("error", "El UUID " & V(p, "uuid") & " no existe para el RFC " & V(p, "taxpayer_id")))
        If V(p, "type") = "C" AndAlso r.Estado <> "Cancelado" Then Return Resultado(("success", "false"), ("uuid", r.UUID), ("error", "El comprobante no está cancelado"))
        Dim recibo = If(V(p, "type") = "C", r.Acuse, New XElement("AcuseRecepcion", New XAttribute("UUID", r.UUID), New XAttribute("Fecha", r.Fecha), New XAttribute("RfcEmisor", r.Emisor)).ToString())
        Return Resultado(("uuid", r.UUID), ("success", "true"), ("receipt", recibo), ("taxpayer_id", r.Emisor), ("date", If(V(p, "type") = "C", r.FechaCancelación, r.Fecha)))
    End Function

    Private Function PendienteCancelación(ByVal p As XElement) As XElement
        Dim r = Leer(V(p, "uuid"))
        If r Is Nothing OrElse r.Estado <> "Cancelado" Then
            Return Resultado(("status", If(r Is Nothing, "", "P")), ("uuid", V(p, "uuid")), ("attempts", "0"), ("error", "El UUID " & V(p, "uuid") & " no tiene una cancelación registrada"))
        End If
        Return Resultado(("status", "C"), ("xml", r.Acuse), ("uuid", r.UUID), ("uuid_status", "201"), ("date", r.FechaCancelación))
    End Function

    ' ---------- registro de emisores ----------

    ''' <summary>RFC → {RFC, tipo, estatus, créditos, timbres}</summary>
    Private Function LeerEmisores() As Dictionary(Of String, String())
        Dim archivo = Path.Combine(Carpeta, "emisores.txt")
        Dim d As New Dictionary(Of String, String())
        If File.Exists(archivo) Then
            For Each l In File.ReadAllLines(archivo).Where(Function(x) x <> "")
                d(l.Split("|"c)(0)) = l.Split("|"c)
            Next
        End If
        Return d
    End Function

    Private Sub GuardarEmisores(ByVal d As Dictionary(Of String, String()))
        File.WriteAllLines(Path.Combine(Carpeta, "emisores.txt"), d.Values.Select(Function(x) String.Join("|", x)))
    End Sub

    Private Function Registrar(ByVal p As XElement) As XElement
        Dim op = p.Name.LocalName, rfc = V(p, "taxpayer_id")
        Dim emisores = LeerEmisores()
        Dim existe = emisores.ContainsKey(rfc)
        Select Case op
            Case "add"
                If rfc = "" Then Return Resultado(("message", "Falta el RFC"), ("success", "false"))
                If existe Then Return Resultado(("message", "El RFC " & rfc & " ya está registrado"), ("success", "false"))
                emisores(rfc) = {rfc, If(V(p, "type_user") = "", "O", V(p, "type_user")), "A", "0", "0"}
                GuardarEmisores(emisores)
                Return Resultado(("message", "El RFC " & rfc & " se registró correctamente"), ("success", "true"))
            Case "get"
                Dim lista = emisores.Values.Where(Function(x) rfc = "" OrElse x(0) = rfc).ToList()
                Dim res = Resultado(("message", If(lista.Count = 0, "El RFC " & rfc & " no está registrado", "")))
                res.Add(New XElement(XName.Get("users", NsVistas), lista.Select(Function(x) New XElement(XName.Get("ResellerUser", NsVistas),
                        New XElement(XName.Get("status", NsVistas), x(2)), New XElement(XName.Get("counter", NsVistas), x(4)),
                        New XElement(XName.Get("taxpayer_id", NsVistas), x(0)), New XElement(XName.Get("credit", NsVistas), x(3))))))
                Return res
        End Select
        If Not existe Then Return Resultado(("message", "El RFC " & rfc & " no está registrado"), ("success", "false"))
        Select Case op
            Case "edit"
                If Not {"A", "S"}.Contains(V(p, "status")) Then Return Resultado(("message", "Estatus no válido: " & V(p, "status")), ("success", "false"))
                emisores(rfc)(2) = V(p, "status")
            Case "switch"
                If Not {"O", "P"}.Contains(V(p, "type_user")) Then Return Resultado(("message", "Tipo de usuario no válido: " & V(p, "type_user")), ("success", "false"))
                emisores(rfc)(1) = V(p, "type_user")
            Case "assign"
                Dim créditos As Integer
                If Not Integer.TryParse(V(p, "credit"), créditos) Then Return Resultado(("message", "Créditos no válidos: " & V(p, "credit")), ("success", "false"))
                emisores(rfc)(3) = CStr(CInt(emisores(rfc)(3)) + créditos)
                File.AppendAllLines(Path.Combine(Carpeta, "creditos.txt"), {rfc & "|" & créditos & "|" & Ahora()})
        End Select
        GuardarEmisores(emisores)
        Return Resultado(("message", "Operación " & op & " realizada para " & rfc), ("success", "true"), ("credit", emisores(rfc)(3)))
    End Function

    ' ---------- utilerías ----------

    Private Function ObtenerXml(ByVal p As XElement) As XElement
        Dim r = Leer(V(p, "uuid"))
        If r Is Nothing OrElse r.Emisor <> V(p, "taxpayer_id") Then Return Resultado(("xml", ""), ("error", "El UUID " & V(p, "uuid") & " no existe para el RFC " & V(p, "taxpayer_id")))
        Return Resultado(("xml", File.ReadAllText(RutaCfdi(r.UUID, ".xml"))))
    End Function

    Private Function Reporte(ByVal p As XElement) As XElement
        Dim rfc = V(p, "taxpayer_id")
        Dim desde = Date.Parse(V(p, "date_from")), hasta = Date.Parse(V(p, "date_to"))
        If hasta.TimeOfDay = TimeSpan.Zero Then hasta = hasta.AddDays(1).AddTicks(-1)
        Dim lista = Todos().Where(Function(r) r.Emisor = rfc AndAlso Date.Parse(r.Fecha) >= desde AndAlso Date.Parse(r.Fecha) <= hasta).OrderBy(Function(r) r.Fecha).ToList()
        If p.Name.LocalName = "report_total" Then
            Dim res = Resultado(("error", ""))
            res.AddFirst(New XElement(XName.Get("result", NsVistas), New XElement(XName.Get("ReportTotal", NsVistas),
                         New XElement(XName.Get("taxpayer_id", NsVistas), rfc), New XElement(XName.Get("total", NsVistas), CStr(lista.Count)))))
            Return res
        End If
        Dim r2 = Resultado(("error", ""))
        r2.AddFirst(New XElement(XName.Get("invoices", NsVistas), lista.Select(Function(r) New XElement(XName.Get("Invoice", NsVistas),
                    New XElement(XName.Get("uuid", NsVistas), r.UUID), New XElement(XName.Get("date", NsVistas), r.Fecha)))))
        Return r2
    End Function

    Private Function ReporteCréditos(ByVal p As XElement) As XElement
        Dim rfc = V(p, "taxpayer_id"), archivo = Path.Combine(Carpeta, "creditos.txt")
        If Not LeerEmisores().ContainsKey(rfc) Then Return Resultado(("error", "El RFC " & rfc & " no está registrado"))
        Dim filas = If(File.Exists(archivo), File.ReadAllLines(archivo), {}).Select(Function(l) l.Split("|"c)).Where(Function(x) x(0) = rfc)
        Dim res = Resultado(("error", ""))
        res.AddFirst(New XElement(XName.Get("result", NsVistas), filas.Select(Function(x) New XElement(XName.Get("Credit", NsVistas),
                     New XElement(XName.Get("credit", NsVistas), x(1)), New XElement(XName.Get("date", NsVistas), x(2))))))
        Return res
    End Function

End Module
