Imports System.Web.Script.Serialization
Imports System.Web.Script.Services
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports WebService = ZenriTor.JALRINIX.Módulos.WebService

Namespace Controles
Partial Public Class RestauranteServidor
    ''' <summary>
    ''' Turns one JSON request from a socket client into one JSON reply. Ejecutar checks the user,
    ''' builds an instruction path from the request and either answers itself, saves an order
    ''' through GuardarComanda, or hands the work to a WebService getter. Each reply is a
    ''' WebService.ReturnClass serialized with Serializar.
    ''' </summary>
    Public Class AnalizadorDePeticiones
        ''' <summary>
        ''' Either throws or returns True; it never returns False. A missing header, user or
        ''' password throws the "Usuario Inválido" exception before the database is queried. Datos
        ''' is ByRef so the caller receives the seller's data that ServidorSeguridad.ValidarUsuario
        ''' fills in.
        ''' </summary>
        Private Function ValidarUsuario(ByVal Servidor As ServidorSeguridad, Optional ByRef Datos As ServidorSeguridad.ReturnDatos = Nothing) As Boolean
            If Servidor Is Nothing OrElse String.IsNullOrEmpty(Servidor.Usuario) OrElse String.IsNullOrEmpty(Servidor.Password) Then
                Throw New Exception("Usuario Inválido", New Exception("Es necesario enviar el usuario, la contraseña y el tipo de acceso"))
            End If

            ' The instance check decides validity; Datos is only populated when exactly one
            ' matching seller row is found.
            If Not Servidor.ValidarUsuario(Servidor.Usuario, Servidor.Password, Servidor.TipoAcceso, Datos) Then
                Throw New Exception("Usuario Inválido", New Exception("El usuario no existe o la contraseña es incorrecta"))
            End If

            Return True
        End Function

        ''' <summary>
        ''' Takes the raw text received from the socket. Configuración is passed through to
        ''' GuardarComanda and may be Nothing. It returns a serialized ReturnClass on every path
        ''' that reaches a Return, including every failure, so the socket client always gets JSON
        ''' back.
        ''' </summary>
        <ScriptMethod(ResponseFormat:=ResponseFormat.Json)>
        Public Function Ejecutar(JSon As String, Optional Configuración As Restaurantes.Configuración.Parámetros.Registro = Nothing) As String
            ' Shared by all the error and short-circuit paths below; only Estatus, ErrorMessage
            ' and Respuesta are set on it.
            Dim ReturnClass As New WebService.ReturnClass

            Dim Serializador = New JavaScriptSerializer()
            Dim Serializado As JsonClass

            Try
                ' Malformed JSON or a type mismatch with JsonClass throws here; the serializer's
                ' message is sent back as ErrorMessage instead of reaching the socket handler.
                Serializado = Serializador.Deserialize(Of JsonClass)(JSon)
            Catch ex As Exception
                ReturnClass.Estatus = False
                ReturnClass.ErrorMessage = ex.Message
                Return ReturnClass.Serializar
            End Try

            ' Cabecera carries the credentials and Instrucciones the routing. Without either, the
            ' request cannot be authenticated or dispatched, so it is refused before any database
            ' access.
            If Serializado Is Nothing OrElse Serializado.Cabecera Is Nothing OrElse Serializado.Instrucciones Is Nothing Then
                ReturnClass.Estatus = False
                ReturnClass.ErrorMessage = "No se puede enviar petición sin cabecera e instrucciones"
                Return ReturnClass.Serializar
            End If

            ' Created up front so that ValidarUsuario fills this instance. It is the object later
            ' returned for the Módulo instruction.
            Dim ServidorSeguridadReturnDatos As New ServidorSeguridad.ReturnDatos
            Try
                ' Because the helper throws instead of returning False, a bad login reaches the
                ' client through the Catch below. The message set in ValidarUsuario or the
                ' database error becomes ErrorMessage.
                If Not ValidarUsuario(Serializado.Cabecera, ServidorSeguridadReturnDatos) Then
                    ReturnClass.Estatus = False
                    ReturnClass.ErrorMessage = "El usuario no existe o la contraseña es incorrecta"
                    Return ReturnClass.Serializar
                End If
            Catch ex As Exception
                ReturnClass.Estatus = False
                ReturnClass.ErrorMessage = ex.Message
                Return ReturnClass.Serializar
            End Try

            ' The instruction path joins the non-empty parts with "/", and only Funcion gets no
            ' trailing slash. For example, Modulo "A", Clase "B", empty subclasses and Funcion "C"
            ' give "A/B/C". A JSON field that is absent deserializes to Nothing, and VB compares
            ' Nothing equal to "", so absent parts are skipped just like empty ones.
            Dim Instruccion As String = ""
            If Serializado.Instrucciones.Modulo <> "" Then
                Instruccion &= Serializado.Instrucciones.Modulo & "/"
            End If

            If Serializado.Instrucciones.Clase <> "" Then
                Instruccion &= Serializado.Instrucciones.Clase & "/"
            End If

            If Serializado.Instrucciones.SubClase1 <> "" Then
                Instruccion &= Serializado.Instrucciones.SubClase1 & "/"
            End If

            If Serializado.Instrucciones.SubClase2 <> "" Then
                Instruccion &= Serializado.Instrucciones.SubClase2 & "/"
            End If

            If Serializado.Instrucciones.SubClase3 <> "" Then
                Instruccion &= Serializado.Instrucciones.SubClase3 & "/"
            End If

            If Serializado.Instrucciones.Funcion <> "" Then
                Instruccion &= Serializado.Instrucciones.Funcion
            End If

            ' Select Case True runs the first Case whose prefix matches, so the order of these
            ' prefixes decides routing whenever one constant is a prefix of another. Inside each
            ' module the full path must equal a constant exactly.
            Select Case True
                ' For this prefix the reply's Respuesta is the seller data as its own JSON string,
                ' nested inside the outer JSON. In effect it is a login check that returns who the
                ' user is.
                Case Instruccion.StartsWith(WebService.NombresPersonalizados.Módulo)
                    ReturnClass.Estatus = True
                    ReturnClass.Respuesta = ServidorSeguridadReturnDatos.Serializar
                    Return ReturnClass.Serializar
                ' GuardarComanda reads only the free-form Parametros dictionary, not NPParametros.
                Case Instruccion.StartsWith(WebService.NombresPersonalizados.GuardarComanda)
                    Return GuardarComanda(Configuración, Serializado.Parametros)
                Case Instruccion.StartsWith(WebService.NombresPersonalizados.Generales)
                    Select Case Instruccion
                        Case WebService.NombresPersonalizados.GeneralesEmpresaRegistro
                            ' The getters receive the typed query parameters (NPParametros) and
                            ' the free-form dictionary, and they produce the serialized reply
                            ' themselves.
                            Return WebService.GetGeneralesEmpresaRegistro(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.GeneralesImpuestosRegistro
                            Return WebService.GetGeneralesImpuestosRegistro(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.GeneralesImpuestosColeccion
                            Return WebService.GetGeneralesImpuestosColección(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.GeneralesSucursalesRegistro
                            Return WebService.GetGeneralesSucursalesRegistro(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.GeneralesSucursalesColeccion
                            Return WebService.GetGeneralesSucursalesColección(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.GeneralesSucursalesColeccionFFRecord
                            Return WebService.GetGeneralesSucursalesColecciónForFindRecord(Serializado.NPParametros, Serializado.Parametros)
                        Case Else
                            ReturnClass.Estatus = False
                            ReturnClass.ErrorMessage = "La instrucción no existe"
                            Return ReturnClass.Serializar
                    End Select
                Case Instruccion.StartsWith(WebService.NombresPersonalizados.Informes)
                Case Instruccion.StartsWith(WebService.NombresPersonalizados.Inventarios)
                    Select Case Instruccion
                        Case WebService.NombresPersonalizados.InventariosClasificacionesRegistro
                            Return WebService.GetInventariosClasificacionesRegistro(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.InventariosClasificacionesColeccion
                            Return WebService.GetInventariosClasificacionesColección(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.InventariosClasificacionesColeccionFFRecord
                            Return WebService.GetInventariosClasificacionesColecciónForFindRecord(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.InventariosArtículosRegistro
                            Return WebService.GetInventariosArtículosRegistro(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.InventariosArtículosColeccion
                            Return WebService.GetInventariosArtículosColección(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.InventariosArtículosColeccionFFRecord
                            Return WebService.GetInventariosArtículosColecciónForFindRecord(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.InventariosSeriesRegistro
                            Return WebService.GetInventariosSeriesRegistro(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.InventariosSeriesColeccion
                            Return WebService.GetInventariosSeriesColección(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.InventariosSeriesColeccionFFRecord
                            Return WebService.GetInventariosSeriesColecciónForFindRecord(Serializado.NPParametros, Serializado.Parametros)
                        Case Else
                            ReturnClass.Estatus = False
                            ReturnClass.ErrorMessage = "La instrucción no existe"
                            Return ReturnClass.Serializar
                    End Select
                Case Instruccion.StartsWith(WebService.NombresPersonalizados.Compras)
                    Select Case Instruccion
                        Case WebService.NombresPersonalizados.ComprasProveedoresRegistro
                            Return WebService.GetComprasProveedoresRegistro(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.ComprasProveedoresColeccion
                            Return WebService.GetComprasProveedoresColección(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.ComprasProveedoresColeccionFFRecord
                            Return WebService.GetComprasProveedoresColecciónForFindRecord(Serializado.NPParametros, Serializado.Parametros)
                        Case Else
                            ReturnClass.Estatus = False
                            ReturnClass.ErrorMessage = "La instrucción no existe"
                            Return ReturnClass.Serializar
                    End Select
                Case Instruccion.StartsWith(WebService.NombresPersonalizados.Ventas)
                    Select Case Instruccion
                        Case WebService.NombresPersonalizados.VentasClientesRegistro
                            Return WebService.GetVentasClientesRegistro(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.VentasClientesColeccion
                            Return WebService.GetVentasClientesColección(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.VentasClientesColeccionFFRecord
                            Return WebService.GetVentasClientesColecciónForFindRecord(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.VentasDocumentosColeccion
                            Return WebService.GetVentasDocumentosColección(Serializado.NPParametros, Serializado.Parametros)
                        Case WebService.NombresPersonalizados.VentasDocumentosColeccionFFRecord
                            Return WebService.GetVentasDocumentosColecciónForFindRecord(Serializado.NPParametros, Serializado.Parametros)
                        Case Else
                            ReturnClass.Estatus = False
                            ReturnClass.ErrorMessage = "La instrucción no existe"
                            Return ReturnClass.Serializar
                    End Select
                ' Instructions under this prefix get the same "does not exist" reply as an unknown
                ' instruction.
                Case Instruccion.StartsWith(WebService.NombresPersonalizados.PuntoDeVenta)
                    ReturnClass.Estatus = False
                    ReturnClass.ErrorMessage = "La instrucción no existe"
                    Return ReturnClass.Serializar
                Case Else
                    ReturnClass.Estatus = False
                    ReturnClass.ErrorMessage = "La instrucción no existe"
                    Return ReturnClass.Serializar
            End Select

            ' Reached only when a matched branch has no Return of its own, which is the Informes
            ' prefix. The ReturnClass then goes out with whatever default values it holds.
            Return ReturnClass.Serializar
        End Function

        ''' <summary>
        ''' Builds a failure reply in the same JSON shape as Ejecutar, so callers can report a bad
        ''' route without a separate format.
        ''' </summary>
        Public Function GetErrorNotFound() As String
            Dim ReturnClass As New WebService.ReturnClass

            ReturnClass.Estatus = False
            ReturnClass.ErrorMessage = "URL Inválida"

            Return ReturnClass.Serializar
        End Function

        ''' <summary>
        ''' Deserialized straight from the request's Cabecera, and also does the credential lookup.
        ''' TipoAcceso defaults to Vendedores, so a header that omits it is validated as a seller.
        ''' </summary>
        Public Class ServidorSeguridad
            Public Property Usuario As String = ""
            Public Property Password As String = ""

            Public Enum TipoAccesoEnum
                General
                Vendedores
            End Enum

            Public Property TipoAcceso As TipoAccesoEnum = TipoAccesoEnum.Vendedores

            ''' <summary>
            ''' Only the Vendedores access type is looked up. Any other value leaves IsValid False.
            ''' The password is encrypted with CifrarAscii and the global CadenaDeSeguridad before
            ''' it is compared with the stored vven_app_pas value, so the comparison is between
            ''' encrypted forms.
            ''' </summary>
            Public Function ValidarUsuario(Usuario As String, Contraseña As String, TipoAcceso As TipoAccesoEnum, Optional ByRef Datos As ReturnDatos = Nothing) As Boolean
                Dim IsValid = False

                Try
                    Select Case TipoAcceso
                        Case TipoAccesoEnum.Vendedores
                            Dim ViewClass As New Database.Módulos.Ventas.Vendedores.Registro
                            ' FillRecord must report exactly one record. Zero matches, or
                            ' duplicate rows for the same name and password, both count as
                            ' invalid.
                            If ViewClass.FillRecord(New Parámetros With {.Where = "vven_nom = " & Usuario.ToSqlValue & " AND vven_app_pas = " & Core.Funciones.Seguridad.CifrarAscii(Contraseña, EstructuraGlobal.CadenaDeSeguridad).ToSqlValue}) = 1 Then
                                IsValid = True
                                ' Datos is optional, so the copy is skipped when the caller did
                                ' not pass a holder.
                                If Datos IsNot Nothing Then
                                    With Datos
                                        .Usuario = Usuario
                                        .Nombre = ViewClass.Nombre
                                        .Sucursal = ViewClass.SucursalParaAplicaciones
                                    End With
                                End If
                            End If
                    End Select
                Catch ex As Exception
                    ' Rethrows with the original stack, so database errors reach Ejecutar, which
                    ' reports them as ErrorMessage.
                    Throw
                End Try

                Return IsValid
            End Function

            ''' <summary>
            ''' The data sent back for a successful login. Sucursal comes from the seller's
            ''' SucursalParaAplicaciones, so the client learns which branch to work with.
            ''' </summary>
            Public Class ReturnDatos
                Public Usuario As String = ""
                Public Nombre As String = ""
                Public Sucursal As String = ""

                ''' <summary>
                ''' Serializes the public fields Usuario, Nombre and Sucursal as a JSON object.
                ''' </summary>
                Public Function Serializar() As String
                    Dim Serializador = New JavaScriptSerializer()
                    Return Serializador.Serialize(Me)
                End Function
            End Class

        End Class

        ''' <summary>
        ''' The routing parts of a request. Ejecutar joins the non-empty ones into the
        ''' slash-separated instruction path.
        ''' </summary>
        Public Class JsonClassInstrucciones
            Public Modulo As String
            Public Clase As String
            Public SubClase1 As String
            Public SubClase2 As String
            Public SubClase3 As String
            Public Funcion As String
        End Class

        ''' <summary>
        ''' A plain string-keyed dictionary, so the client can send any parameters. The values are
        ''' whatever JavaScriptSerializer produced for each JSON value, for example arrays for
        ''' lists.
        ''' </summary>
        Public Class JsonClassParametros
            Inherits Dictionary(Of String, Object)

        End Class

        ''' <summary>
        ''' The shape of every incoming request. Field names must match the JSON keys, because
        ''' JavaScriptSerializer maps them by name. Registro is declared but never read in this
        ''' class.
        ''' </summary>
        Public Class JsonClass
            Public Cabecera As ServidorSeguridad
            Public Instrucciones As JsonClassInstrucciones
            Public NPParametros As Parámetros
            Public Registro As Object
            Public Parametros As JsonClassParametros
        End Class

        ''' <summary>
        ''' One line of an order (comanda), holding the quantities and amounts that are written as
        ''' attributes of a Renglón XML node. The constructor's SubTotal argument is stored in
        ''' PrecioTotal.
        ''' </summary>
        Public Class RenglónComandaStruct
            Public Cantidad As Double = 0
            Public Unidad As String = ""
            Public Código As String = ""
            Public Descripción As String = ""
            Public PrecioUnitario As Double = 0
            Public ImpuestoUnitario As Double = 0
            Public PrecioTotal As Double = 0
            Public Descuento As Double = 0
            Public ImpuestoTotal As Double = 0
            Public RetenciónISR As Double = 0
            Public RetenciónIVA As Double = 0
            Public Total As Double = 0

            Public Sub New(Cantidad As Double, Unidad As String, Código As String, Descripción As String, PrecioUnitario As Double, ImpuestoUnitario As Double, SubTotal As Double, Descuento As Double, ImpuestoTotal As Double, RetenciónISR As Double, RetenciónIVA As Double, Total As Double)
                Me.Cantidad = Cantidad
                Me.Unidad = Unidad
                Me.Código = Código
                Me.Descripción = Descripción
                Me.PrecioUnitario = PrecioUnitario
                Me.ImpuestoUnitario = ImpuestoUnitario
                Me.PrecioTotal = SubTotal
                Me.Descuento = Descuento
                Me.ImpuestoTotal = ImpuestoTotal
                Me.RetenciónISR = RetenciónISR
                Me.RetenciónIVA = RetenciónIVA
                Me.Total = Total
            End Sub
        End Class

        ''' <summary>
        ''' Merges a waiter's pending ticket with newly ordered articles. The pending ticket is kept
        ''' per printer and per waiter. The method rebuilds the ticket XML, saves it as the
        ''' temporary ticket, and prints preparation slips on a background thread. Only the articles
        ''' added in this call go on those slips.
        ''' </summary>
        Public Function GuardarComanda(ByVal Configuración As Restaurantes.Configuración.Parámetros.Registro, ByVal JSonParametros As JsonClassParametros)
            Dim ReturnClass As New WebService.ReturnClass

            ' The default printer name comes from the Windows registry. Together with the waiter,
            ' it identifies which temporary ticket is read and overwritten.
            Dim Impresora = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & EstructuraGlobal.DirectorioRegEdit, Restaurantes.VariablesLocales.Root.DefaultPrinter, "")

            Dim Mesero As String = ""

            Dim TipoVenta As Integer
            ' A missing configuration is loaded from the database so that TipoVentaServidor can
            ' supply the default sale type. A sale type stored in an existing ticket overrides it
            ' further down.
            If Configuración Is Nothing Then
                Configuración = New Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
                Configuración.FillRecord()
            End If
            TipoVenta = Configuración.TipoVentaServidor
            Dim ClientePrincipal As String = Comunes.General.ClientePrincipal
            ' Both Mesa and ClientePrincipal are only defaults; the Cliente node of an existing
            ' ticket replaces them.
            Dim Mesa As String = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & EstructuraGlobal.DirectorioRegEdit, Restaurantes.VariablesLocales.Root.TableSelected, "")

            ' Holds a JSON object, kept in the registry, whose keys are article classification
            ' codes. Articles in those classifications get preparation slips.
            Dim PreparaciónSeleccionadas As String = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & EstructuraGlobal.DirectorioRegEdit, Restaurantes.VariablesLocales.Root.PreparaciónSeleccionadas, "")
            Dim Renglones = New List(Of RenglónComandaStruct)

            Dim PVConfiguracion = New PuntoDeVenta.Configuración.Parámetros.Registro
            PVConfiguracion.FillRecord()
            If PVConfiguracion Is Nothing Then
                ReturnClass.Estatus = False
                ReturnClass.ErrorMessage = "Datos insuficientes para generar el informe"
                Return ReturnClass
            End If

            Configuración = New Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
            Configuración.FillRecord()

            If Configuración Is Nothing Then
                ReturnClass.Estatus = False
                ReturnClass.ErrorMessage = "Datos insuficientes para generar el informe"
                Return ReturnClass
            End If

            ' Stays an empty dictionary when the registry value is empty, so ContainsKey finds no
            ' classification and no article gets a slip.
            Dim Categorías As New Dictionary(Of String, String)
            If PreparaciónSeleccionadas <> "" Then
                Categorías = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(PreparaciónSeleccionadas)
            End If

            ' Receives only articles added in this call, never lines from the stored ticket. Each
            ' order is sent to preparation once.
            Dim PreparacionesAEnviar As New List(Of Módulos.Restaurantes.RenglonesPreparación)

            ' The tax collection is indexed by position further down. An article's ImpuestoDeVenta
            ' is used 1-based, so tax 1 maps to element 0.
            Dim ImpuestosGenerales = New Generales.Impuestos.Colección
            ImpuestosGenerales.FillRecords()

            If ImpuestosGenerales Is Nothing Then
                ReturnClass.Estatus = False
                ReturnClass.ErrorMessage = "Datos insuficientes para generar el informe, los impuestos no existen"
                Return ReturnClass
            End If

            Dim Artículos = New List(Of String)
            Dim Cantidades = New List(Of String)

            ' If JSonParametros is Nothing, Mesero stays empty and no articles are added; the
            ' stored ticket is only rewritten.
            If JSonParametros IsNot Nothing Then
                If JSonParametros.ContainsKey(Restaurantes.VariablesLocales.Root.Mesero) Then
                    Mesero = JSonParametros.Item(Restaurantes.VariablesLocales.Root.Mesero)
                End If

                If JSonParametros.ContainsKey(Restaurantes.VariablesLocales.Root.Sucursal) Then
                    ' This writes to the shared global working branch. The value stays in effect
                    ' for later work in the process, not just this request.
                    EstructuraGlobal.SucursalDeTrabajo.Código = JSonParametros.Item(Restaurantes.VariablesLocales.Root.Sucursal)
                End If

                If JSonParametros.ContainsKey(Restaurantes.VariablesLocales.Root.Artículos) Then
                    ' Artículos and the Cantidad list are read as parallel arrays matched by
                    ' position. The Cantidad key is read whenever Artículos exists. If it is
                    ' absent, the dictionary lookup throws here, outside the Try below, so the
                    ' exception leaves the method.
                    For Each Ár As Object In JSonParametros.Item(Restaurantes.VariablesLocales.Root.Artículos)
                        Artículos.Add(Ár)
                    Next
                    For Each Ár As Object In JSonParametros.Item(Ventas.Producto.VariablesLocales.Root.Cantidad)
                        Cantidades.Add(Ár)
                    Next
                End If
            End If

            Try
                ' Reads the ticket saved for this printer and waiter. When none exists, Info stays
                ' empty and the order starts from the newly added articles alone.
                Dim ArchivoTemporal = Módulos.Restaurantes.LeerTicketTemporal(Impresora, Mesero)

                Dim Info = ""
                If ArchivoTemporal IsNot Nothing Then
                    Info = ArchivoTemporal.Información
                End If

                Dim XML = New Core.Funciones.XML

                If Info <> "" Then
                    Try
                        ' Any failure while parsing or converting the stored ticket is caught by
                        ' the empty Catch below. Rows added before the failure are kept, and the
                        ' remaining stored rows are dropped without notice.
                        XML.LeerXML(Info)

                        Dim RaízComanda = XML.FindFirstNodo(Restaurantes.VariablesLocales.Root.Comanda)

                        If RaízComanda IsNot Nothing Then
                            For Each Atributo In RaízComanda.Atributos
                                If Atributo.Nombre = Restaurantes.VariablesLocales.Root.TipoVenta Then
                                    ' The attribute text is converted to the Integer TipoVenta, so
                                    ' the stored ticket keeps the sale type chosen when the ticket
                                    ' was first saved.
                                    TipoVenta = Atributo.Valor.ToString
                                End If
                            Next

                            Dim Cliente = XML.FindFirstNodo(Comunes.VariablesLocales.Root.Cliente, RaízComanda)

                            If Cliente IsNot Nothing Then
                                For Each Atributo In Cliente.Atributos
                                    Select Case True
                                        Case (Atributo.Nombre = Ventas.Cliente.VariablesLocales.Root.Clave)
                                            ClientePrincipal = Atributo.Valor.ToString
                                        Case (Atributo.Nombre = Ventas.Cliente.VariablesLocales.Root.Documento)
                                            ' The table travels in the client's Documento
                                            ' attribute, which is the same place where this method
                                            ' writes it back below.
                                            Mesa = Atributo.Valor.ToString
                                    End Select
                                Next
                            End If

                            Dim Renglones_XML = XML.FindFirstNodo(Comunes.VariablesLocales.Root.Detalle, RaízComanda)
                            If Renglones_XML IsNot Nothing Then
                                ' Each child of the Detalle node is one stored order line.
                                ' Attributes with unknown names are ignored, and missing ones stay
                                ' "".
                                For Each Renglón_XML In Renglones_XML.Nodos
                                    Dim Cantidad As String = ""
                                    Dim Unidad As String = ""
                                    Dim Código As String = ""
                                    Dim Descripción As String = ""
                                    Dim Precio_Unitario As String = ""
                                    Dim Impuesto_Unitario As String = ""
                                    Dim Precio_Total As String = ""
                                    Dim Descuento As String = ""
                                    Dim Impuesto_Total As String = ""
                                    Dim Retención_ISR As String = ""
                                    Dim Retención_IVA As String = ""
                                    Dim Total As String = ""

                                    For Each Atributo In Renglón_XML.Atributos
                                        Select Case True
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.Cantidad)
                                                Cantidad = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.Unidad)
                                                Unidad = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.Código)
                                                Código = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.Descripción)
                                                Descripción = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.Precio)
                                                Precio_Unitario = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.Impuesto)
                                                Impuesto_Unitario = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.PrecioTotal)
                                                Precio_Total = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.Descuento)
                                                Descuento = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.ImpuestoTotal)
                                                Impuesto_Total = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.RetenciónISR)
                                                Retención_ISR = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.RetenciónIVA)
                                                Retención_IVA = Atributo.Valor.ToString
                                            Case (Atributo.Nombre = Comunes.VariablesLocales.Root.Total)
                                                Total = Atributo.Valor.ToString
                                        End Select
                                    Next

                                    ' The String values are converted implicitly to the Double
                                    ' parameters. An empty or non-numeric amount throws at this
                                    ' point, which ends the parsing of the stored ticket through
                                    ' the Catch below.
                                    Renglones.Add(New RenglónComandaStruct(Cantidad, Unidad, Código, Descripción, Precio_Unitario, Impuesto_Unitario, Precio_Total, Descuento, Impuesto_Total, Retención_ISR, Retención_IVA, Total))
                                Next
                            End If
                        End If

                        XML = Nothing
                    Catch ex As Exception

                    End Try
                End If

                ' Indice counts every article, including those not found in the database, so
                ' Cantidades(Indice) stays aligned with the article at the same position.
                Dim Indice = 0
                For Each Artículo In Artículos
                    Dim ArtículoBase As New Inventarios.Artículos.Registro
                    ' At most one record is requested for that code. The equality check right
                    ' after is how a missing article is detected, and such an article is skipped.
                    ArtículoBase.FillRecord(New Core.Database.Parámetros With {.Where = "Artículos.Código = " & Artículo.ToSqlValue}, 1)

                    If ArtículoBase.Código = Artículo Then
                        With ArtículoBase
                            ' Precio here is the tax amount, not a price. For example, a price of
                            ' 100 with a tax Factor of 16 gives Precio = 100 × 0.16 = 16, and the
                            ' line is built as quantity 1, unit price 100, unit tax 16, subtotal
                            ' 100, discount 0, tax total 16, no withholdings, and total 100 × 1.16
                            ' = 116.
                            Dim Precio = CDec(.Precio) * (ImpuestosGenerales(CInt(.ImpuestoDeVenta - 1)).Factor / 100)
                            Renglones.Add(New RenglónComandaStruct(1, .UnidadDeVenta, .Código, .Nombre, .Precio, CDec(.Precio * ImpuestosGenerales(CInt(.ImpuestoDeVenta - 1)).Factor / 100), CDec(.Precio), 0, Precio, 0, 0, CDec(.Precio * (1 + (ImpuestosGenerales(CInt(.ImpuestoDeVenta - 1)).Factor / 100)))))

                            ' A slip line is sent only when the article's classification is one of
                            ' the selected ones. Its Comentario is the client's value at the same
                            ' position in the Cantidad list.
                            If Categorías.ContainsKey(.Clasificación.Código) Then
                                PreparacionesAEnviar.Add(New Módulos.Restaurantes.RenglonesPreparación With {.Cantidad = 1, .Descripción = ArtículoBase.Nombre, .Comentario = Cantidades(Indice), .Clasificación = ArtículoBase.Clasificación.Código})
                            End If
                        End With
                    End If

                    Indice += 1
                Next

                ' Builds a new document with the same layout that the reading code above expects:
                ' Comanda with a TipoVenta attribute, then Cliente with Clave and Documento, then
                ' Detalle with one Renglón per line. The next call can therefore read back what
                ' this one saves.
                XML = New Core.Funciones.XML
                With XML.Nodos
                    Dim Nodo As Core.Funciones.XML.Nodo

                    Nodo = New Core.Funciones.XML.Nodo With {.Nombre = Restaurantes.VariablesLocales.Root.Comanda}
                    ' TipoVenta is either the configured value or the one read from the stored
                    ' ticket.
                    Nodo.Atributos.Add(New Core.Funciones.XML.Atributo With {.Nombre = Restaurantes.VariablesLocales.Root.TipoVenta, .Valor = TipoVenta})
                    .Add(Nodo)

                    Dim Cliente As Core.Funciones.XML.Nodo

                    Cliente = New Core.Funciones.XML.Nodo With {.Nombre = Comunes.VariablesLocales.Root.Cliente}
                    Dim Atributo As Core.Funciones.XML.Atributo

                    Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Ventas.Cliente.VariablesLocales.Root.Clave, .Valor = ClientePrincipal}
                    Cliente.Atributos.Add(Atributo)

                    Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Ventas.Cliente.VariablesLocales.Root.Documento, .Valor = Mesa}
                    Cliente.Atributos.Add(Atributo)

                    Nodo.Nodos.Add(Cliente)

                    Dim Renglones_XML As Core.Funciones.XML.Nodo

                    Renglones_XML = New Core.Funciones.XML.Nodo With {.Nombre = Comunes.VariablesLocales.Root.Detalle}

                    ' Renglones holds the stored lines first, then the new ones, in order. Each
                    ' new article is always added as a separate line of quantity 1, even when the
                    ' same code is already present.
                    For Each Renglón In Renglones
                        Dim Renglón_XML As Core.Funciones.XML.Nodo

                        Renglón_XML = New Core.Funciones.XML.Nodo With {.Nombre = Comunes.VariablesLocales.Root.Renglón}

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.Cantidad, .Valor = Renglón.Cantidad.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.Unidad, .Valor = Renglón.Unidad.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.Código, .Valor = Renglón.Código.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.Descripción, .Valor = Renglón.Descripción.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.Precio, .Valor = Renglón.PrecioUnitario.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.Impuesto, .Valor = Renglón.ImpuestoUnitario.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.PrecioTotal, .Valor = Renglón.PrecioTotal.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.Descuento, .Valor = Renglón.Descuento.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.ImpuestoTotal, .Valor = Renglón.ImpuestoTotal.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.RetenciónISR, .Valor = Renglón.RetenciónISR.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.RetenciónIVA, .Valor = Renglón.RetenciónIVA.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Atributo = New Core.Funciones.XML.Atributo With {.Nombre = Comunes.VariablesLocales.Root.Total, .Valor = Renglón.Total.ToString}
                        Renglón_XML.Atributos.Add(Atributo)

                        Renglones_XML.Nodos.Add(Renglón_XML)
                    Next

                    Nodo.Nodos.Add(Renglones_XML)
                End With

                Try
                    ' The ticket is saved before printing starts. If saving throws, for example
                    ' because another interface holds the file, no slip is printed.
                    Módulos.Restaurantes.GuardarTicketTemporal(Impresora, Mesero, XML)

                    Dim hilo As System.Threading.Thread

                    ' Printing runs on a separate thread, so the reply does not wait for the
                    ' printer. Exceptions raised while printing are not reported to the client.
                    ' The lambda captures the slip list, the categories and the waiter that were
                    ' built above.
                    hilo = New System.Threading.Thread(Sub()
                                                           Módulos.Restaurantes.ImprimeTicketPreparación(Nothing, PreparacionesAEnviar, Configuración.ConfiguraciónPreparación, Categorías, Mesero)
                                                       End Sub)
                    hilo.Start()

                    ReturnClass.Estatus = True
                    ReturnClass.Respuesta = "Ticket guardado correctamente"
                Catch ex As Exception
                    ' Matched by message prefix. A ticket that is in use gets a fixed explanation,
                    ' and every other error is passed on as is. Both cases report through
                    ' Respuesta, not ErrorMessage.
                    If ex.Message.StartsWith(Restaurantes.ExceptionMessages.ArchivoTenporalEnUso) Then
                        ReturnClass.Estatus = False
                        ReturnClass.Respuesta = "El ticket está siendo utilizado por otra interfaz"
                    Else
                        ReturnClass.Estatus = False
                        ReturnClass.Respuesta = ex.Message
                    End If
                End Try
            Catch ex As Exception
                ' This catches failures from reading the stored ticket, loading articles or
                ' building the XML. A bad tax index for an article would also end up here.
                ReturnClass.Estatus = False
                ReturnClass.ErrorMessage = ex.Message
            End Try

            Return ReturnClass.Serializar
        End Function
    End Class

    ''' <summary>
    ''' Loaded by the background worker and passed to every request as Ejecutar's configuration. It
    ''' stays Nothing until that load finishes, in which case GuardarComanda loads its own copy.
    ''' </summary>
    Private WithEvents objRegistro As Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
    ''' <summary>
    ''' Raises MensajeRecibido for each message a client sends. Estatus reports whether it is
    ''' listening. It stays Nothing until Inicializar runs.
    ''' </summary>
    Public WithEvents Servidor As Core.Funciones.Sockets.Servidor = Nothing
    ''' <summary>
    ''' The listening port is read from the registry. A missing value gives 0.
    ''' </summary>
    Private Puerto As Integer = 0

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Starts loading the configuration in the background, then creates the socket server and
    ''' starts it by simulating a click on the toggle button. The start itself happens in
    ''' ctrCambiarEstatus_Click, which reads the port.
    ''' </summary>
    Public Sub Inicializar()
        Dim Argumentos = New Clases.BackgroundWorker.Argumentos
        Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

        ' A load that is already running is not restarted; the new arguments are dropped.
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(Argumentos)
        End If

        ' A new server is created only when none exists or the current one is not listening, so
        ' calling Inicializar twice does not replace a server that is running.
        If Servidor Is Nothing OrElse Not Servidor.Estatus Then
            Servidor = New Core.Funciones.Sockets.Servidor

            ctrNotifyIcon.Visible = True

            ctrComentarios.Text = "Iniciando servidor"
            ' The click handler ignores a disabled button, so the button must be enabled before
            ' PerformClick for the start to happen.
            ctrCambiarEstatus.Enabled = True
            ctrCambiarEstatus.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Runs only while the server is listening. The simulated click then takes the stop branch of
    ''' the toggle.
    ''' </summary>
    Public Sub Detener()
        If Servidor IsNot Nothing AndAlso Servidor.Estatus Then
            ctrNotifyIcon.Visible = False
            ctrCambiarEstatus.PerformClick()
        End If
    End Sub

    Private Sub Servidor_ClientesChanged(Clientes As Hashtable) Handles Servidor.ClientesChanged
    End Sub

    ''' <summary>
    ''' Each message is parsed by a fresh analyzer, so no state carries over between requests.
    ''' Chr(3) is appended to mark the end of the reply, and the client reads up to that character
    ''' to split responses.
    ''' </summary>
    Private Sub Servidor_MensajeRecibido(cliente As System.Net.IPEndPoint, mensaje As String) Handles Servidor.MensajeRecibido
        Dim analizador = New AnalizadorDePeticiones
        Dim result = analizador.Ejecutar(mensaje, objRegistro) & Chr(3)

        Servidor.Enviar(cliente, result)
    End Sub

    ''' <summary>
    ''' Forces the window to stay visible whenever its visibility changes, and refreshes the status
    ''' text.
    ''' </summary>
    Private Sub RestauranteServidor_VisibleChanged(sender As Object, e As EventArgs)
        Me.Visible = True

        ActualizarInfo()
    End Sub

    ''' <summary>
    ''' Sets the title, the button symbol and text, and the status line from Servidor.Estatus.
    ''' Servidor must not be Nothing when this is called. The application version is always appended
    ''' at the end.
    ''' </summary>
    Private Sub ActualizarInfo()
        If Servidor.Estatus Then
            ctrTítulo.Text = "Servidor activo"
            ctrCambiarEstatus.Symbol = ChrW(Core.My.Resources.SymbolDelete)
            ctrCambiarEstatus.Text = "&Apagar"
            ctrComentarios.Text = "IP: " & Servidor.GetLocalIP & " Puerto: " & CStr(Servidor.Puerto)
        Else
            ctrTítulo.Text = "Servidor inactivo"
            ctrCambiarEstatus.Symbol = ChrW(Core.My.Resources.SymbolApply)
            ctrCambiarEstatus.Text = "&Prender"
            ctrComentarios.Text = "Puerto: --"
        End If

        ctrComentarios.Text &= " v." & Core.Aplicación.Version
    End Sub

    ''' <summary>
    ''' Toggles the server. The guard ignores clicks while the button is disabled, which is the case
    ''' while a start or stop is in progress, and it ignores calls from any other sender. The button
    ''' is disabled for the whole operation and enabled again at the end.
    ''' </summary>
    Private Sub ctrCambiarEstatus_Click(sender As Object, e As EventArgs) Handles ctrCambiarEstatus.Click
        If Not CBool(Not sender.Enabled) AndAlso sender Is Me.ctrCambiarEstatus Then
            Me.ctrCambiarEstatus.Enabled = False

            If Servidor.Estatus Then
                Me.ctrCambiarEstatus.Text = "&Apagando."
                Me.ctrCambiarEstatus.Refresh()
                ' Stops listening before the labels are refreshed, so ActualizarInfo sees the
                ' inactive state.
                Servidor.Detener()

                ActualizarInfo()

                Me.ctrNotifyIcon.ShowBalloonTip(0, "Servidor", "El servidor se ha apagado", ToolTipIcon.Info)
            Else
                Me.ctrCambiarEstatus.Text = "&Prendiendo."
                ' The port is read again on every start, so a port changed in the registry takes
                ' effect without restarting the program.
                Puerto = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & EstructuraGlobal.DirectorioRegEdit, Restaurantes.VariablesLocales.Root.Port, 0)
                If Servidor.Iniciar(Puerto) Then
                    ActualizarInfo()
                    Me.ctrNotifyIcon.ShowBalloonTip(0, "Servidor", "El servidor está a la escucha de los dispositivos", ToolTipIcon.Info)

                Else
                    ' When the start fails, the status line and a balloon show the port that was
                    ' tried. The window is not switched to the active layout.
                    Me.ctrComentarios.Text = "Puerto: " & Servidor.Puerto
                    Me.ctrNotifyIcon.ShowBalloonTip(0, "Servidor", "Puerto: " & Servidor.Puerto, ToolTipIcon.Error)
                End If
            End If

            Me.ctrCambiarEstatus.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It loads the restaurant configuration into objRegistro and reads
    ''' the port. Any exception is stored in the arguments returned as e.Result rather than thrown,
    ''' so a failed load does not stop the form.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    objRegistro = New Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
                    objRegistro.FillRecord()

                    Puerto = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & EstructuraGlobal.DirectorioRegEdit, Restaurantes.VariablesLocales.Root.Port, 0)
            End Select

            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos
        Catch ex As Exception
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is done on completion, so a load error that DoWork stored in the result is not shown
    ''' anywhere.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
    End Sub
End Class
End Namespace
