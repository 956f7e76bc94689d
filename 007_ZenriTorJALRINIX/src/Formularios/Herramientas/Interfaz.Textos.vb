Namespace Formularios.Herramientas
''' <summary>
''' Interfaz: names its pieces read (Textos.*, Recursos.Cadenas.*, NumerosDecimales).
''' The workbook layout is the one the import reads: one sheet (Textos.Plantillas.ExportarClasificacionesHoja)
''' whose first row holds the column names below (lower case, as the import compares them); each export query names its
''' columns the same way, so an exported workbook is read back as it is. SQL uses the schema's tables (invclf, invart,
''' invlispre, invkit, invexi, invdoc/invren/invser, vencli, compro; columns the code needs and the schema lacked are added by
''' sql/36-interfaz.sql) and takes every value as a parameter.
''' </summary>
Partial Public Class Interfaz

    ''' <summary>Default of the special-routine columns of customers and suppliers when the sheet lacks them.</summary>
    Private Const NumerosDecimales As String = "2"

    Private NotInheritable Class Textos
        Public Const Vacío As String = ""

        Public NotInheritable Class PrefijosParámetros
            Public Const Codigo As String = "@codigo"
            Public Const Nombre As String = "@nombre"
            Public Const Nivel As String = "@nivel"
            Public Const Filtrado As String = "@filtrado"
            Public Const Artículo As String = "@articulo"
            Public Const ACuentaDe As String = "@acuentade"
            Public Const NombreTercero As String = "@nombretercero"
            Public Const RazónSocial As String = "@razonsocial"
            Public Const Calle As String = "@calle"
            Public Const NumeroExterior As String = "@numeroexterior"
            Public Const NumeroInterior As String = "@numerointerior"
            Public Const Colonia As String = "@colonia"
            Public Const CodigoPostal As String = "@codigopostal"
            Public Const Localidad As String = "@localidad"
            Public Const Municipio As String = "@municipio"
            Public Const Estado As String = "@estado"
            Public Const País As String = "@pais"
            Public Const Teléfonos As String = "@telefonos"
            Public Const CorreoElectrónico As String = "@correoelectronico"
            Public Const Referencia As String = "@referencia"
            Public Const Plazo As String = "@plazo"
            Public Const RegimenFiscal As String = "@regimenfiscal"
            ''' <summary>
            ''' The routine parameters appear in the supplier and customer inserts. Those inserts
            ''' name every column, so these parameters are bound there whether or not the sheet has
            ''' the columns.
            ''' </summary>
            Public Const RutinaEspecial1 As String = "@rutinaespecial1"
            Public Const RutinaEspecial2 As String = "@rutinaespecial2"
        End Class

        ''' <summary>
        ''' Progress texts. Grabando ends in a space so that a record's key can follow it, and the
        ''' other "Grabando ..." texts of the classes below do the same.
        ''' </summary>
        Public NotInheritable Class Productividad
            Public Const ExportandoDatosAExcel As String = "Exportando los datos al libro de Excel..."
            Public Const Grabando As String = "Grabando "
            Public Const ProtegerSQL As String = "..."
            Public Const ProcesoExitoso As String = "El proceso terminó con éxito."
        End Class

        ''' <summary>
        ''' File names of the exported workbooks, one per interface, each with the single sheet
        ''' named below. The supplier workbook is Proveedores.xlsx under the name ExportarCompras.
        ''' </summary>
        Public NotInheritable Class Plantillas
            Public Const AbriendoPorFavorEspera As String = "Abriendo el libro, por favor espere..."
            Public Const ExportarClasificaciones As String = "Clasificaciones.xlsx"
            Public Const ExportarArtículos As String = "Articulos.xlsx"
            Public Const ExportarKits As String = "Kits.xlsx"
            Public Const ExportarPrecios As String = "Precios.xlsx"
            Public Const ExportarNiveles As String = "Niveles.xlsx"
            Public Const ExportarCompras As String = "Proveedores.xlsx"
            Public Const ExportarClientes As String = "Clientes.xlsx"
            ''' <summary>
            ''' Movimientos is split into three workbooks: documents, lines and series. Inventarios
            ''' derives the last two names from this one by its ending, so this text must keep
            ''' "_Documentos." just before its extension.
            ''' </summary>
            Public Const ExportarMovimientos As String = "Movimientos_Documentos.xlsx"
            Public Const ExportarMovimientos_Renglones As String = "Movimientos_Renglones.xlsx"
            Public Const ExportarMovimientos_Series As String = "Movimientos_Series.xlsx"
            ''' <summary>The one sheet every exported workbook has and every import reads.</summary>
            Public Const ExportarClasificacionesHoja As String = "Datos"
        End Class

        ''' <summary>The OLE DB connection to a workbook: provider and Data Source, then the path, then its properties.</summary>
        Public NotInheritable Class ODBC
            ''' <summary>
            ''' The connection string joins three parts around the workbook path: OLEDB, then the
            ''' full path, then OLEDB2. The ACE 12.0 provider is the one that opens .xlsx files.
            ''' </summary>
            Public Const OLEDB As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
            ''' <summary>
            ''' The doubled quotes become literal quotes around the Extended Properties value, which
            ''' is needed because that value holds semicolons of its own. HDR=YES makes the first
            ''' row the column names the import compares. IMEX=1 reads a column that mixes numbers
            ''' and text as text, rather than by the type the provider guesses from its first rows.
            ''' </summary>
            Public Const OLEDB2 As String = ";Extended Properties=""Excel 12.0 Xml;HDR=YES;IMEX=1"";"
            ''' <summary>
            ''' Ends in a colon and a space so that the missing workbook's path can follow it.
            ''' </summary>
            Public Const ArchivoInexistente As String = "No existe el libro: "
        End Class

        Public NotInheritable Class Cotizaciones
            ''' <summary>
            ''' Spaced on both sides so it can stand between a level number and an article code.
            ''' PreciosNivelFin closes the same message.
            ''' </summary>
            Public Const PreciosNivel As String = " del artículo "
            Public Const PreciosNivelFin As String = "..."
        End Class

        ''' <summary>The sheet as the import reads it, and the classification columns.</summary>
        Public NotInheritable Class Clasificaciones
            Public Const NombreHoja As String = Plantillas.ExportarClasificacionesHoja
            ''' <summary>
            ''' SELECT * returns every column the sheet has, whatever its order. With NombreHoja
            ''' "Datos" the text is SELECT * FROM [Datos$]. The trailing $ makes the ACE provider
            ''' read the whole worksheet, and the brackets let a sheet name hold spaces. Because
            ''' NombreHoja comes from Plantillas, the sheet the export writes and the sheet this
            ''' query reads can't drift apart.
            ''' </summary>
            Public Const ConsultarAdvanceIntelligent As String = "SELECT * FROM [" & NombreHoja & "$]"
            ''' <summary>
            ''' Each header equals the alias the matching export query gives its column, here
            ''' iclf_cod AS clasificacion. That keeps an exported sheet's first row exactly these
            ''' names.
            ''' </summary>
            Public Const Clasificación As String = "clasificacion"
            Public Const Nombre As String = "nombre"
            Public Const Nivel As String = "nivel"
            ''' <summary>
            ''' The export writes iclf_fil without IFNULL, so a null filter comes out as an empty
            ''' cell and is read back as empty.
            ''' </summary>
            Public Const Filtrado As String = "filtrado"
            ' Movimientos: the type of the first row of the documents sheet picks the movement type (invcfgmov).
            Public Const TipoDeMovimiento As String = "tipodemovimiento"
            ''' <summary>
            ''' "concepto" is the documents header of idoc_con, exported as '' when null.
            ''' </summary>
            Public Const Concepto As String = "concepto"
            ''' <summary>
            ''' A condition fragment that stops at the equals sign and takes its right-hand side
            ''' after it.
            ''' </summary>
            Public Const ClasificaciónMarca As String = "icm_cod = "
        End Class

        Public NotInheritable Class Artículos
            Public Const Grabando As String = "Grabando el artículo "
            Public Const Código As String = "codigo"
            Public Const Unidad As String = "unidad"
            Public Const Nombre As String = "nombre"
            Public Const Alterno As String = "alterno"
            Public Const CodigoBarras As String = "codigobarras"
            Public Const CantidadMínima As String = "cantidadminima"
            Public Const CantidadMáxima As String = "cantidadmaxima"
            Public Const FactorVenta As String = "factorventa"
            Public Const FactorCompra As String = "factorcompra"
            ''' <summary>
            ''' "stockeable" is stored in iart_con_exi. The export wraps it in IFNULL(...,0), so an
            ''' article with no value reads back as 0.
            ''' </summary>
            Public Const Stockeable As String = "stockeable"
            Public Const Consignable As String = "consignable"
            Public Const Suspendido As String = "suspendido"
            Public Const UnidadCompra As String = "unidadcompra"
            ''' <summary>
            ''' Writes iart_clf, the same column the export aliases as clasificacion with '' for
            ''' null.
            ''' </summary>
            Public Const Clasificación As String = "clasificacion"
            Public Const ClasificaciónCodigoBarras As String = "clasificacioncodigobarras"
            Public Const Fabricante As String = "fabricante"
            Public Const Kit As String = "kit"
            Public Const Servicio As String = "servicio"
            Public Const Paquete As String = "paquete"
            Public Const Peso As String = "peso"
            Public Const PlazoAviso As String = "plazoaviso"
            Public Const ParámetroUnidad As String = "@unidad"
            Public Const ParámetroAlterno As String = "@alterno"
            Public Const ParámetroCodigoBarras As String = "@codigobarras"
            Public Const ParámetroCantidadMínima As String = "@cantidadminima"
            Public Const ParámetroCantidadMáxima As String = "@cantidadmaxima"
            Public Const ParámetroFactorVenta As String = "@factorventa"
            Public Const ParámetroFactorCompra As String = "@factorcompra"
            Public Const ParámetroStockeable As String = "@stockeable"
            Public Const ParámetroConsignable As String = "@consignable"
            Public Const ParámetroSuspendido As String = "@suspendido"
            Public Const ParámetroUnidadCompra As String = "@unidadcompra"
            Public Const ParámetroClasificación As String = "@clasificacion"
            Public Const ParámetroClasificaciónCodigoBarras As String = "@clasificacioncodigobarras"
            Public Const ParámetroFabricante As String = "@fabricante"
            Public Const ParámetroKit As String = "@kit"
            Public Const ParámetroServicio As String = "@servicio"
            Public Const ParámetroPaquete As String = "@paquete"
            Public Const ParámetroPeso As String = "@peso"
            Public Const ParámetroPlazoAviso As String = "@plazoaviso"
            ' SET fragments, one per column present in the sheet; each ends with the one separator the import cuts.
            Public Const ActualizarUnidad As String = "iart_uni_ven = @unidad,"
            Public Const ActualizarNombre As String = "iart_nom = @nombre,"
            Public Const ActualizarAlterno As String = "iart_alt = @alterno,"
            Public Const ActualizarCodigoBarras As String = "iart_cod_bar = @codigobarras,"
            Public Const ActualizarCantidadMínima As String = "iart_can_min = @cantidadminima,"
            Public Const ActualizarCantidadMáxima As String = "iart_can_max = @cantidadmaxima,"
            Public Const ActualizarFactorVenta As String = "iart_fac_ven = @factorventa,"
            Public Const ActualizarFactorCompra As String = "iart_fac_com = @factorcompra,"
            Public Const ActualizarStockeable As String = "iart_con_exi = @stockeable,"
            Public Const ActualizarConsignable As String = "iart_csg = @consignable,"
            Public Const ActualizarSuspendido As String = "iart_sus = @suspendido,"
            Public Const ActualizarUnidadCompra As String = "iart_uni_com = @unidadcompra,"
            Public Const ActualizarClasificación As String = "iart_clf = @clasificacion,"
            Public Const ActualizarClasificaciónCodigoBarras As String = "iart_clf_cod_bar = @clasificacioncodigobarras,"
            Public Const ActualizarFabricante As String = "iart_mar = @fabricante,"
            Public Const ActualizarKit As String = "iart_es_kit = @kit,"
            Public Const ActualizarServicio As String = "iart_ser = @servicio,"
            Public Const ActualizarPaquete As String = "iart_paq = @paquete,"
            Public Const ActualizarPeso As String = "iart_pes = @peso,"
            Public Const ActualizarPlazoAviso As String = "iart_pla_avi = @plazoaviso,"
        End Class

        ''' <summary>Price lists: the list number (nivel), the article and the price (the column the import tests and stores).</summary>
        Public NotInheritable Class Precios
            Public Const Grabando As String = "Grabando el precio "
            Public Const Nivel As String = "nivel"
            Public Const Artículo As String = "articulo"
            Public Const Codigo As String = "precio"
            Public Const Minimo As String = "@minimo"
        End Class

        ''' <summary>Stock levels per branch (componente) and article.</summary>
        Public NotInheritable Class Niveles
            Public Const Grabando As String = "Grabando los niveles de la sucursal "
            Public Const Componente As String = "componente"
            Public Const Articulo As String = "articulo"
            Public Const ColumnaMinimo As String = "minimo"
            Public Const ColumnaMaximo As String = "maximo"
            ''' <summary>
            ''' The export fills "orden" with the constant 1 in every row.
            ''' </summary>
            Public Const Orden As String = "orden"
            Public Const Componentes As String = "@componente"
            Public Const Minimo As String = "@minimo"
            Public Const Maximo As String = "@maximo"
            Public Const FactorCompra As String = "@factorcompra"
        End Class

        Public NotInheritable Class Kits
            ''' <summary>Kit lines: the component (articulo), its quantity, and the component's factor and unit.</summary>
            Public NotInheritable Class Artículos
                Public Const Grabando As String = "Grabando el componente "
                Public Const NombreHoja As String = "articulo"
                Public Const Cantidad As String = "cantidad"
                Public Const FactorDeConversión As String = "factordeconversion"
                Public Const Unidad As String = "unidad"
                Public Const ParámetroCantidad As String = "@cantidad"
                Public Const ParámetroFactorDeConversión As String = "@factordeconversion"
                Public Const ParámetroUnidad As String = "@unidad"
                ''' <summary>
                ''' The factor is written to iart_fac_con of the component's own article row, the
                ''' column the kit export reads with IFNULL(...,1). Changing it on one kit line
                ''' therefore changes the article, and every kit that includes that article shows
                ''' the new factor.
                ''' </summary>
                Public Const ActualizarFactorDeConversión As String = "a.iart_fac_con = @factordeconversion,"
                Public Const ActualizarUnidad As String = "a.iart_uni_ven = @unidad,"
                Public Const UpdateCommand As String = "UPDATE invkit k JOIN invart a ON a.iart_cod = k.ikit_com SET "
                ''' <summary>
                ''' The WHERE names only the component. A sheet row therefore sets the quantity on
                ''' every kit line that holds that component, in whichever kit it appears.
                ''' </summary>
                Public Const UpdateCommand2 As String = ", k.ikit_can = @cantidad WHERE k.ikit_com = @articulo"
                ''' <summary>The sheet names no kit, so a component no kit has can't be placed: the second try is the same update.</summary>
                Public Const InsertCommand As String = "UPDATE invkit SET ikit_can = @cantidad WHERE ikit_com = @articulo"
            End Class
        End Class

        Public NotInheritable Class Compras
            Public Const Grabando As String = "Grabando el proveedor "
            Public Const Proveedor As String = "proveedor"
            Public Const ACuentaDe As String = "acuentade"
            Public Const Nombre As String = "nombre"
            Public Const RazónSocial As String = "razonsocial"
            Public Const Calle As String = "calle"
            Public Const NumeroExterior As String = "numeroexterior"
            Public Const NumeroInterior As String = "numerointerior"
            Public Const Colonia As String = "colonia"
            Public Const CodigoPostal As String = "codigopostal"
            Public Const Localidad As String = "localidad"
            Public Const Municipio As String = "municipio"
            Public Const Estado As String = "estado"
            Public Const Pais As String = "pais"
            Public Const Telefonos As String = "telefonos"
            Public Const CorreoElectrónico As String = "correoelectronico"
            Public Const Referencia As String = "referencia"
            Public Const Plazo As String = "plazo"
            Public Const RegimenFiscal As String = "regimenfiscal"
            Public Const RutinaEspecial1 As String = "rutinaespecial1"
            Public Const RutinaEspecial2 As String = "rutinaespecial2"
            ''' <summary>
            ''' Only suppliers carry "acuentade" (cpro_acu). The customer classes have no such
            ''' column or parameter.
            ''' </summary>
            Public Const ActualizarACuentaDe As String = "cpro_acu = @acuentade,"
            Public Const ActualizarNombre As String = "cpro_nom_com = @nombretercero,"
            Public Const ActualizarRazónSocial As String = "cpro_nom_fis = @razonsocial,"
            Public Const ActualizarCalle As String = "cpro_cal = @calle,"
            Public Const ActualizarNumeroExterior As String = "cpro_num_ext = @numeroexterior,"
            Public Const ActualizarNumeroInterior As String = "cpro_num_int = @numerointerior,"
            Public Const ActualizarColonia As String = "cpro_col = @colonia,"
            Public Const ActualizarCodigoPostal As String = "cpro_cp = @codigopostal,"
            Public Const ActualizarLocalidad As String = "cpro_ciu = @localidad,"
            Public Const ActualizarMunicipio As String = "cpro_mun = @municipio,"
            Public Const ActualizarEstado As String = "cpro_est = @estado,"
            Public Const ActualizarPais As String = "cpro_pai = @pais,"
            ''' <summary>
            ''' The whole "telefonos" cell goes to cpro_tel1. The export reads back the same single
            ''' column.
            ''' </summary>
            Public Const ActualizarTelefonos As String = "cpro_tel1 = @telefonos,"
            Public Const ActualizarCorreoElectrónico As String = "cpro_cor = @correoelectronico,"
            Public Const ActualizarReferencia As String = "cpro_ref = @referencia,"
            Public Const ActualizarPlazo As String = "cpro_dia_cre = @plazo,"
            Public Const ActualizarRegimenFiscal As String = "cpro_reg_fis = @regimenfiscal,"
            Public Const ActualizarRutinaEspecial1 As String = "cpro_rut1 = @rutinaespecial1,"
            Public Const ActualizarRutinaEspecial2 As String = "cpro_rut2 = @rutinaespecial2,"
            Public Const UpdateCommand As String = "UPDATE compro SET "
            Public Const UpdateCommand2 As String = " WHERE cpro_cod = @codigo"
            ''' <summary>
            ''' The INSERT lists 20 columns and 20 values, paired by position. Unlike the update,
            ''' which names only the sheet's columns, it needs every parameter bound. Adding a
            ''' column means adding it to both lists at the same position.
            ''' </summary>
            Public Const InsertCommand As String = "INSERT INTO compro (cpro_cod, cpro_acu, cpro_nom_com, cpro_nom_fis, cpro_cal, cpro_num_ext, cpro_num_int, " &
                "cpro_col, cpro_cp, cpro_ciu, cpro_mun, cpro_est, cpro_pai, cpro_tel1, cpro_cor, cpro_ref, cpro_dia_cre, cpro_reg_fis, cpro_rut1, cpro_rut2) " &
                "VALUES (@codigo, @acuentade, @nombretercero, @razonsocial, @calle, @numeroexterior, @numerointerior, @colonia, @codigopostal, " &
                "@localidad, @municipio, @estado, @pais, @telefonos, @correoelectronico, @referencia, @plazo, @regimenfiscal, @rutinaespecial1, @rutinaespecial2)"
        End Class

        Public NotInheritable Class Ventas
            Public Const Grabando As String = "Grabando el cliente "
            Public Const Cliente As String = "cliente"
            Public Const Nombre As String = "nombre"
            Public Const RazónSocial As String = "razonsocial"
            Public Const Calle As String = "calle"
            Public Const NumeroExterior As String = "numeroexterior"
            Public Const NumeroInterior As String = "numerointerior"
            Public Const Colonia As String = "colonia"
            Public Const CódigoPostal As String = "codigopostal"
            Public Const Localidad As String = "localidad"
            Public Const Municipio As String = "municipio"
            Public Const Estado As String = "estado"
            Public Const País As String = "pais"
            Public Const Teléfonos As String = "telefonos"
            Public Const CorreoElectrónico As String = "correoelectronico"
            Public Const Referencia As String = "referencia"
            Public Const Plazo As String = "plazo"
            Public Const RegimenFiscal As String = "regimenfiscal"
            Public Const RutinaEspecial1 As String = "rutinaespecial1"
            Public Const RutinaEspecial2 As String = "rutinaespecial2"
            Public Const Precio As String = "precio"
            Public Const LimiteCredito As String = "limitecredito"
            Public Const Descuento As String = "descuento"
            Public Const Exportacion As String = "exportacion"
            Public Const ParámetroPrecio As String = "@precio"
            Public Const ParámetroLimiteCredito As String = "@limitecredito"
            Public Const ParámetroDescuento As String = "@descuento"
            Public Const ParámetroExportacion As String = "@exportacion"
            Public Const ActualizarNombre As String = "vcli_nom_com = @nombretercero,"
            Public Const ActualizarRazónSocial As String = "vcli_nom_fis = @razonsocial,"
            Public Const ActualizarCalle As String = "vcli_cal = @calle,"
            Public Const ActualizarNumeroExterior As String = "vcli_num_ext = @numeroexterior,"
            Public Const ActualizarNumeroInterior As String = "vcli_num_int = @numerointerior,"
            Public Const ActualizarColonia As String = "vcli_col = @colonia,"
            Public Const ActualizarCódigoPostal As String = "vcli_cp = @codigopostal,"
            Public Const ActualizarLocalidad As String = "vcli_ciu = @localidad,"
            Public Const ActualizarMunicipio As String = "vcli_mun = @municipio,"
            Public Const ActualizarEstado As String = "vcli_est = @estado,"
            Public Const ActualizarPaís As String = "vcli_pai = @pais,"
            Public Const ActualizarTeléfonos As String = "vcli_tel1 = @telefonos,"
            Public Const ActualizarCorreoElectrónico As String = "vcli_cor = @correoelectronico,"
            Public Const ActualizarReferencia As String = "vcli_ref = @referencia,"
            Public Const ActualizarPlazo As String = "vcli_dia_cre = @plazo,"
            Public Const ActualizarRegimenFiscal As String = "vcli_reg_fis = @regimenfiscal,"
            Public Const ActualizarRutinaEspecial1 As String = "vcli_rut1 = @rutinaespecial1,"
            Public Const ActualizarRutinaEspecial2 As String = "vcli_rut2 = @rutinaespecial2,"
            ''' <summary>
            ''' "precio" sets vcli_lis_pre, the customer's price list number, not an amount.
            ''' </summary>
            Public Const ActualizarPrecio As String = "vcli_lis_pre = @precio,"
            Public Const ActualizarLimiteCredito As String = "vcli_lim_cre = @limitecredito,"
            Public Const ActualizarDescuento As String = "vcli_des = @descuento,"
            Public Const ActualizarExportacion As String = "vcli_exp = @exportacion,"
            Public Const UpdateCommand As String = "UPDATE vencli SET "
            Public Const UpdateCommand2 As String = " WHERE vcli_cod = @codigo"
            ''' <summary>
            ''' Lists 23 columns and 23 values in matching order: the 19 shared with suppliers, less
            ''' acuentade, then the price list, credit limit, discount and export flag.
            ''' </summary>
            Public Const InsertCommand As String = "INSERT INTO vencli (vcli_cod, vcli_nom_com, vcli_nom_fis, vcli_cal, vcli_num_ext, vcli_num_int, vcli_col, " &
                "vcli_cp, vcli_ciu, vcli_mun, vcli_est, vcli_pai, vcli_tel1, vcli_cor, vcli_ref, vcli_dia_cre, vcli_reg_fis, vcli_rut1, vcli_rut2, " &
                "vcli_lis_pre, vcli_lim_cre, vcli_des, vcli_exp) " &
                "VALUES (@codigo, @nombretercero, @razonsocial, @calle, @numeroexterior, @numerointerior, @colonia, @codigopostal, @localidad, " &
                "@municipio, @estado, @pais, @telefonos, @correoelectronico, @referencia, @plazo, @regimenfiscal, @rutinaespecial1, @rutinaespecial2, " &
                "@precio, @limitecredito, @descuento, @exportacion)"
        End Class

        ''' <summary>The export queries of customers and suppliers (column names as the import reads them).</summary>
        Public NotInheritable Class Cargador
            Public NotInheritable Class Compras
                ''' <summary>
                ''' Text columns pass through IFNULL(...,'') and numbers through IFNULL(...,0), so
                ''' no exported cell is null. The aliases equal the Compras header names, starting
                ''' with cpro_cod AS proveedor, so the workbook can be imported as it is. The postal
                ''' code is cast to an unsigned number, with 0 for null. Rows come in supplier-code
                ''' order.
                ''' </summary>
                Public Const ConsultarProveedores As String = "SELECT cpro_cod AS proveedor, IFNULL(cpro_acu, '') AS acuentade, IFNULL(cpro_nom_com, '') AS nombre, " &
                    "IFNULL(cpro_nom_fis, '') AS razonsocial, IFNULL(cpro_cal, '') AS calle, IFNULL(cpro_num_ext, '') AS numeroexterior, " &
                    "IFNULL(cpro_num_int, '') AS numerointerior, IFNULL(cpro_col, '') AS colonia, IFNULL(CAST(cpro_cp AS UNSIGNED), 0) AS codigopostal, " &
                    "IFNULL(cpro_ciu, '') AS localidad, IFNULL(cpro_mun, '') AS municipio, IFNULL(cpro_est, '') AS estado, IFNULL(cpro_pai, '') AS pais, " &
                    "IFNULL(cpro_tel1, '') AS telefonos, IFNULL(cpro_cor, '') AS correoelectronico, IFNULL(cpro_ref, '') AS referencia, " &
                    "IFNULL(cpro_dia_cre, 0) AS plazo, IFNULL(cpro_reg_fis, '') AS regimenfiscal, IFNULL(cpro_rut1, '') AS rutinaespecial1, " &
                    "IFNULL(cpro_rut2, '') AS rutinaespecial2 FROM compro ORDER BY cpro_cod"
            End Class
            Public NotInheritable Class Ventas
                ''' <summary>
                ''' Same layout as the supplier query, plus the four customer-only columns.
                ''' IFNULL(vcli_lis_pre, 1) exports price list 1 for a customer with none, and an
                ''' unchanged re-import then stores 1 in vcli_lis_pre. A null credit limit or
                ''' discount comes out as 0.
                ''' </summary>
                Public Const ConsultarClientes As String = "SELECT vcli_cod AS cliente, IFNULL(vcli_nom_com, '') AS nombre, IFNULL(vcli_nom_fis, '') AS razonsocial, " &
                    "IFNULL(vcli_cal, '') AS calle, IFNULL(vcli_num_ext, '') AS numeroexterior, IFNULL(vcli_num_int, '') AS numerointerior, " &
                    "IFNULL(vcli_col, '') AS colonia, IFNULL(CAST(vcli_cp AS UNSIGNED), 0) AS codigopostal, IFNULL(vcli_ciu, '') AS localidad, " &
                    "IFNULL(vcli_mun, '') AS municipio, IFNULL(vcli_est, '') AS estado, IFNULL(vcli_pai, '') AS pais, IFNULL(vcli_tel1, '') AS telefonos, " &
                    "IFNULL(vcli_cor, '') AS correoelectronico, IFNULL(vcli_ref, '') AS referencia, IFNULL(vcli_dia_cre, 0) AS plazo, " &
                    "IFNULL(vcli_reg_fis, '') AS regimenfiscal, IFNULL(vcli_rut1, '') AS rutinaespecial1, IFNULL(vcli_rut2, '') AS rutinaespecial2, " &
                    "IFNULL(vcli_lis_pre, 1) AS precio, IFNULL(vcli_lim_cre, 0) AS limitecredito, IFNULL(vcli_des, 0) AS descuento, " &
                    "IFNULL(vcli_exp, '') AS exportacion FROM vencli ORDER BY vcli_cod"
            End Class
        End Class

        ''' <summary>Export queries and statements of the inventory interfaces.</summary>
        Public NotInheritable Class Inventarios
            ''' <summary>Documents are read back from the documents workbook; the other two are its name with another ending.</summary>
            Public Const ExportarMovimientos As String = Plantillas.ExportarMovimientos
            ''' <summary>
            ''' The endings keep their trailing dot so that a swap touches only the part before the
            ''' extension. Replacing "_Documentos." with "_Renglones." in
            ''' "Movimientos_Documentos.xlsx" gives "Movimientos_Renglones.xlsx", and "_Series."
            ''' gives "Movimientos_Series.xlsx", which are the names Plantillas lists.
            ''' ExportarMovimientos_Nombre holds the same text as ExportarMovimientos_Documentos.
            ''' </summary>
            Public Const ExportarMovimientos_Nombre As String = "_Documentos."
            Public Const ExportarMovimientos_Documentos As String = "_Documentos."
            Public Const ExportarMovimientos_Renglones As String = "_Renglones."
            Public Const ExportarMovimientos_Series As String = "_Series."
            ''' <summary>Folio of an imported document when its type has no counter yet (AddRecord takes the counter's otherwise).</summary>
            Public Const Folio As String = "1"

            Public NotInheritable Class Clasificaciones
                ''' <summary>
                ''' Only the name is wrapped in IFNULL, so a null level or filter exports as an
                ''' empty cell. Rows come in classification-code order.
                ''' </summary>
                Public Const ConsultarAdvanceIntelligent As String = "SELECT iclf_cod AS clasificacion, IFNULL(iclf_nom, '') AS nombre, iclf_niv AS nivel, " &
                    "iclf_fil AS filtrado FROM invclf ORDER BY iclf_cod"
                Public Const Grabar As String = "UPDATE invclf SET iclf_nom = @nombre, iclf_niv = @nivel, iclf_fil = @filtrado WHERE iclf_cod = @codigo"
                ''' <summary>
                ''' Inserts the same four values as a new row, with the same parameter names, so one
                ''' set of bindings serves both statements.
                ''' </summary>
                Public Const GrabarEnActualizar As String = "INSERT INTO invclf (iclf_cod, iclf_nom, iclf_niv, iclf_fil) VALUES (@codigo, @nombre, @nivel, @filtrado)"
            End Class

            Public NotInheritable Class Artículos
                ''' <summary>
                ''' Text columns and the stockeable and kit flags get '' or 0 when null. Alterno,
                ''' barcode, quantities, factors, consignable, suspendido, servicio, paquete, peso
                ''' and plazoaviso are exported as they are, so a null becomes an empty cell.
                ''' </summary>
                Public Const ConsultarAdvanceIntelligent As String = "SELECT iart_cod AS codigo, IFNULL(iart_uni_ven, '') AS unidad, IFNULL(iart_nom, '') AS nombre, " &
                    "iart_alt AS alterno, iart_cod_bar AS codigobarras, iart_can_min AS cantidadminima, iart_can_max AS cantidadmaxima, " &
                    "iart_fac_ven AS factorventa, iart_fac_com AS factorcompra, IFNULL(iart_con_exi, 0) AS stockeable, iart_csg AS consignable, " &
                    "iart_sus AS suspendido, IFNULL(iart_uni_com, '') AS unidadcompra, IFNULL(iart_clf, '') AS clasificacion, " &
                    "iart_clf_cod_bar AS clasificacioncodigobarras, IFNULL(iart_mar, '') AS fabricante, IFNULL(iart_es_kit, 0) AS kit, " &
                    "iart_ser AS servicio, iart_paq AS paquete, iart_pes AS peso, iart_pla_avi AS plazoaviso FROM invart ORDER BY iart_cod"
                Public Const UpdateCommand As String = "UPDATE invart SET "
                Public Const UpdateCommand2 As String = " WHERE iart_cod = @codigo"
                ''' <summary>
                ''' Lists 21 columns and 21 values in the same order. It needs every parameter bound
                ''' even when the sheet lacks the column.
                ''' </summary>
                Public Const InsertCommand As String = "INSERT INTO invart (iart_cod, iart_uni_ven, iart_nom, iart_alt, iart_cod_bar, iart_can_min, iart_can_max, " &
                    "iart_fac_ven, iart_fac_com, iart_con_exi, iart_csg, iart_sus, iart_uni_com, iart_clf, iart_clf_cod_bar, iart_mar, iart_es_kit, iart_ser, " &
                    "iart_paq, iart_pes, iart_pla_avi) VALUES (@codigo, @unidad, @nombre, @alterno, @codigobarras, @cantidadminima, @cantidadmaxima, " &
                    "@factorventa, @factorcompra, @stockeable, @consignable, @suspendido, @unidadcompra, @clasificacion, @clasificacioncodigobarras, " &
                    "@fabricante, @kit, @servicio, @paquete, @peso, @plazoaviso)"
            End Class

            Public NotInheritable Class Kits
                ''' <summary>
                ''' The LEFT JOIN keeps kit lines whose component has no invart row; those export
                ''' factor 1 and unit ''. Ordering by kit and then line number keeps each kit's
                ''' lines together and in sequence.
                ''' </summary>
                Public Const ConsultarAdvanceIntelligent As String = "SELECT k.ikit_art AS kit, k.ikit_com AS articulo, IFNULL(k.ikit_can, 0) AS cantidad, " &
                    "IFNULL(a.iart_fac_con, 1) AS factordeconversion, IFNULL(a.iart_uni_ven, '') AS unidad FROM invkit k " &
                    "LEFT JOIN invart a ON a.iart_cod = k.ikit_com ORDER BY k.ikit_art, k.ikit_ren"
            End Class

            Public NotInheritable Class Precios
                Public Const ConsultarAdvanceIntelligent As String = "SELECT ilpr_cod AS nivel, ilpr_art AS articulo, IFNULL(ilpr_pre, 0) AS precio FROM invlispre " &
                    "ORDER BY ilpr_art, ilpr_cod"
                ''' <summary>
                ''' Keyed by level and article. A row with nivel 2, articulo X and precio 10.5
                ''' changes only the price of the (2, X) pair. InsertCommand adds the same pair as a
                ''' new row with the same three bindings.
                ''' </summary>
                Public Const UpdateCommand As String = "UPDATE invlispre SET ilpr_pre = @minimo WHERE ilpr_cod = @codigo AND ilpr_art = @articulo"
                Public Const InsertCommand As String = "INSERT INTO invlispre (ilpr_cod, ilpr_art, ilpr_pre) VALUES (@codigo, @articulo, @minimo)"
            End Class

            Public NotInheritable Class Niveles
                ''' <summary>
                ''' "1 AS orden" puts 1 in every row. Rows come ordered by branch and then article.
                ''' </summary>
                Public Const ConsultarAdvanceIntelligent As String = "SELECT iexi_suc AS componente, iexi_art AS articulo, IFNULL(iexi_min, 0) AS minimo, " &
                    "IFNULL(iexi_max, 0) AS maximo, 1 AS orden FROM invexi ORDER BY iexi_suc, iexi_art"
                ''' <summary>Tried first: a level already there inserts nothing (0 rows) and the update follows.</summary>
                Public Const InsertCommand As String = "INSERT IGNORE INTO invexi (iexi_suc, iexi_art, iexi_min, iexi_max, iexi_exi) " &
                    "VALUES (@componente, @articulo, @minimo, @maximo, 0)"
                ''' <summary>
                ''' Sets only the minimum and maximum. Take branch 1, article X, min 5, max 20 on an
                ''' existing level: the insert adds 0 rows, and this update sets 5 and 20 while
                ''' leaving iexi_exi as it was. A new row starts with iexi_exi 0 from the insert.
                ''' </summary>
                Public Const UpdateCommand As String = "UPDATE invexi SET iexi_min = @minimo, iexi_max = @maximo WHERE iexi_suc = @componente AND iexi_art = @articulo"
            End Class

            Public NotInheritable Class Movimientos
                ''' <summary>
                ''' The movements export reuses the documents query, so the movements workbook is
                ''' the document headers. Lines and series go to their own workbooks.
                ''' </summary>
                Public Const ConsultarAdvanceIntelligent As String = Documentos.ConsultarAdvanceIntelligent
                ''' <summary>
                ''' Header names of the lines sheet, equal to the aliases of
                ''' Documentos.Renglones.Consultar. That query also exports sucursal,
                ''' tipodemovimiento and folio, which tie each line to its document.
                ''' </summary>
                Public NotInheritable Class Renglones
                    Public Const Cantidad As String = "cantidad"
                    Public Const Unidad As String = "unidad"
                    Public Const FactorDeConversión As String = "factordeconversion"
                    Public Const Artículo As String = "articulo"
                    Public Const Descripción As String = "descripcion"
                    ''' <summary>
                    ''' Holds the unit amount already multiplied by the conversion factor, as the
                    ''' lines query computes it.
                    ''' </summary>
                    Public Const ImporteUnitario As String = "importeunitario"
                End Class
                Public NotInheritable Class Series
                    ''' <summary>
                    ''' The series sheet has only these two columns: article and serial number.
                    ''' </summary>
                    Public Const Artículo As String = "articulo"
                    Public Const Serie As String = "serie"
                End Class
            End Class

            Public NotInheritable Class Documentos
                ''' <summary>
                ''' ORDER BY idoc_fch DESC puts the newest document first. Since the type of the
                ''' first row picks the movement type, an unedited sheet takes the type of the most
                ''' recent document. Only the concept is wrapped in IFNULL.
                ''' </summary>
                Public Const ConsultarAdvanceIntelligent As String = "SELECT idoc_tip AS tipodemovimiento, IFNULL(idoc_con, '') AS concepto, idoc_suc AS sucursal, " &
                    "idoc_fol AS folio, idoc_fch AS fecha FROM invdoc ORDER BY idoc_fch DESC"
                Public NotInheritable Class Renglones
                    ''' <summary>
                    ''' importeunitario is the stored unit amount times the conversion factor, with
                    ''' a null amount taken as 0 and a null factor as 1. An amount of 2.5 with
                    ''' factor 12 exports 30, and with a null factor it stays 2.5. Ordering by
                    ''' branch, type, folio and line keeps each document's lines together and in
                    ''' line order.
                    ''' </summary>
                    Public Const Consultar As String = "SELECT IFNULL(iren_can, 0) AS cantidad, IFNULL(iren_uni, '') AS unidad, IFNULL(iren_fac_con, 1) AS factordeconversion, " &
                        "iren_art AS articulo, IFNULL(iren_des, '') AS descripcion, IFNULL(iren_imp_uni, 0) * IFNULL(iren_fac_con, 1) AS importeunitario, " &
                        "iren_suc AS sucursal, iren_tip AS tipodemovimiento, iren_fol AS folio FROM invren ORDER BY iren_suc, iren_tip, iren_fol, iren_ren"
                End Class
                Public NotInheritable Class Series
                    ''' <summary>
                    ''' Ordered by article and then serial, so each article's serials are grouped.
                    ''' No column names the document a serial belongs to.
                    ''' </summary>
                    Public Const ConsultarAdvanceIntelligent As String = "SELECT iser_art AS articulo, iser_ser AS serie FROM invser ORDER BY iser_art, iser_ser"
                End Class
            End Class
        End Class
    End Class

    ''' <summary>The designer's names: style names (their own names), control names, texts, resource keys.</summary>
    Private NotInheritable Class Recursos
        ''' <summary>
        ''' Style names, control names, step texts and resource keys that the designer pieces of the
        ''' window use. A control renamed in the designer needs its name and key renamed here.
        ''' </summary>
        Public NotInheritable Class Cadenas
            Public Const EstiloBarraHerramientas As String = "BarraHerramientas"
            Public Const EstiloDescripcion As String = "Descripcion"
            Public Const EstiloBotonBarra As String = "BotonBarra"
            Public Const EstiloBarraEstado As String = "BarraEstado"
            Public Const EstiloElementoBarraEstado As String = "ElementoBarraEstado"
            Public Const EstiloProgresoBarraEstado As String = "ProgresoBarraEstado"
            Public Const EstiloBarraInformacion As String = "BarraInformacion"
            Public Const EstiloAreaTrabajo As String = "AreaTrabajo"
            Public Const EstiloSuperTooltip As String = "SuperTooltip"
            Public Const EstiloTitulo As String = "Titulo"
            Public Const EstiloPanelBotones As String = "PanelBotones"
            Public Const EstiloBoton As String = "Boton"
            Public Const EstiloShadowPanel As String = "ShadowPanel"
            Public Const EstiloTabControl As String = "TabControl"
            Public Const EstiloEtiqueta As String = "Etiqueta"
            Public Const EstiloProgressSteps As String = "ProgressSteps"
            Public Const EstiloPaso As String = "Paso"
            ''' <summary>
            ''' Holds the same text as EstiloProgressSteps.
            ''' </summary>
            Public Const ClaseFondoProgressSteps As String = "ProgressSteps"
            ''' <summary>The suite's licence key of the step control: none (the stand-in takes any).</summary>
            Public Const ClaveLicencia As String = ""
            ''' <summary>
            ''' Both fonts are the same family, so the labels and the selected tab share one
            ''' typeface.
            ''' </summary>
            Public Const FuenteEtiqueta As String = "Segoe UI"
            Public Const FuentePestanaSeleccionada As String = "Segoe UI"
            Public Const INDEFINIDA As String = "Indefinida"
            Public Const SimboloTitulo As String = ""
            Public Const SimboloBotonProximo As String = ""
            Public Const SimboloBotonAceptar As String = ""
            Public Const SimboloBotonAnterior As String = ""
            Public Const TituloInterfaz As String = "Interfaces"
            Public Const HelpIdInterfaz As String = "Interfaz"
            ''' <summary>
            ''' Keys of the form control.property, and "$this.property" for the form itself, follow
            ''' the WinForms designer's .resx convention. A renamed control must have its key
            ''' renamed too, or the lookup finds no resource.
            ''' </summary>
            Public Const ClaveTextoLabelX1 As String = "ctrLabelX1.Text"
            Public Const ClaveTextoLabelX3 As String = "ctrLabelX3.Text"
            Public Const ClaveImagenFondo As String = "$this.BackgroundImage"
            Public Const ClaveIcono As String = "$this.Icon"
            Public Const NombreInterfaz As String = "Interfaz"
            Public Const NombrePanelBotones As String = "ctrPanelBotones"
            Public Const NombreBotonProximo As String = "ctrButtonPróximo"
            Public Const NombreBotonAceptar As String = "ctrButtonAceptar"
            Public Const NombreBotonAnterior As String = "ctrButtonAnterior"
            Public Const NombreShadowPanel As String = "ctrShadowPanel"
            Public Const NombreTabControl As String = "ctrTabControl"
            Public Const NombreTabControlPanel1 As String = "ctrTabControlPanel1"
            Public Const NombreTabControlPanel2 As String = "ctrTabControlPanel2"
            Public Const NombreTabControlPanel4 As String = "ctrTabControlPanel4"
            Public Const NombreTabControlPanelProcesando As String = "ctrTabControlPanelProcesando"
            Public Const NombreLabelX1 As String = "ctrLabelX1"
            Public Const NombreLabelX2 As String = "ctrLabelX2"
            Public Const NombreLabelX3 As String = "ctrLabelX3"
            Public Const NombreLabelX4 As String = "ctrLabelX4"
            Public Const NombreLabelX5 As String = "ctrLabelX5"
            Public Const NombreTabItem1 As String = "ctrTabItem1"
            Public Const NombreTabItem2 As String = "ctrTabItem2"
            Public Const NombreTabItemLlenado As String = "ctrTabItemLlenado"
            Public Const NombreTabItemProcesando As String = "ctrTabItemProcesando"
            Public Const NombreProgressSteps As String = "ctrProgressSteps"
            ''' <summary>
            ''' One step item per stage, in the order of the Tag numbers below.
            ''' </summary>
            Public Const NombrePasoCargarClientes As String = "ctrStepItemCargarClientes"
            Public Const NombrePasoCargarTiposDocumentos As String = "ctrStepItemCargarTiposDocumentos"
            Public Const NombrePasoCargarProveedores As String = "ctrStepItemCargarProveedores"
            Public Const NombrePasoCargarDocumentos As String = "ctrStepItemCargarDocumentos"
            ''' <summary>Step numbers (1-based): .Manejadores shows the tab of the step whose Tag is the current step.</summary>
            Public Const TagPasoCargarClientes As String = "1"
            Public Const TagPasoCargarTiposDocumentos As String = "2"
            Public Const TagPasoCargarProveedores As String = "3"
            Public Const TagPasoCargarDocumentos As String = "4"
            ' Steps and tabs as the window's other pieces name them: introduction, export, import, finished.
            Public Const TextoPasoCargarClientes As String = "Introducción"
            Public Const TextoPasoCargarTiposDocumentos As String = "Generar libro"
            Public Const TextoPasoCargarProveedores As String = "Importar libro"
            Public Const TextoPasoCargarDocumentos As String = "Finalizado"
            Public Const TextoTabItemLlenado As String = TextoPasoCargarClientes
            Public Const TextoTabItem1 As String = TextoPasoCargarTiposDocumentos
            Public Const TextoTabItem2 As String = TextoPasoCargarProveedores
            Public Const TextoTabItemProcesando As String = TextoPasoCargarDocumentos
            ''' <summary>
            ''' Label text LabelX4 tells the user to press Siguiente, so it must change along with
            ''' this text.
            ''' </summary>
            Public Const TextoBotonProximo As String = "Siguiente"
            ''' <summary>
            ''' The button named Aceptar shows "Cancelar", and the finished text LabelX5 tells the
            ''' user to press Cancelar. The two texts must change together.
            ''' </summary>
            Public Const TextoBotonAceptar As String = "Cancelar"
            Public Const TextoBotonAnterior As String = "Anterior"
            ''' <summary>
            ''' Declared Shared ReadOnly rather than Const because it joins a My.Resources string,
            ''' which is a property read at run time and can't appear in a constant expression. The
            ''' value is built once, when the class is first used.
            ''' </summary>
            Public Shared ReadOnly TextoLabelX4 As String = "Edite el libro de " & My.Resources.TextMensajeInterfacesBase &
                " que se generó en la carpeta de interfaces y, al terminar, presione Siguiente para importar sus renglones."
            Public Const TextoLabelX2 As String = ""
            ''' <summary>
            ''' Names the Cancelar text of TextoBotonAceptar, so it must follow any change to that
            ''' button's caption.
            ''' </summary>
            Public Const TextoLabelX5 As String = "El proceso terminó. Presione Cancelar para cerrar la ventana."
        End Class
    End Class

End Class
End Namespace
