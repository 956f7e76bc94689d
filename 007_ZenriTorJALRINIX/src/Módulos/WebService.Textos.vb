Namespace Módulos
    ' Restaurantes (007): nombres que WebService y RestauranteServidor leen sin definir (valores de sus nombres y usos).
    ' Las claves son las de la petición JSON del cliente; las piezas WHERE usan las columnas de sql/01-esquema.sql.
    Partial Public Module WebService

        ''' <summary>Ruta "Modulo/Clase/.../Funcion" de cada instrucción que RestauranteServidor.AnalizadorDePeticiones atiende.</summary>
        Public NotInheritable Class NombresPersonalizados
            ''' <summary>
            ''' The identifier carries an accent but the value does not, so the route key compared
            ''' against it is the plain text Modulo; changing either spelling changes what a client
            ''' has to send.
            ''' </summary>
            Public Const Módulo As String = "Modulo"
            ''' <summary>
            ''' A full route of three segments joined by slashes; a request matches it only with
            ''' this exact case and spelling.
            ''' </summary>
            Public Const GuardarComanda As String = "Restaurantes/Comanda/Guardar"
            ''' <summary>
            ''' The trailing slash makes this a prefix rather than a route. Every Generales route
            ''' below starts with it: Generales/Impuestos/Registro begins with Generales/, while a
            ''' text such as GeneralesX/Registro does not.
            ''' </summary>
            Public Const Generales As String = "Generales/"
            ''' <summary>
            ''' Routes ending in Registro, Coleccion and ColeccionFFRecord share one Modulo/Clase
            ''' stem and differ only in the last segment, so the three routes of one class must keep
            ''' the same stem text.
            ''' </summary>
            Public Const GeneralesEmpresaRegistro As String = "Generales/Empresa/Registro"
            Public Const GeneralesImpuestosRegistro As String = "Generales/Impuestos/Registro"
            Public Const GeneralesImpuestosColeccion As String = "Generales/Impuestos/Coleccion"
            Public Const GeneralesSucursalesRegistro As String = "Generales/Sucursales/Registro"
            Public Const GeneralesSucursalesColeccion As String = "Generales/Sucursales/Coleccion"
            ''' <summary>
            ''' ColeccionFFRecord is a route of its own. Because Coleccion is a prefix of
            ''' ColeccionFFRecord, a StartsWith test on the shorter route would also match the
            ''' longer one, so these routes are told apart only by their whole text.
            ''' </summary>
            Public Const GeneralesSucursalesColeccionFFRecord As String = "Generales/Sucursales/ColeccionFFRecord"
            ''' <summary>
            ''' A prefix only; no full Informes route is defined among these constants.
            ''' </summary>
            Public Const Informes As String = "Informes/"
            Public Const Inventarios As String = "Inventarios/"
            Public Const InventariosClasificacionesRegistro As String = "Inventarios/Clasificaciones/Registro"
            Public Const InventariosClasificacionesColeccion As String = "Inventarios/Clasificaciones/Coleccion"
            Public Const InventariosClasificacionesColeccionFFRecord As String = "Inventarios/Clasificaciones/ColeccionFFRecord"
            ''' <summary>
            ''' The segment Artículos keeps its accented í, while Coleccion and Modulo are
            ''' unaccented. An ordinal comparison treats Articulos and Artículos as different
            ''' routes.
            ''' </summary>
            Public Const InventariosArtículosRegistro As String = "Inventarios/Artículos/Registro"
            Public Const InventariosArtículosColeccion As String = "Inventarios/Artículos/Coleccion"
            Public Const InventariosArtículosColeccionFFRecord As String = "Inventarios/Artículos/ColeccionFFRecord"
            Public Const InventariosSeriesRegistro As String = "Inventarios/Series/Registro"
            Public Const InventariosSeriesColeccion As String = "Inventarios/Series/Coleccion"
            Public Const InventariosSeriesColeccionFFRecord As String = "Inventarios/Series/ColeccionFFRecord"
            Public Const Compras As String = "Compras/"
            Public Const ComprasProveedoresRegistro As String = "Compras/Proveedores/Registro"
            Public Const ComprasProveedoresColeccion As String = "Compras/Proveedores/Coleccion"
            Public Const ComprasProveedoresColeccionFFRecord As String = "Compras/Proveedores/ColeccionFFRecord"
            Public Const Ventas As String = "Ventas/"
            Public Const VentasClientesRegistro As String = "Ventas/Clientes/Registro"
            Public Const VentasClientesColeccion As String = "Ventas/Clientes/Coleccion"
            Public Const VentasClientesColeccionFFRecord As String = "Ventas/Clientes/ColeccionFFRecord"
            Public Const VentasDocumentosColeccion As String = "Ventas/Documentos/Coleccion"
            Public Const VentasDocumentosColeccionFFRecord As String = "Ventas/Documentos/ColeccionFFRecord"
            ''' <summary>
            ''' A prefix only, like Informes, with no full route here.
            ''' </summary>
            Public Const PuntoDeVenta As String = "PuntoDeVenta/"
        End Class

        ''' <summary>Claves de los valores que el cliente manda en Parametros.</summary>
        Private NotInheritable Class ParámetrosGlobales
            ''' <summary>
            ''' This class is Private to the WebService module, so these keys can be named only from
            ''' code inside that module.
            ''' </summary>
            Public Const Sucursal As String = "Sucursal"
            Public Const Cliente As String = "Cliente"
            Public Const Impuesto As String = "Impuesto"
            Public Const Nivel As String = "Nivel"
            ''' <summary>
            ''' This has the same text as the last route segment Registro, but it names a key inside
            ''' Parametros, not a part of a route.
            ''' </summary>
            Public Const Registro As String = "Registro"
            Public Const Renglones As String = "Renglones"
            ''' <summary>
            ''' The plural Series is distinct from the singular Serie further down, and each key
            ''' must be sent exactly as written.
            ''' </summary>
            Public Const Series As String = "Series"
            Public Const SubTotal As String = "SubTotal"
        End Class

        ''' <summary>
        ''' These are field names looked up inside the request lines. Like ParámetrosGlobales, the
        ''' class is private to the module.
        ''' </summary>
        Private NotInheritable Class CamposClave
            ''' <summary>
            ''' The text is accented, like the Artículos route segment, but has no plural s.
            ''' </summary>
            Public Const Artículo As String = "Artículo"
            Public Const Renglón As String = "Renglón"
        End Class

        ''' <summary>
        ''' The field name keeps its accented ó, so a client sending Codigo would not match an
        ''' ordinal lookup.
        ''' </summary>
        Private Const CampoCódigo As String = "Código"
        Private Const CampoCantidad As String = "Cantidad"
        Private Const CampoUnidad As String = "Unidad"
        Private Const CampoDescripción As String = "Descripción"
        Private Const CampoPrecio As String = "Precio"
        Private Const CampoDescuento As String = "Descuento"
        ''' <summary>
        ''' Singular, as opposed to the Series key above.
        ''' </summary>
        Private Const Serie As String = "Serie"
        ''' <summary>Tipo de movimiento de punto de venta (pvtacfgmov) por su código.</summary>
        Private Const WhereCodigo As String = "pvcm_cod="
        ''' <summary>Tipo de movimiento de ventas (vencfgmov) por su código.</summary>
        Private Const WhereCódigoIgualA As String = "vcm_cod="
        ''' <summary>Artículo por su código; el valor y la comilla de cierre los pone quien llama.</summary>
        Private Const WhereCódigoArtículo As String = "iart_cod='"
        ''' <summary>
        ''' The text is upper-case. If the caller places it after WhereCódigoArtículo and adds the
        ''' closing quote, the piece reads iart_cod='PAGOPREVENTA'.
        ''' </summary>
        Private Const ArtículoEspecialPagoPreventa As String = "PAGOPREVENTA"
        ' Nombres que no dicen nada: devuelven su propio nombre.
        Private Const Cadena24 As String = "Cadena24"
        ''' <summary>
        ''' The value equals the identifier, so renaming the constant alone still leaves the text
        ''' Cadena35.
        ''' </summary>
        Private Const Cadena35 As String = "Cadena35"
        ''' <summary>
        ''' This differs from Cadena35 only in its number, so the two are distinct texts.
        ''' </summary>
        Private Const Cadena36 As String = "Cadena36"

    End Module
End Namespace
