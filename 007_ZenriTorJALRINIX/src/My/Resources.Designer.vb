Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>The program's resources: texts written from their names and uses, images and icons as blank placeholders.</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZenriTor.JALRINIX.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property AUI_Tree_Organización() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AUI_Tree_Organización", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property AVisaVisa() As String
            Get
                Return ResourceManager.GetString("AVisaVisa", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AYPliqueUNocividad() As String
            Get
                Return ResourceManager.GetString("AYPliqueUNocividad", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AbreviaturaPrefijo() As String
            Get
                Return ResourceManager.GetString("AbreviaturaPrefijo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AcentoSimple() As String
            Get
                Return ResourceManager.GetString("AcentoSimple", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Aceptar() As String
            Get
                Return ResourceManager.GetString("Aceptar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Aceptar_16x16() As String
            Get
                Return ResourceManager.GetString("Aceptar_16x16", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ActivarSerial_48x48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ActivarSerial_48x48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Activo() As String
            Get
                Return ResourceManager.GetString("Activo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ActualizacionesExe() As Byte()
            Get
                Return CType(ResourceManager.GetObject("ActualizacionesExe", resourceCulture), Byte())
            End Get
        End Property
        Friend ReadOnly Property Actualizando() As String
            Get
                Return ResourceManager.GetString("Actualizando", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Add() As String
            Get
                Return ResourceManager.GetString("Add", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Administrador() As String
            Get
                Return ResourceManager.GetString("Administrador", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AdministradorDeConexiones() As String
            Get
                Return ResourceManager.GetString("AdministradorDeConexiones", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AggAgregaDescendente() As String
            Get
                Return ResourceManager.GetString("AggAgregaDescendente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AggLikePrimero() As String
            Get
                Return ResourceManager.GetString("AggLikePrimero", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Agregar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Agregar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property AgregarX12() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AgregarX12", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Agregar_16_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Agregar_16_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Alertas_24X24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alertas_24X24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property AlignLeft_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AlignLeft_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property AndHI() As String
            Get
                Return ResourceManager.GetString("AndHI", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AndLow() As String
            Get
                Return ResourceManager.GetString("AndLow", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AndLowIn() As String
            Get
                Return ResourceManager.GetString("AndLowIn", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AndNew() As String
            Get
                Return ResourceManager.GetString("AndNew", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AndOp() As String
            Get
                Return ResourceManager.GetString("AndOp", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Anterior32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Anterior32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Anterior_Inactive() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Anterior_Inactive", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Aplicacion_FONT() As String
            Get
                Return ResourceManager.GetString("Aplicacion_FONT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Apply_blue() As String
            Get
                Return ResourceManager.GetString("Apply_blue", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Arrow_Right_Yellow_10() As String
            Get
                Return ResourceManager.GetString("Arrow_Right_Yellow_10", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Arrow_Right_Yellow_16() As String
            Get
                Return ResourceManager.GetString("Arrow_Right_Yellow_16", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Asterisco() As String
            Get
                Return ResourceManager.GetString("Asterisco", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Asterisk() As String
            Get
                Return ResourceManager.GetString("Asterisk", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AutorFechaDelCodigoFuente() As String
            Get
                Return ResourceManager.GetString("AutorFechaDelCodigoFuente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Aviso_Error() As String
            Get
                Return ResourceManager.GetString("Aviso_Error", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Aviso_Listo() As String
            Get
                Return ResourceManager.GetString("Aviso_Listo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AyPBan16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AyPBan16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Ayuda() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ayuda", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BAN_FG_RUBRO_FOLIO_COINCIDENCIA() As String
            Get
                Return ResourceManager.GetString("BAN_FG_RUBRO_FOLIO_COINCIDENCIA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BAN_FG_RUBRO_FOLIO_COINCIDENCIA_FIN() As String
            Get
                Return ResourceManager.GetString("BAN_FG_RUBRO_FOLIO_COINCIDENCIA_FIN", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BackColorCode() As String
            Get
                Return ResourceManager.GetString("BackColorCode", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BackgroundDesktop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BackgroundDesktop", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BackgroundDesktop2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BackgroundDesktop2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BackgroundRedButton16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BackgroundRedButton16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Background_Tittle_Left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Background_Tittle_Left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BarChartIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BarChartIcon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BarWait() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BarWait", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BasketClutter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BasketClutter", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Bimontly() As String
            Get
                Return ResourceManager.GetString("Bimontly", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Borrar_16_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Borrar_16_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BotónBuscar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BotónBuscar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BulletAdd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BulletAdd", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BulletEdit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BulletEdit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Buscando() As String
            Get
                Return ResourceManager.GetString("Buscando", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BuscandoRegistro() As String
            Get
                Return ResourceManager.GetString("BuscandoRegistro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Buscar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Buscar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Buscar16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Buscar16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Buscar16Ide() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Buscar16Ide", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BuscarPequeño_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BuscarPequeño_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property BuscarX16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BuscarX16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Buscar_16_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Buscar_16_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Buscar_20_20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Buscar_20_20", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property CAMPOS_PARA_BÚSQUEDA_tblErrores_Estructura() As String
            Get
                Return ResourceManager.GetString("CAMPOS_PARA_BÚSQUEDA_tblErrores_Estructura", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CAMPOS_TABLA_FOLIOS() As String
            Get
                Return ResourceManager.GetString("CAMPOS_TABLA_FOLIOS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CAMPO_Folios_Movimiento() As String
            Get
                Return ResourceManager.GetString("CAMPO_Folios_Movimiento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CAMPO_Folios_Módulo() As String
            Get
                Return ResourceManager.GetString("CAMPO_Folios_Módulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CAMPO_Folios_Siguiente() As String
            Get
                Return ResourceManager.GetString("CAMPO_Folios_Siguiente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CAMPO_Folios_Sucursal() As String
            Get
                Return ResourceManager.GetString("CAMPO_Folios_Sucursal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CAMPO_tblErrores_Nombre() As String
            Get
                Return ResourceManager.GetString("CAMPO_tblErrores_Nombre", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CRITERIO_SENTENCIA_UPDATE_TABLA_FOLIOS() As String
            Get
                Return ResourceManager.GetString("CRITERIO_SENTENCIA_UPDATE_TABLA_FOLIOS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CURRENCY_16X16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CURRENCY_16X16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property CadenaVacia() As String
            Get
                Return ResourceManager.GetString("CadenaVacia", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cadena_Sin_Definir() As String
            Get
                Return ResourceManager.GetString("Cadena_Sin_Definir", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cadena_Sin_Fecha() As String
            Get
                Return ResourceManager.GetString("Cadena_Sin_Fecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cadena_Vacía() As String
            Get
                Return ResourceManager.GetString("Cadena_Vacía", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CajaConLupa_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CajaConLupa_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Cancel_red() As String
            Get
                Return ResourceManager.GetString("Cancel_red", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cancelado() As String
            Get
                Return ResourceManager.GetString("Cancelado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CancelandoDocumentoSAT() As String
            Get
                Return ResourceManager.GetString("CancelandoDocumentoSAT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cancelar() As String
            Get
                Return ResourceManager.GetString("Cancelar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CancelarTexto() As String
            Get
                Return ResourceManager.GetString("CancelarTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CaptureGrid() As String
            Get
                Return ResourceManager.GetString("CaptureGrid", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cargando() As String
            Get
                Return ResourceManager.GetString("Cargando", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CatalogForm_ctrEstatus_Activo() As String
            Get
                Return ResourceManager.GetString("CatalogForm_ctrEstatus_Activo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Catalogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Catalogo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Cerrar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cerrar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property CerrarTexto() As String
            Get
                Return ResourceManager.GetString("CerrarTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cfdi_icon_32_g() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cfdi_icon_32_g", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Checklist() As String
            Get
                Return ResourceManager.GetString("Checklist", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ClaseDateTimeInput() As String
            Get
                Return ResourceManager.GetString("ClaseDateTimeInput", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Class_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Class_32x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Clave() As String
            Get
                Return ResourceManager.GetString("Clave", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ClearFilters() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ClearFilters", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Cliente_Database_Save_ActualizandoElRegistro() As String
            Get
                Return ResourceManager.GetString("Cliente_Database_Save_ActualizandoElRegistro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cliente_Database_Save_ActualizandoLosRegistros() As String
            Get
                Return ResourceManager.GetString("Cliente_Database_Save_ActualizandoLosRegistros", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cliente_Database_Save_AgregandoElRegistro() As String
            Get
                Return ResourceManager.GetString("Cliente_Database_Save_AgregandoElRegistro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cliente_Database_Save_CargandoRegistro() As String
            Get
                Return ResourceManager.GetString("Cliente_Database_Save_CargandoRegistro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cliente_Database_Save_CargandoRegistros() As String
            Get
                Return ResourceManager.GetString("Cliente_Database_Save_CargandoRegistros", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cliente_Database_Save_EliminandoElRegistro() As String
            Get
                Return ResourceManager.GetString("Cliente_Database_Save_EliminandoElRegistro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cliente_Database_Save_EliminandoLosRegistros() As String
            Get
                Return ResourceManager.GetString("Cliente_Database_Save_EliminandoLosRegistros", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cliente_Database_Save_ErrorAlCargarLosRegistros() As String
            Get
                Return ResourceManager.GetString("Cliente_Database_Save_ErrorAlCargarLosRegistros", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Clipboard() As String
            Get
                Return ResourceManager.GetString("Clipboard", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Close() As String
            Get
                Return ResourceManager.GetString("Close", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CodeFont() As String
            Get
                Return ResourceManager.GetString("CodeFont", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CodigoPorDiferente() As String
            Get
                Return ResourceManager.GetString("CodigoPorDiferente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CodigoPorIgual() As String
            Get
                Return ResourceManager.GetString("CodigoPorIgual", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CodigoPorOrden() As String
            Get
                Return ResourceManager.GetString("CodigoPorOrden", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ColoniaDelegaciónMunicipio() As String
            Get
                Return ResourceManager.GetString("ColoniaDelegaciónMunicipio", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ComboBoxFuente() As String
            Get
                Return ResourceManager.GetString("ComboBoxFuente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comillas() As String
            Get
                Return ResourceManager.GetString("Comillas", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ComprandoServiciosYAdquisiciones() As String
            Get
                Return ResourceManager.GetString("ComprandoServiciosYAdquisiciones", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Compras_Documentos_Fecha() As String
            Get
                Return ResourceManager.GetString("Compras_Documentos_Fecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_CaracteresDisponiblesSeparador() As String
            Get
                Return ResourceManager.GetString("Comun_CaracteresDisponiblesSeparador", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_Color_Candado() As String
            Get
                Return ResourceManager.GetString("Comun_Color_Candado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_DB_CampoCódigoFixed() As String
            Get
                Return ResourceManager.GetString("Comun_DB_CampoCódigoFixed", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_DB_Igual() As String
            Get
                Return ResourceManager.GetString("Comun_DB_Igual", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_DB_Like() As String
            Get
                Return ResourceManager.GetString("Comun_DB_Like", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_DB_LikeCorchete() As String
            Get
                Return ResourceManager.GetString("Comun_DB_LikeCorchete", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_DB_WhereCódigos() As String
            Get
                Return ResourceManager.GetString("Comun_DB_WhereCódigos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_MensajeListo() As String
            Get
                Return ResourceManager.GetString("Comun_MensajeListo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_MensajeSaveInformation() As String
            Get
                Return ResourceManager.GetString("Comun_MensajeSaveInformation", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Comun_VA() As String
            Get
                Return ResourceManager.GetString("Comun_VA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Configuración() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Configuración", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ConstantNulo() As String
            Get
                Return ResourceManager.GetString("ConstantNulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ConstanteProducto() As String
            Get
                Return ResourceManager.GetString("ConstanteProducto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ContenedoresExcpecionTexto() As String
            Get
                Return ResourceManager.GetString("ContenedoresExcpecionTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Contraseña() As String
            Get
                Return ResourceManager.GetString("Contraseña", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ControlFerretero() As String
            Get
                Return ResourceManager.GetString("ControlFerretero", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Correcto() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Correcto", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Cotización_Tarea() As String
            Get
                Return ResourceManager.GetString("Cotización_Tarea", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Cross() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cross", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property CurrencyFormat() As String
            Get
                Return ResourceManager.GetString("CurrencyFormat", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CódigoPostal() As String
            Get
                Return ResourceManager.GetString("CódigoPostal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property DELETE_FROM_pvefe_WHERE_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("DELETE_FROM_pvefe_WHERE_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property De() As String
            Get
                Return ResourceManager.GetString("De", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Delete_Invclf() As String
            Get
                Return ResourceManager.GetString("Delete_Invclf", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Delete_Shape_Search_Search_Database__24x24_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete_Shape_Search_Search_Database__24x24_", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property DescripciónListaDePrecios() As String
            Get
                Return ResourceManager.GetString("DescripciónListaDePrecios", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property DomicilioMask() As String
            Get
                Return ResourceManager.GetString("DomicilioMask", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property DíasAGarantizar() As String
            Get
                Return ResourceManager.GetString("DíasAGarantizar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EDITSMALL() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EDITSMALL", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ENT_Home_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ENT_Home_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property EditarTexto() As String
            Get
                Return ResourceManager.GetString("EditarTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Editar_16_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Editar_16_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ElSoftwareEstaEjecutado() As String
            Get
                Return ResourceManager.GetString("ElSoftwareEstaEjecutado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Eliminando() As String
            Get
                Return ResourceManager.GetString("Eliminando", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Email() As String
            Get
                Return ResourceManager.GetString("Email", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EmpresaDeTrabajoConsecutivoRegEditKey() As String
            Get
                Return ResourceManager.GetString("EmpresaDeTrabajoConsecutivoRegEditKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Empresas() As String
            Get
                Return ResourceManager.GetString("Empresas", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property [Error]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Error", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ErrorAlConectar() As String
            Get
                Return ResourceManager.GetString("ErrorAlConectar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ErrorAlLeer() As String
            Get
                Return ResourceManager.GetString("ErrorAlLeer", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EspecifiqueNuevaLicencia() As String
            Get
                Return ResourceManager.GetString("EspecifiqueNuevaLicencia", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstatusCancelado() As String
            Get
                Return ResourceManager.GetString("EstatusCancelado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstatusPreliminar() As String
            Get
                Return ResourceManager.GetString("EstatusPreliminar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Estatus_Actualizando_Registro() As String
            Get
                Return ResourceManager.GetString("Estatus_Actualizando_Registro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Estatus_Actualizando_Registros() As String
            Get
                Return ResourceManager.GetString("Estatus_Actualizando_Registros", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Estatus_Agregando_Registro() As String
            Get
                Return ResourceManager.GetString("Estatus_Agregando_Registro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Estatus_Consultando_Registro() As String
            Get
                Return ResourceManager.GetString("Estatus_Consultando_Registro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Estatus_Consultando_Registros() As String
            Get
                Return ResourceManager.GetString("Estatus_Consultando_Registros", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Estatus_Error() As String
            Get
                Return ResourceManager.GetString("Estatus_Error", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Estatus_dp() As String
            Get
                Return ResourceManager.GetString("Estatus_dp", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Estilo() As String
            Get
                Return ResourceManager.GetString("Estilo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloBotón() As String
            Get
                Return ResourceManager.GetString("EstiloBotón", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloBotónFecha() As String
            Get
                Return ResourceManager.GetString("EstiloBotónFecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloButtonsBar() As String
            Get
                Return ResourceManager.GetString("EstiloButtonsBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloColorEnProgreso() As String
            Get
                Return ResourceManager.GetString("EstiloColorEnProgreso", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloColorProgresoNoTerminado() As String
            Get
                Return ResourceManager.GetString("EstiloColorProgresoNoTerminado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloColorProgresoTerminado() As String
            Get
                Return ResourceManager.GetString("EstiloColorProgresoTerminado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloDescripción() As String
            Get
                Return ResourceManager.GetString("EstiloDescripción", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloEtiqueta() As String
            Get
                Return ResourceManager.GetString("EstiloEtiqueta", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloFecha() As String
            Get
                Return ResourceManager.GetString("EstiloFecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloInformationBar() As String
            Get
                Return ResourceManager.GetString("EstiloInformationBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloInformationItemTítulo() As String
            Get
                Return ResourceManager.GetString("EstiloInformationItemTítulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloPanelWorkArea() As String
            Get
                Return ResourceManager.GetString("EstiloPanelWorkArea", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloPasosProgreso() As String
            Get
                Return ResourceManager.GetString("EstiloPasosProgreso", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloShadowPanel() As String
            Get
                Return ResourceManager.GetString("EstiloShadowPanel", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloStatusBar() As String
            Get
                Return ResourceManager.GetString("EstiloStatusBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloStatusBarItem() As String
            Get
                Return ResourceManager.GetString("EstiloStatusBarItem", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloStatusBarProgreso() As String
            Get
                Return ResourceManager.GetString("EstiloStatusBarProgreso", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloSuperTooltip() As String
            Get
                Return ResourceManager.GetString("EstiloSuperTooltip", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloSwitch() As String
            Get
                Return ResourceManager.GetString("EstiloSwitch", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloToolBar() As String
            Get
                Return ResourceManager.GetString("EstiloToolBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EstiloToolItem() As String
            Get
                Return ResourceManager.GetString("EstiloToolItem", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Etiquetar_11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Etiquetar_11", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ExcepciónBaseDatos25() As String
            Get
                Return ResourceManager.GetString("ExcepciónBaseDatos25", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property [Exit]() As String
            Get
                Return ResourceManager.GetString("Exit", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Extraction_16() As String
            Get
                Return ResourceManager.GetString("Extraction_16", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property F2() As String
            Get
                Return ResourceManager.GetString("F2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FROM_Invclf() As String
            Get
                Return ResourceManager.GetString("FROM_Invclf", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FacturaGlobal() As String
            Get
                Return ResourceManager.GetString("FacturaGlobal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Fax() As String
            Get
                Return ResourceManager.GetString("Fax", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FeatherPodcast() As String
            Get
                Return ResourceManager.GetString("FeatherPodcast", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FeatherSearch() As String
            Get
                Return ResourceManager.GetString("FeatherSearch", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FeatherTouch2() As String
            Get
                Return ResourceManager.GetString("FeatherTouch2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FeatherUsers() As String
            Get
                Return ResourceManager.GetString("FeatherUsers", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Fedora() As String
            Get
                Return ResourceManager.GetString("Fedora", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FileExtensionChm() As String
            Get
                Return ResourceManager.GetString("FileExtensionChm", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FileExtensionXml() As String
            Get
                Return ResourceManager.GetString("FileExtensionXml", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property File_16() As String
            Get
                Return ResourceManager.GetString("File_16", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FiltroClasificaciónFin() As String
            Get
                Return ResourceManager.GetString("FiltroClasificaciónFin", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FiltroClasificaciónInicio() As String
            Get
                Return ResourceManager.GetString("FiltroClasificaciónInicio", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FiltroParaSubPropietario() As String
            Get
                Return ResourceManager.GetString("FiltroParaSubPropietario", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FiltroUsoCFDI() As String
            Get
                Return ResourceManager.GetString("FiltroUsoCFDI", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FiltrosIngresosGerenciales() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FiltrosIngresosGerenciales", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Find() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Find", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property FindWindow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FindWindow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Font() As String
            Get
                Return ResourceManager.GetString("Font", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FontFamily() As String
            Get
                Return ResourceManager.GetString("FontFamily", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FontFamilyBold() As String
            Get
                Return ResourceManager.GetString("FontFamilyBold", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FontFamilyGeneral() As String
            Get
                Return ResourceManager.GetString("FontFamilyGeneral", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FontName() As String
            Get
                Return ResourceManager.GetString("FontName", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Font_12() As String
            Get
                Return ResourceManager.GetString("Font_12", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Font_13() As String
            Get
                Return ResourceManager.GetString("Font_13", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Font_8() As String
            Get
                Return ResourceManager.GetString("Font_8", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FormasDePago_40x40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormasDePago_40x40", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property FormatoEnteroSinDecimales() As String
            Get
                Return ResourceManager.GetString("FormatoEnteroSinDecimales", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FormatoNoTextoNoVersionPunto() As String
            Get
                Return ResourceManager.GetString("FormatoNoTextoNoVersionPunto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Formato_Entero2() As String
            Get
                Return ResourceManager.GetString("Formato_Entero2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Formato_FechaMySQL_Completo() As String
            Get
                Return ResourceManager.GetString("Formato_FechaMySQL_Completo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Formato_Moneda2() As String
            Get
                Return ResourceManager.GetString("Formato_Moneda2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Forms16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Forms16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property GlobalForm_Distintivo_F() As String
            Get
                Return ResourceManager.GetString("GlobalForm_Distintivo_F", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property GlobalForm_Distintivo_RFC() As String
            Get
                Return ResourceManager.GetString("GlobalForm_Distintivo_RFC", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Guardando() As String
            Get
                Return ResourceManager.GetString("Guardando", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property GuardarCerrarCambiosPregunta() As String
            Get
                Return ResourceManager.GetString("GuardarCerrarCambiosPregunta", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property GuardarTexto() As String
            Get
                Return ResourceManager.GetString("GuardarTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property GuionYComilla() As String
            Get
                Return ResourceManager.GetString("GuionYComilla", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Halfagain() As String
            Get
                Return ResourceManager.GetString("Halfagain", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Help() As String
            Get
                Return ResourceManager.GetString("Help", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property HelpID_StrEmpty() As String
            Get
                Return ResourceManager.GetString("HelpID_StrEmpty", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property HelpIdForma() As String
            Get
                Return ResourceManager.GetString("HelpIdForma", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ICO24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ICO24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ICONO_BUSCAR_PNG() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ICONO_BUSCAR_PNG", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ID() As String
            Get
                Return ResourceManager.GetString("ID", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ID_aspecto() As String
            Get
                Return ResourceManager.GetString("ID_aspecto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ID_aspecto_origen_registro() As String
            Get
                Return ResourceManager.GetString("ID_aspecto_origen_registro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property IMG_Find_16X16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("IMG_Find_16X16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property [IN]() As String
            Get
                Return ResourceManager.GetString("IN", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property INSERT_INTO_pvefe_VALUES_pvefe_seg_suc_pvefe_seg_pvefe_seg_caj_pvefe_seg_pvefe_seg_tip_pvefe_seg_pvefe_seg_fch_pvefe_seg_pvefe_seg_com_pvefe_seg_pvefe_seg_tot_pvefe_seg_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("INSERT_INTO_pvefe_VALUES_pvefe_seg_suc_pvefe_seg_pvefe_seg_caj_pvefe_seg_pvefe_seg_tip_pvefe_seg_pvefe_seg_fch_pvefe_seg_pvefe_seg_com_pvefe_seg_pvefe_seg_tot_pvefe_seg_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property IconoClientes() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("IconoClientes", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property IconoDobleBullet() As String
            Get
                Return ResourceManager.GetString("IconoDobleBullet", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Iconos_16x16_17() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos_16x16_17", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Iconos_Filtro() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos_Filtro", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Ii1_Título() As String
            Get
                Return ResourceManager.GetString("Ii1_Título", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ImagenBusquedaMini() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImagenBusquedaMini", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ImagenDescripción() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImagenDescripción", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ImagenExcel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImagenExcel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ImagenFondoRuta() As String
            Get
                Return ResourceManager.GetString("ImagenFondoRuta", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ImagenFondoRutaAlterna() As String
            Get
                Return ResourceManager.GetString("ImagenFondoRutaAlterna", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ImagenInformación() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImagenInformación", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Info_05() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Info_05", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Info_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Info_32x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Informacion() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Informacion", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property InformacionUsuarios() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("InformacionUsuarios", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Información_11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Información_11", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property InformationBar() As String
            Get
                Return ResourceManager.GetString("InformationBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property InformationItemTitulo() As String
            Get
                Return ResourceManager.GetString("InformationItemTitulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Information_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Information_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Information_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Information_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Information_blue() As String
            Get
                Return ResourceManager.GetString("Information_blue", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Insert_Invclf() As String
            Get
                Return ResourceManager.GetString("Insert_Invclf", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Insertando() As String
            Get
                Return ResourceManager.GetString("Insertando", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Instagram() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Instagram", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property InstruccionesPrecios() As String
            Get
                Return ResourceManager.GetString("InstruccionesPrecios", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Inventory() As String
            Get
                Return ResourceManager.GetString("Inventory", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property JALRINIX() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("JALRINIX", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property JadeRosa_sombra_24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("JadeRosa_sombra_24x24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property KIP_CatálogoBanco() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KIP_CatálogoBanco", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property KP_Actualizar() As String
            Get
                Return ResourceManager.GetString("KP_Actualizar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property KP_Cancelar() As String
            Get
                Return ResourceManager.GetString("KP_Cancelar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property KP_CatalogoFiscal() As String
            Get
                Return ResourceManager.GetString("KP_CatalogoFiscal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property KP_Editar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KP_Editar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property KP_Insertar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KP_Insertar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property KP_eCatalogueFit_Regular() As String
            Get
                Return ResourceManager.GetString("KP_eCatalogueFit_Regular", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property KeyPreferences() As String
            Get
                Return ResourceManager.GetString("KeyPreferences", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LOGO_NEGOCIACIÓN_PAPELES_H_PNG() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LOGO_NEGOCIACIÓN_PAPELES_H_PNG", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property LabelX() As String
            Get
                Return ResourceManager.GetString("LabelX", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LabelXTipoTab() As String
            Get
                Return ResourceManager.GetString("LabelXTipoTab", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LasAccionesEnPasadasEn() As String
            Get
                Return ResourceManager.GetString("LasAccionesEnPasadasEn", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LblBusquedaNormal() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LblBusquedaNormal", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Leyendo() As String
            Get
                Return ResourceManager.GetString("Leyendo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LicenciaActivada() As String
            Get
                Return ResourceManager.GetString("LicenciaActivada", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LicenciaInvalida() As String
            Get
                Return ResourceManager.GetString("LicenciaInvalida", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LicenseKey() As String
            Get
                Return ResourceManager.GetString("LicenseKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ListDocuments() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ListDocuments", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ListIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ListIcon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property List_16() As String
            Get
                Return ResourceManager.GetString("List_16", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Lista() As String
            Get
                Return ResourceManager.GetString("Lista", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Lista24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lista24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ListaCampos() As String
            Get
                Return ResourceManager.GetString("ListaCampos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ListaCamposForFindRecord() As String
            Get
                Return ResourceManager.GetString("ListaCamposForFindRecord", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ListaCamposForReportsCompleta() As String
            Get
                Return ResourceManager.GetString("ListaCamposForReportsCompleta", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ListaDeMárgenesDescripción() As String
            Get
                Return ResourceManager.GetString("ListaDeMárgenesDescripción", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ListaDeMárgenesTítulo() As String
            Get
                Return ResourceManager.GetString("ListaDeMárgenesTítulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ListaDeMárgenes_Name() As String
            Get
                Return ResourceManager.GetString("ListaDeMárgenes_Name", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ListaDePrecios() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ListaDePrecios", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ListaPreciosDescripción() As String
            Get
                Return ResourceManager.GetString("ListaPreciosDescripción", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Llave() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Llave", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Loading() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Loading", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Localization() As String
            Get
                Return ResourceManager.GetString("Localization", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Localize() As String
            Get
                Return ResourceManager.GetString("Localize", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LugoListo() As String
            Get
                Return ResourceManager.GetString("LugoListo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MISC_Error_Inesperado() As String
            Get
                Return ResourceManager.GetString("MISC_Error_Inesperado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0000() As String
            Get
                Return ResourceManager.GetString("ML_0000", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0038() As String
            Get
                Return ResourceManager.GetString("ML_0038", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0057() As String
            Get
                Return ResourceManager.GetString("ML_0057", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0069() As String
            Get
                Return ResourceManager.GetString("ML_0069", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0073() As String
            Get
                Return ResourceManager.GetString("ML_0073", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0074() As String
            Get
                Return ResourceManager.GetString("ML_0074", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0134() As String
            Get
                Return ResourceManager.GetString("ML_0134", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0152() As String
            Get
                Return ResourceManager.GetString("ML_0152", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0168() As String
            Get
                Return ResourceManager.GetString("ML_0168", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0170() As String
            Get
                Return ResourceManager.GetString("ML_0170", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0279() As String
            Get
                Return ResourceManager.GetString("ML_0279", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0294() As String
            Get
                Return ResourceManager.GetString("ML_0294", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0304() As String
            Get
                Return ResourceManager.GetString("ML_0304", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0305() As String
            Get
                Return ResourceManager.GetString("ML_0305", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0306() As String
            Get
                Return ResourceManager.GetString("ML_0306", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0307() As String
            Get
                Return ResourceManager.GetString("ML_0307", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0320() As String
            Get
                Return ResourceManager.GetString("ML_0320", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0330() As String
            Get
                Return ResourceManager.GetString("ML_0330", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0338() As String
            Get
                Return ResourceManager.GetString("ML_0338", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0435() As String
            Get
                Return ResourceManager.GetString("ML_0435", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ML_0489() As String
            Get
                Return ResourceManager.GetString("ML_0489", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MargenTexto() As String
            Get
                Return ResourceManager.GetString("MargenTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Mascara1() As String
            Get
                Return ResourceManager.GetString("Mascara1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Mensaje() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Mensaje", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property MensajeAccionPermitidaTitulo() As String
            Get
                Return ResourceManager.GetString("MensajeAccionPermitidaTitulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeActualizandoConfiguraciónDNS() As String
            Get
                Return ResourceManager.GetString("MensajeActualizandoConfiguraciónDNS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeAviso() As String
            Get
                Return ResourceManager.GetString("MensajeAviso", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeCargandoAvisosLicencia() As String
            Get
                Return ResourceManager.GetString("MensajeCargandoAvisosLicencia", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeCerrandoAplicación() As String
            Get
                Return ResourceManager.GetString("MensajeCerrandoAplicación", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeClasificacionClaveAscendente() As String
            Get
                Return ResourceManager.GetString("MensajeClasificacionClaveAscendente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConfiguraciónInicialBaseDeDatosOnePay() As String
            Get
                Return ResourceManager.GetString("MensajeConfiguraciónInicialBaseDeDatosOnePay", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConfiguraciónInicialBaseDeDatosSistema() As String
            Get
                Return ResourceManager.GetString("MensajeConfiguraciónInicialBaseDeDatosSistema", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConfiguraciónInicialComponentes() As String
            Get
                Return ResourceManager.GetString("MensajeConfiguraciónInicialComponentes", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConfiguraiónInicialHerramientas() As String
            Get
                Return ResourceManager.GetString("MensajeConfiguraiónInicialHerramientas", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConsultaDeConfiguracionDeSistema() As String
            Get
                Return ResourceManager.GetString("MensajeConsultaDeConfiguracionDeSistema", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConsultaDeLicencias() As String
            Get
                Return ResourceManager.GetString("MensajeConsultaDeLicencias", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConsultandoDisponibilidadDelSistemaCorresponsal() As String
            Get
                Return ResourceManager.GetString("MensajeConsultandoDisponibilidadDelSistemaCorresponsal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConsultandoLicenciaEnLicenciasManager() As String
            Get
                Return ResourceManager.GetString("MensajeConsultandoLicenciaEnLicenciasManager", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConsultandoLicenciaNuovoPay() As String
            Get
                Return ResourceManager.GetString("MensajeConsultandoLicenciaNuovoPay", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeConsultandoLicenciaWhatsApp() As String
            Get
                Return ResourceManager.GetString("MensajeConsultandoLicenciaWhatsApp", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeErrorCambioDePrecios() As String
            Get
                Return ResourceManager.GetString("MensajeErrorCambioDePrecios", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeErrorGrabarPrecios() As String
            Get
                Return ResourceManager.GetString("MensajeErrorGrabarPrecios", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeErrorOperacion() As String
            Get
                Return ResourceManager.GetString("MensajeErrorOperacion", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeEsperando() As String
            Get
                Return ResourceManager.GetString("MensajeEsperando", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeFacturaElectrónicaTexto() As String
            Get
                Return ResourceManager.GetString("MensajeFacturaElectrónicaTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeFacturaElectrónicaTítulo() As String
            Get
                Return ResourceManager.GetString("MensajeFacturaElectrónicaTítulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeSalirSinGuardar() As String
            Get
                Return ResourceManager.GetString("MensajeSalirSinGuardar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeSeparadorDispoinble() As String
            Get
                Return ResourceManager.GetString("MensajeSeparadorDispoinble", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeSinIdentificación() As String
            Get
                Return ResourceManager.GetString("MensajeSinIdentificación", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeTextoLicenciasDemostrativa() As String
            Get
                Return ResourceManager.GetString("MensajeTextoLicenciasDemostrativa", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeTextoLicenciasPorVencer() As String
            Get
                Return ResourceManager.GetString("MensajeTextoLicenciasPorVencer", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeTextoLicenciasPorVencerV2() As String
            Get
                Return ResourceManager.GetString("MensajeTextoLicenciasPorVencerV2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeTextoNotificationPACNotConfiguration() As String
            Get
                Return ResourceManager.GetString("MensajeTextoNotificationPACNotConfiguration", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeTítuloLicenciasDemostrativa() As String
            Get
                Return ResourceManager.GetString("MensajeTítuloLicenciasDemostrativa", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeTítuloLicenciasPorVencer() As String
            Get
                Return ResourceManager.GetString("MensajeTítuloLicenciasPorVencer", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeTítuloNotificationPACNotConfiguration() As String
            Get
                Return ResourceManager.GetString("MensajeTítuloNotificationPACNotConfiguration", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Mensaje_ObteniendoInformación() As String
            Get
                Return ResourceManager.GetString("Mensaje_ObteniendoInformación", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Mes() As String
            Get
                Return ResourceManager.GetString("Mes", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Money() As String
            Get
                Return ResourceManager.GetString("Money", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Monitor32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Monitor32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Montly() As String
            Get
                Return ResourceManager.GetString("Montly", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MovimientosCaja_ctrEstatus_Movimientocancelado() As String
            Get
                Return ResourceManager.GetString("MovimientosCaja_ctrEstatus_Movimientocancelado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Cancelar() As String
            Get
                Return ResourceManager.GetString("Movimientos_Cancelar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_FormText() As String
            Get
                Return ResourceManager.GetString("Movimientos_FormText", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_OrderByCargadoDeMovimientos() As String
            Get
                Return ResourceManager.GetString("Movimientos_OrderByCargadoDeMovimientos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_OrderBySearchProveedor() As String
            Get
                Return ResourceManager.GetString("Movimientos_OrderBySearchProveedor", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Orderby_Reporte() As String
            Get
                Return ResourceManager.GetString("Movimientos_Orderby_Reporte", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_TipoMovimientoInicio() As String
            Get
                Return ResourceManager.GetString("Movimientos_TipoMovimientoInicio", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_TipoMovimientoNext() As String
            Get
                Return ResourceManager.GetString("Movimientos_TipoMovimientoNext", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_CarcadoDeMovimientos1() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_CarcadoDeMovimientos1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_CarcadoDeMovimientos2() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_CarcadoDeMovimientos2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_CarcadoDeMovimientos3() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_CarcadoDeMovimientos3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_Reporte1() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_Reporte1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_Reporte2() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_Reporte2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_Reporte3() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_Reporte3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_Reporte4() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_Reporte4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_SearchFolio() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_SearchFolio", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_SearchFolio2() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_SearchFolio2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_SearchFolio3() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_SearchFolio3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_SearchFolio4() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_SearchFolio4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_SearchProveedor1() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_SearchProveedor1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_SearchProveedor2() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_SearchProveedor2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_Where_SearchProveedor3() As String
            Get
                Return ResourceManager.GetString("Movimientos_Where_SearchProveedor3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_ctrTipo_DisplayMember() As String
            Get
                Return ResourceManager.GetString("Movimientos_ctrTipo_DisplayMember", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Movimientos_ctrTipo_Value() As String
            Get
                Return ResourceManager.GetString("Movimientos_ctrTipo_Value", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MpImpresionesPrincipales() As String
            Get
                Return ResourceManager.GetString("MpImpresionesPrincipales", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Ms_3_id() As String
            Get
                Return ResourceManager.GetString("Ms_3_id", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Ms_4_ToolUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ms_4_ToolUp", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Må784() As String
            Get
                Return ResourceManager.GetString("Må784", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Må785() As String
            Get
                Return ResourceManager.GetString("Må785", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Må786() As String
            Get
                Return ResourceManager.GetString("Må786", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Må787() As String
            Get
                Return ResourceManager.GetString("Må787", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Må788() As String
            Get
                Return ResourceManager.GetString("Må788", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Må789() As String
            Get
                Return ResourceManager.GetString("Må789", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Må790() As String
            Get
                Return ResourceManager.GetString("Må790", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Må791() As String
            Get
                Return ResourceManager.GetString("Må791", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Må792() As String
            Get
                Return ResourceManager.GetString("Må792", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NavegadorCambiosActualizados() As String
            Get
                Return ResourceManager.GetString("NavegadorCambiosActualizados", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NavegadorSinPermisosEditar() As String
            Get
                Return ResourceManager.GetString("NavegadorSinPermisosEditar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NavegadorYaActualizadoCompatible() As String
            Get
                Return ResourceManager.GetString("NavegadorYaActualizadoCompatible", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Negocio() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Negocio", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property New2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("New2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property NingunError() As String
            Get
                Return ResourceManager.GetString("NingunError", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Ninguna() As String
            Get
                Return ResourceManager.GetString("Ninguna", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NoAttributeCode() As String
            Get
                Return ResourceManager.GetString("NoAttributeCode", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NoAttributeLocalizedTextCode() As String
            Get
                Return ResourceManager.GetString("NoAttributeLocalizedTextCode", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Nombre() As String
            Get
                Return ResourceManager.GetString("Nombre", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NombreColonia() As String
            Get
                Return ResourceManager.GetString("NombreColonia", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NombreForma() As String
            Get
                Return ResourceManager.GetString("NombreForma", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NombreFuente() As String
            Get
                Return ResourceManager.GetString("NombreFuente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NombreHelp() As String
            Get
                Return ResourceManager.GetString("NombreHelp", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NulString() As String
            Get
                Return ResourceManager.GetString("NulString", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Número1() As String
            Get
                Return ResourceManager.GetString("Número1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NúmerosDeSerie() As String
            Get
                Return ResourceManager.GetString("NúmerosDeSerie", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ObjectPortEstaciónCalidades() As String
            Get
                Return ResourceManager.GetString("ObjectPortEstaciónCalidades", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property OpenWithProgramsSymbol() As String
            Get
                Return ResourceManager.GetString("OpenWithProgramsSymbol", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property OrLowC() As String
            Get
                Return ResourceManager.GetString("OrLowC", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property OrdenArtículos() As String
            Get
                Return ResourceManager.GetString("OrdenArtículos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property OrderByCadena200() As String
            Get
                Return ResourceManager.GetString("OrderByCadena200", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property OrderByDefault() As String
            Get
                Return ResourceManager.GetString("OrderByDefault", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property OrderByDetalleMovimiento() As String
            Get
                Return ResourceManager.GetString("OrderByDetalleMovimiento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property OrderByNoMovimientoAbreviado() As String
            Get
                Return ResourceManager.GetString("OrderByNoMovimientoAbreviado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Original() As String
            Get
                Return ResourceManager.GetString("Original", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PARÁMETRO_Movimiento() As String
            Get
                Return ResourceManager.GetString("PARÁMETRO_Movimiento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PARÁMETRO_Módulo() As String
            Get
                Return ResourceManager.GetString("PARÁMETRO_Módulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PARÁMETRO_Siguiente() As String
            Get
                Return ResourceManager.GetString("PARÁMETRO_Siguiente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PARÁMETRO_Sucursal() As String
            Get
                Return ResourceManager.GetString("PARÁMETRO_Sucursal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PaisCodigoPostal() As String
            Get
                Return ResourceManager.GetString("PaisCodigoPostal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PalabraA() As String
            Get
                Return ResourceManager.GetString("PalabraA", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PanelButtonsBar() As String
            Get
                Return ResourceManager.GetString("PanelButtonsBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PanelWorkArea() As String
            Get
                Return ResourceManager.GetString("PanelWorkArea", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Parámetros() As String
            Get
                Return ResourceManager.GetString("Parámetros", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ParámetrosListaActualizarList() As String
            Get
                Return ResourceManager.GetString("ParámetrosListaActualizarList", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ParámetrosListaMenúExpandedList() As String
            Get
                Return ResourceManager.GetString("ParámetrosListaMenúExpandedList", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ParámetrosPuertoComandasRegEditKey() As String
            Get
                Return ResourceManager.GetString("ParámetrosPuertoComandasRegEditKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Periodicidad() As String
            Get
                Return ResourceManager.GetString("Periodicidad", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PermisoEliminar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PermisoEliminar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property PermisoLectura() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PermisoLectura", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property PermisoModificar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PermisoModificar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Person() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Person", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property PopupItem() As String
            Get
                Return ResourceManager.GetString("PopupItem", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Price_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Price_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Prm_P_iclf_app_inc() As String
            Get
                Return ResourceManager.GetString("Prm_P_iclf_app_inc", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Prm_P_iclf_cod() As String
            Get
                Return ResourceManager.GetString("Prm_P_iclf_cod", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Prm_P_iclf_dia_gar() As String
            Get
                Return ResourceManager.GetString("Prm_P_iclf_dia_gar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Prm_P_iclf_nom() As String
            Get
                Return ResourceManager.GetString("Prm_P_iclf_nom", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Proceso_Terminado() As String
            Get
                Return ResourceManager.GetString("Proceso_Terminado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationCarruselHeader() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationCarruselHeader", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationFolio() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationFolio", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationFolioKey() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationFolioKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationLicense() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationLicense", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationLicenseKey() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationLicenseKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationNombre() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationNombre", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationProvider() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationProvider", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationProviderDefaultValue() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationProviderDefaultValue", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationProviderKey() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationProviderKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationProviderSucursal() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationProviderSucursal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationUser() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationUser", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationUserDefaultValue() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationUserDefaultValue", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProductAndCopyrightInformationUserKey() As String
            Get
                Return ResourceManager.GetString("ProductAndCopyrightInformationUserKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProgresoCircularEspecial() As String
            Get
                Return ResourceManager.GetString("ProgresoCircularEspecial", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProjectClosePar() As String
            Get
                Return ResourceManager.GetString("ProjectClosePar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProjectComma() As String
            Get
                Return ResourceManager.GetString("ProjectComma", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PropiedadButtonImagenColor() As String
            Get
                Return ResourceManager.GetString("PropiedadButtonImagenColor", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PuntoDeVenta_Efectivo_Fecha() As String
            Get
                Return ResourceManager.GetString("PuntoDeVenta_Efectivo_Fecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Quarterly() As String
            Get
                Return ResourceManager.GetString("Quarterly", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property RFC() As String
            Get
                Return ResourceManager.GetString("RFC", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property RFCFormat() As String
            Get
                Return ResourceManager.GetString("RFCFormat", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Reemplazar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Reemplazar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Región() As String
            Get
                Return ResourceManager.GetString("Región", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property RenglonesOrderBy() As String
            Get
                Return ResourceManager.GetString("RenglonesOrderBy", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property RenglonesProveedor() As String
            Get
                Return ResourceManager.GetString("RenglonesProveedor", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Reporte() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Reporte", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Reports_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Reports_32x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Reset() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Reset", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SEARCHSMALL() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SEARCHSMALL", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SELECT_() As String
            Get
                Return ResourceManager.GetString("SELECT_", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SELECT_FROM() As String
            Get
                Return ResourceManager.GetString("SELECT_FROM", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SENTENCIA_INSERT_TABLA_FOLIOS() As String
            Get
                Return ResourceManager.GetString("SENTENCIA_INSERT_TABLA_FOLIOS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SI() As String
            Get
                Return ResourceManager.GetString("SI", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SUFIJO_LLAVE_ORIGINAL() As String
            Get
                Return ResourceManager.GetString("SUFIJO_LLAVE_ORIGINAL", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Salir() As String
            Get
                Return ResourceManager.GetString("Salir", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Sat_Aduana_Codigo() As String
            Get
                Return ResourceManager.GetString("Sat_Aduana_Codigo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Sat_Aduana_Nombre_W() As String
            Get
                Return ResourceManager.GetString("Sat_Aduana_Nombre_W", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Sat_Aduana_Titulo_W() As String
            Get
                Return ResourceManager.GetString("Sat_Aduana_Titulo_W", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ScaleButtonX01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ScaleButtonX01", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ScaleImage12x12_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ScaleImage12x12_", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SearchIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SearchIcon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SearchTextBoxX() As String
            Get
                Return ResourceManager.GetString("SearchTextBoxX", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Seleccionar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Seleccionar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SeleccionarComprasVentas_Where() As String
            Get
                Return ResourceManager.GetString("SeleccionarComprasVentas_Where", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Seleccionar_Descripción() As String
            Get
                Return ResourceManager.GetString("Seleccionar_Descripción", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Seleccionar_DescripciónParámetroCódigo() As String
            Get
                Return ResourceManager.GetString("Seleccionar_DescripciónParámetroCódigo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Seleccionar_DescripciónParámetroDescripción() As String
            Get
                Return ResourceManager.GetString("Seleccionar_DescripciónParámetroDescripción", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Seleccionar_DescripciónParámetroTipo() As String
            Get
                Return ResourceManager.GetString("Seleccionar_DescripciónParámetroTipo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Seleccionar_FormatoCódigo() As String
            Get
                Return ResourceManager.GetString("Seleccionar_FormatoCódigo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Seleccionar_Orden() As String
            Get
                Return ResourceManager.GetString("Seleccionar_Orden", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Seleccionar_WhereCódigo() As String
            Get
                Return ResourceManager.GetString("Seleccionar_WhereCódigo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SelecciónUsoCFDI() As String
            Get
                Return ResourceManager.GetString("SelecciónUsoCFDI", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property [Select]() As String
            Get
                Return ResourceManager.GetString("Select", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Selection() As String
            Get
                Return ResourceManager.GetString("Selection", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Settings_16() As String
            Get
                Return ResourceManager.GetString("Settings_16", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ShadowPanel() As String
            Get
                Return ResourceManager.GetString("ShadowPanel", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Siguiente32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Siguiente32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Siguiente_Inactive() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Siguiente_Inactive", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SistemaDemo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SistemaDemo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SolicitandoDocumentos() As String
            Get
                Return ResourceManager.GetString("SolicitandoDocumentos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SplashScreen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SplashScreen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Sql_From_TABLA_FOLIOS() As String
            Get
                Return ResourceManager.GetString("Sql_From_TABLA_FOLIOS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Sql_Select() As String
            Get
                Return ResourceManager.GetString("Sql_Select", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Sql_Update_TABLA_FOLIOS() As String
            Get
                Return ResourceManager.GetString("Sql_Update_TABLA_FOLIOS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Sql_Where_TABLA_FOLIOS() As String
            Get
                Return ResourceManager.GetString("Sql_Where_TABLA_FOLIOS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Square_Yellow_10() As String
            Get
                Return ResourceManager.GetString("Square_Yellow_10", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property StatusBar() As String
            Get
                Return ResourceManager.GetString("StatusBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property StatusBarMessage() As String
            Get
                Return ResourceManager.GetString("StatusBarMessage", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property StatusBarProgreso() As String
            Get
                Return ResourceManager.GetString("StatusBarProgreso", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property StiLicenseKey() As String
            Get
                Return ResourceManager.GetString("StiLicenseKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SuPeriodoDeUsoHaExpirado() As String
            Get
                Return ResourceManager.GetString("SuPeriodoDeUsoHaExpirado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SuSistemaNonDueCo() As String
            Get
                Return ResourceManager.GetString("SuSistemaNonDueCo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SuperTooltip() As String
            Get
                Return ResourceManager.GetString("SuperTooltip", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Suspensivos() As String
            Get
                Return ResourceManager.GetString("Suspensivos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Symbol() As String
            Get
                Return ResourceManager.GetString("Symbol", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SystemProfileXmlNodo() As String
            Get
                Return ResourceManager.GetString("SystemProfileXmlNodo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SímboloAceptar() As String
            Get
                Return ResourceManager.GetString("SímboloAceptar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SímboloCancelar() As String
            Get
                Return ResourceManager.GetString("SímboloCancelar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SímboloFecha() As String
            Get
                Return ResourceManager.GetString("SímboloFecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SímboloTítulo() As String
            Get
                Return ResourceManager.GetString("SímboloTítulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Tag2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Tag2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Telefono() As String
            Get
                Return ResourceManager.GetString("Telefono", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Teléfono() As String
            Get
                Return ResourceManager.GetString("Teléfono", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property [Text]() As String
            Get
                Return ResourceManager.GetString("Text", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextBoxBorder() As String
            Get
                Return ResourceManager.GetString("TextBoxBorder", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextLoadControlsSuccess() As String
            Get
                Return ResourceManager.GetString("TextLoadControlsSuccess", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfaces() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfaces", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesART() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesART", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesBase() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesBase", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesCLF() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesCLF", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesCOMPRO() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesCOMPRO", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesKIT() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesKIT", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesMOV() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesMOV", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesMOVCSV() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesMOVCSV", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesMOVMENSAJE() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesMOVMENSAJE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesNIV() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesNIV", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesPRE() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesPRE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextMensajeInterfacesVENCLI() As String
            Get
                Return ResourceManager.GetString("TextMensajeInterfacesVENCLI", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoAceptar() As String
            Get
                Return ResourceManager.GetString("TextoAceptar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoAlFecha() As String
            Get
                Return ResourceManager.GetString("TextoAlFecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoApagado() As String
            Get
                Return ResourceManager.GetString("TextoApagado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoAño() As String
            Get
                Return ResourceManager.GetString("TextoAño", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoCancelar() As String
            Get
                Return ResourceManager.GetString("TextoCancelar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoDelFecha() As String
            Get
                Return ResourceManager.GetString("TextoDelFecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoDescripción() As String
            Get
                Return ResourceManager.GetString("TextoDescripción", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoDía() As String
            Get
                Return ResourceManager.GetString("TextoDía", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoEncendido() As String
            Get
                Return ResourceManager.GetString("TextoEncendido", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoFinalizar() As String
            Get
                Return ResourceManager.GetString("TextoFinalizar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoIncluirSeries() As String
            Get
                Return ResourceManager.GetString("TextoIncluirSeries", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoMarcaDeAgua() As String
            Get
                Return ResourceManager.GetString("TextoMarcaDeAgua", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoMes() As String
            Get
                Return ResourceManager.GetString("TextoMes", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoSeccionNegrita() As String
            Get
                Return ResourceManager.GetString("TextoSeccionNegrita", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoSemana() As String
            Get
                Return ResourceManager.GetString("TextoSemana", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TextoTítulo() As String
            Get
                Return ResourceManager.GetString("TextoTítulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TipoTexto() As String
            Get
                Return ResourceManager.GetString("TipoTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ToolBar() As String
            Get
                Return ResourceManager.GetString("ToolBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ToolItemDescription() As String
            Get
                Return ResourceManager.GetString("ToolItemDescription", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ToolItemStandard() As String
            Get
                Return ResourceManager.GetString("ToolItemStandard", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Trayendo_Datos() As String
            Get
                Return ResourceManager.GetString("Trayendo_Datos", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TítuloCambioDePrecios() As String
            Get
                Return ResourceManager.GetString("TítuloCambioDePrecios", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TítuloError() As String
            Get
                Return ResourceManager.GetString("TítuloError", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TítuloLicenciaActivada() As String
            Get
                Return ResourceManager.GetString("TítuloLicenciaActivada", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TítuloLicenciaInvalida() As String
            Get
                Return ResourceManager.GetString("TítuloLicenciaInvalida", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TítuloListaDePrecios() As String
            Get
                Return ResourceManager.GetString("TítuloListaDePrecios", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property UPDATE_pvefe_SET() As String
            Get
                Return ResourceManager.GetString("UPDATE_pvefe_SET", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Ubicacion() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ubicacion", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Ubicación() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ubicación", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Update_Invclf() As String
            Get
                Return ResourceManager.GetString("Update_Invclf", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property UsoDelCFDINombre() As String
            Get
                Return ResourceManager.GetString("UsoDelCFDINombre", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Uso_CFDI() As String
            Get
                Return ResourceManager.GetString("Uso_CFDI", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property UsuarioCodigoPostal() As String
            Get
                Return ResourceManager.GetString("UsuarioCodigoPostal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Vacio() As String
            Get
                Return ResourceManager.GetString("Vacio", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Vacío() As String
            Get
                Return ResourceManager.GetString("Vacío", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ValidarClavesLada() As String
            Get
                Return ResourceManager.GetString("ValidarClavesLada", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ValorSwitch() As String
            Get
                Return ResourceManager.GetString("ValorSwitch", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property VariableX() As String
            Get
                Return ResourceManager.GetString("VariableX", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Vendedores() As String
            Get
                Return ResourceManager.GetString("Vendedores", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Ventas_Documentos_Fecha() As String
            Get
                Return ResourceManager.GetString("Ventas_Documentos_Fecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property VersiónAplicaciónFormato() As String
            Get
                Return ResourceManager.GetString("VersiónAplicaciónFormato", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property VersiónKey() As String
            Get
                Return ResourceManager.GetString("VersiónKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property View2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("View2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property VisualStudio2012Blue() As String
            Get
                Return ResourceManager.GetString("VisualStudio2012Blue", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property WHERE_pvefe_suc_pvefe_seg_pvefe_seg_AND_pvefe_caj_pvefe_seg_pvefe_seg_AND_pvefe_tip_pvefe_seg_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("WHERE_pvefe_suc_pvefe_seg_pvefe_seg_AND_pvefe_caj_pvefe_seg_pvefe_seg_AND_pvefe_tip_pvefe_seg_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Where_iclf_cod_Equal_prm_P_iclf_cod() As String
            Get
                Return ResourceManager.GetString("Where_iclf_cod_Equal_prm_P_iclf_cod", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Windows_16x16() As String
            Get
                Return ResourceManager.GetString("Windows_16x16", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property XmlBuscarColoniasAutomáticamente() As String
            Get
                Return ResourceManager.GetString("XmlBuscarColoniasAutomáticamente", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property XmlCadenaCSP() As String
            Get
                Return ResourceManager.GetString("XmlCadenaCSP", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property XmlDevComponentsLicenseKey() As String
            Get
                Return ResourceManager.GetString("XmlDevComponentsLicenseKey", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property XmlUIStyle() As String
            Get
                Return ResourceManager.GetString("XmlUIStyle", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property YYYY() As String
            Get
                Return ResourceManager.GetString("YYYY", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property YearFormat() As String
            Get
                Return ResourceManager.GetString("YearFormat", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Zenritor32() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Zenritor32", resourceCulture), System.Drawing.Icon)
            End Get
        End Property
        Friend ReadOnly Property ZenritorDefEstiloXml() As String
            Get
                Return ResourceManager.GetString("ZenritorDefEstiloXml", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ZenritorDefaultStyleXml() As String
            Get
                Return ResourceManager.GetString("ZenritorDefaultStyleXml", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ZenritorEstilo() As String
            Get
                Return ResourceManager.GetString("ZenritorEstilo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ZenritorRegistroDirectorio() As String
            Get
                Return ResourceManager.GetString("ZenritorRegistroDirectorio", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Zoom() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zoom", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Zoom_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zoom_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property _128_ManageUsers() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_128_ManageUsers", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property _1301() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1301", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property _16__Project__Steel__Blue_AllBlue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_16__Project__Steel__Blue_AllBlue", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property _1898832_internet_connection_alert_secure_icon_256x256() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1898832_internet_connection_alert_secure_icon_256x256", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property _2024_12_18_09_37_08_ventas() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_2024_12_18_09_37_08_ventas", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property _32_Filtros() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_32_Filtros", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property _32f() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_32f", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property _Caja() As String
            Get
                Return ResourceManager.GetString("_Caja", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _FROM_pvefe_WHERE_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("_FROM_pvefe_WHERE_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _FROM_pvefe_WHERE_pvefe_seg2() As String
            Get
                Return ResourceManager.GetString("_FROM_pvefe_WHERE_pvefe_seg2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _Fecha() As String
            Get
                Return ResourceManager.GetString("_Fecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _Sucursal() As String
            Get
                Return ResourceManager.GetString("_Sucursal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _Tipo() As String
            Get
                Return ResourceManager.GetString("_Tipo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _Total() As String
            Get
                Return ResourceManager.GetString("_Total", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvefe() As String
            Get
                Return ResourceManager.GetString("_pvefe", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvefe2() As String
            Get
                Return ResourceManager.GetString("_pvefe2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvefe_caj() As String
            Get
                Return ResourceManager.GetString("_pvefe_caj", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvefe_com() As String
            Get
                Return ResourceManager.GetString("_pvefe_com", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvefe_fch() As String
            Get
                Return ResourceManager.GetString("_pvefe_fch", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvefe_suc() As String
            Get
                Return ResourceManager.GetString("_pvefe_suc", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvefe_tip() As String
            Get
                Return ResourceManager.GetString("_pvefe_tip", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvefe_tot() As String
            Get
                Return ResourceManager.GetString("_pvefe_tot", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvtem() As String
            Get
                Return ResourceManager.GetString("_pvtem", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _pvtem2() As String
            Get
                Return ResourceManager.GetString("_pvtem2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property accountIcon32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("accountIcon32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property banon_ban() As String
            Get
                Return ResourceManager.GetString("banon_ban", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property bullet_zoom() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_zoom", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property buscar16X16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("buscar16X16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property buscar_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("buscar_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property c3_A5_ejem_ABC1234Z() As String
            Get
                Return ResourceManager.GetString("c3_A5_ejem_ABC1234Z", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property c6_A9() As String
            Get
                Return ResourceManager.GetString("c6_A9", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property c8() As String
            Get
                Return ResourceManager.GetString("c8", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property card_credit_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("card_credit_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property cerrar_parentesis() As String
            Get
                Return ResourceManager.GetString("cerrar_parentesis", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property changes() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("changes", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property coma() As String
            Get
                Return ResourceManager.GetString("coma", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comdoc() As String
            Get
                Return ResourceManager.GetString("comdoc", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comdocFindRecord() As String
            Get
                Return ResourceManager.GetString("comdocFindRecord", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property configuración_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("configuración_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property corchete() As String
            Get
                Return ResourceManager.GetString("corchete", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property corchete_cierre() As String
            Get
                Return ResourceManager.GetString("corchete_cierre", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property correcto_25() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("correcto_25", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property cr_A4_1() As String
            Get
                Return ResourceManager.GetString("cr_A4_1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property cr_A7_0() As String
            Get
                Return ResourceManager.GetString("cr_A7_0", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property criterio_formulario_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("criterio_formulario_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ctrAceptarForm() As String
            Get
                Return ResourceManager.GetString("ctrAceptarForm", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ctrAyudaForm() As String
            Get
                Return ResourceManager.GetString("ctrAyudaForm", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ctrInformationItemTítulo_Symbol() As String
            Get
                Return ResourceManager.GetString("ctrInformationItemTítulo_Symbol", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ctrInformationItemTítulo_Text() As String
            Get
                Return ResourceManager.GetString("ctrInformationItemTítulo_Text", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ctrMonedaCaracteresFormato() As String
            Get
                Return ResourceManager.GetString("ctrMonedaCaracteresFormato", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ctrToolItemDelete_Text_Cancelar() As String
            Get
                Return ResourceManager.GetString("ctrToolItemDelete_Text_Cancelar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ctrToolItemDescription_Text() As String
            Get
                Return ResourceManager.GetString("ctrToolItemDescription_Text", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property cuentasx24b() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cuentasx24b", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d3() As String
            Get
                Return ResourceManager.GetString("d3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property delete_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete_", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property delete_search_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete_search_icon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property diagonal_sep() As String
            Get
                Return ResourceManager.GetString("diagonal_sep", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property eJALRINIX() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eJALRINIX", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property es() As String
            Get
                Return ResourceManager.GetString("es", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property escape() As String
            Get
                Return ResourceManager.GetString("escape", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property estatus() As String
            Get
                Return ResourceManager.GetString("estatus", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property estrellas_24x24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("estrellas_24x24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property fecha() As String
            Get
                Return ResourceManager.GetString("fecha", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property filter() As String
            Get
                Return ResourceManager.GetString("filter", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property fin_parentesis() As String
            Get
                Return ResourceManager.GetString("fin_parentesis", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property form16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("form16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property frāºme_token() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("frāºme_token", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property guion_it() As String
            Get
                Return ResourceManager.GetString("guion_it", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property hand() As String
            Get
                Return ResourceManager.GetString("hand", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property iclf_app_inc() As String
            Get
                Return ResourceManager.GetString("iclf_app_inc", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property iclf_app_inc_Set() As String
            Get
                Return ResourceManager.GetString("iclf_app_inc_Set", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property iclf_cod() As String
            Get
                Return ResourceManager.GetString("iclf_cod", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property iclf_cod_Set() As String
            Get
                Return ResourceManager.GetString("iclf_cod_Set", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property iclf_dia_gar() As String
            Get
                Return ResourceManager.GetString("iclf_dia_gar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property iclf_dia_gar_Set() As String
            Get
                Return ResourceManager.GetString("iclf_dia_gar_Set", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property iclf_nom() As String
            Get
                Return ResourceManager.GetString("iclf_nom", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property iclf_nom_Set() As String
            Get
                Return ResourceManager.GetString("iclf_nom_Set", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property icoKey() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icoKey", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icoSearch() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icoSearch", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property important() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("important", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property infoCircleFilled() As String
            Get
                Return ResourceManager.GetString("infoCircleFilled", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("information", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property interrogación_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("interrogación_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property list_header() As String
            Get
                Return ResourceManager.GetString("list_header", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property loading1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property logo16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property logotipo_codigo() As String
            Get
                Return ResourceManager.GetString("logotipo_codigo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property logotipo_orígen() As String
            Get
                Return ResourceManager.GetString("logotipo_orígen", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property lrCatalogoIgual() As String
            Get
                Return ResourceManager.GetString("lrCatalogoIgual", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property lrComillaParéntesisCierra() As String
            Get
                Return ResourceManager.GetString("lrComillaParéntesisCierra", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property lrEspecialTabulador() As String
            Get
                Return ResourceManager.GetString("lrEspecialTabulador", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property lrYRegistrosIguales() As String
            Get
                Return ResourceManager.GetString("lrYRegistrosIguales", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property lupax16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lupax16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property magnifier() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("magnifier", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property mod_autorizacion_definido() As String
            Get
                Return ResourceManager.GetString("mod_autorizacion_definido", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property mov_ban() As String
            Get
                Return ResourceManager.GetString("mov_ban", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property newc() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("newc", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property newm() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("newm", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property no_documento_ver() As String
            Get
                Return ResourceManager.GetString("no_documento_ver", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property nook() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nook", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property numbersigncom() As String
            Get
                Return ResourceManager.GetString("numbersigncom", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ok() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property opc_task_block() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("opc_task_block", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property options() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("options", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ordinal_color_boton() As String
            Get
                Return ResourceManager.GetString("ordinal_color_boton", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pleca() As String
            Get
                Return ResourceManager.GetString("pleca", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property print() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property prm_Suffix() As String
            Get
                Return ResourceManager.GetString("prm_Suffix", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property property_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("property_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property property_edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("property_edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property puerg_40x40() As String
            Get
                Return ResourceManager.GetString("puerg_40x40", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_caj() As String
            Get
                Return ResourceManager.GetString("pvefe_caj", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_com() As String
            Get
                Return ResourceManager.GetString("pvefe_com", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_fch() As String
            Get
                Return ResourceManager.GetString("pvefe_fch", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_seg_caj_pvefe_seg_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("pvefe_seg_caj_pvefe_seg_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_seg_com_pvefe_seg_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("pvefe_seg_com_pvefe_seg_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_seg_fch_pvefe_seg_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("pvefe_seg_fch_pvefe_seg_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_seg_suc_pvefe_seg_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("pvefe_seg_suc_pvefe_seg_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_seg_tip_pvefe_seg_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("pvefe_seg_tip_pvefe_seg_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_seg_tot_pvefe_seg_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("pvefe_seg_tot_pvefe_seg_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_suc_2_pvefe_caj_3_pvefe_tip_3_pvefe_fch_3_pvefe_com_3_pvefe_tot_3_FROM_pvefe_WHERE_pvefe_seg() As String
            Get
                Return ResourceManager.GetString("pvefe_suc_2_pvefe_caj_3_pvefe_tip_3_pvefe_fch_3_pvefe_com_3_pvefe_tot_3_FROM_pvefe_WHERE_pvefe_seg", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_tip() As String
            Get
                Return ResourceManager.GetString("pvefe_tip", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property pvefe_tot() As String
            Get
                Return ResourceManager.GetString("pvefe_tot", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property row_header() As String
            Get
                Return ResourceManager.GetString("row_header", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property sCódigo() As String
            Get
                Return ResourceManager.GetString("sCódigo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property sNombre() As String
            Get
                Return ResourceManager.GetString("sNombre", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property salud_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("salud_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property searchList() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("searchList", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property settings_48x48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("settings_48x48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property sign_exit_3_32x32() As String
            Get
                Return ResourceManager.GetString("sign_exit_3_32x32", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property sistema_información_48x48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sistema_información_48x48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property str_False() As String
            Get
                Return ResourceManager.GetString("str_False", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_FormatoFechaInterno() As String
            Get
                Return ResourceManager.GetString("str_FormatoFechaInterno", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_FormatoUS() As String
            Get
                Return ResourceManager.GetString("str_FormatoUS", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_Listo() As String
            Get
                Return ResourceManager.GetString("str_Listo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_empresa() As String
            Get
                Return ResourceManager.GetString("str_empresa", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_empresa_12() As String
            Get
                Return ResourceManager.GetString("str_empresa_12", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_fecha_documento() As String
            Get
                Return ResourceManager.GetString("str_fecha_documento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_less() As String
            Get
                Return ResourceManager.GetString("str_less", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_y_empresa() As String
            Get
                Return ResourceManager.GetString("str_y_empresa", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str_y_less() As String
            Get
                Return ResourceManager.GetString("str_y_less", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property sucursal_igual() As String
            Get
                Return ResourceManager.GetString("sucursal_igual", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property texto_color() As String
            Get
                Return ResourceManager.GetString("texto_color", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property utility_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("utility_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property vblf() As String
            Get
                Return ResourceManager.GetString("vblf", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property vf_no_movimiento_coincide() As String
            Get
                Return ResourceManager.GetString("vf_no_movimiento_coincide", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property vf_no_movimiento_coincide_fin() As String
            Get
                Return ResourceManager.GetString("vf_no_movimiento_coincide_fin", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property vf_no_movimiento_coincide_fin_formula() As String
            Get
                Return ResourceManager.GetString("vf_no_movimiento_coincide_fin_formula", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property vf_no_movimiento_coincide_tipo() As String
            Get
                Return ResourceManager.GetString("vf_no_movimiento_coincide_tipo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property vf_no_movimiento_documento() As String
            Get
                Return ResourceManager.GetString("vf_no_movimiento_documento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property vf_registro() As String
            Get
                Return ResourceManager.GetString("vf_registro", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property vf_tipo_movimiento() As String
            Get
                Return ResourceManager.GetString("vf_tipo_movimiento", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property vf_tipo_movimiento_fin() As String
            Get
                Return ResourceManager.GetString("vf_tipo_movimiento_fin", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property zoom_100() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom_100", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>El texto "Código", que además lleva el recurso Código.IdVacío (My.Resources.Código.IdVacío).</summary>
        Friend ReadOnly Property Código() As TextoCódigo
            Get
                Return New TextoCódigo(ResourceManager.GetString("Código", resourceCulture))
            End Get
        End Property
        ' Reportes y Consultas (007)
        ''' <summary>Clave de ayuda de Reportes/Seleccionar (también su Módulo inicial y grupo de botones).</summary>
        Friend ReadOnly Property HelpId() As String
            Get
                Return ResourceManager.GetString("HelpId", resourceCulture)
            End Get
        End Property

        ' Inicio (007): estilos, nombres de controles, textos y claves de imagen de Especiales/SeleccionarEmpresa.
        Friend ReadOnly Property BotónAceptarTexto() As String
            Get
                Return ResourceManager.GetString("BotónAceptarTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BotónCancelarTexto() As String
            Get
                Return ResourceManager.GetString("BotónCancelarTexto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AvisoBalloonTip() As String
            Get
                Return ResourceManager.GetString("AvisoBalloonTip", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Bar() As String
            Get
                Return ResourceManager.GetString("Bar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BarraDeEstado() As String
            Get
                Return ResourceManager.GetString("BarraDeEstado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BarraDeHerramientas() As String
            Get
                Return ResourceManager.GetString("BarraDeHerramientas", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BarraDeInformación() As String
            Get
                Return ResourceManager.GetString("BarraDeInformación", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ButtonCatalog() As String
            Get
                Return ResourceManager.GetString("ButtonCatalog", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property InformationItemTítulo() As String
            Get
                Return ResourceManager.GetString("InformationItemTítulo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property OpciónDeMenúComando() As String
            Get
                Return ResourceManager.GetString("OpciónDeMenúComando", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Panel() As String
            Get
                Return ResourceManager.GetString("Panel", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PanelAreaDeTrabajo() As String
            Get
                Return ResourceManager.GetString("PanelAreaDeTrabajo", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ProgressItem() As String
            Get
                Return ResourceManager.GetString("ProgressItem", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property StatusBarItemNotificación() As String
            Get
                Return ResourceManager.GetString("StatusBarItemNotificación", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Style() As String
            Get
                Return ResourceManager.GetString("Style", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ToolItemStandar() As String
            Get
                Return ResourceManager.GetString("ToolItemStandar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Treeview() As String
            Get
                Return ResourceManager.GetString("Treeview", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PanelContole() As String
            Get
                Return ResourceManager.GetString("PanelContole", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PanelControl() As String
            Get
                Return ResourceManager.GetString("PanelControl", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BotónCancelar() As String
            Get
                Return ResourceManager.GetString("BotónCancelar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PanelAyuda() As String
            Get
                Return ResourceManager.GetString("PanelAyuda", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property DirectorySelector() As String
            Get
                Return ResourceManager.GetString("DirectorySelector", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property DirectorySeparatorChar() As String
            Get
                Return ResourceManager.GetString("DirectorySeparatorChar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property LicenciaDevComponents() As String
            Get
                Return ResourceManager.GetString("LicenciaDevComponents", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ClaveAutorizadaFormulario() As String
            Get
                Return ResourceManager.GetString("ClaveAutorizadaFormulario", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FuenteTecleoDirecto() As String
            Get
                Return ResourceManager.GetString("FuenteTecleoDirecto", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FuenteProponenteUno() As String
            Get
                Return ResourceManager.GetString("FuenteProponenteUno", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FuenteSalir() As String
            Get
                Return ResourceManager.GetString("FuenteSalir", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ImagenBarraDeEstado() As String
            Get
                Return ResourceManager.GetString("ImagenBarraDeEstado", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ImagenFormulario() As String
            Get
                Return ResourceManager.GetString("ImagenFormulario", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ImagenIco() As String
            Get
                Return ResourceManager.GetString("ImagenIco", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SeleccionarEmpresaDescripción() As String
            Get
                Return ResourceManager.GetString("SeleccionarEmpresaDescripción", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SeleccionarEmpresaNombre() As String
            Get
                Return ResourceManager.GetString("SeleccionarEmpresaNombre", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property SeleccionarEmpresaTitulo() As String
            Get
                Return ResourceManager.GetString("SeleccionarEmpresaTitulo", resourceCulture)
            End Get
        End Property
        ' Ventas/Compras formularios (007): Ventas/Configuración/Movimientos.
        Friend ReadOnly Property FormatoFolios() As String
            Get
                Return ResourceManager.GetString("FormatoFolios", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property MensajeTerminadoCambios() As String
            Get
                Return ResourceManager.GetString("MensajeTerminadoCambios", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Mensaje_ConfirmarCerrarSinGuardar() As String
            Get
                Return ResourceManager.GetString("Mensaje_ConfirmarCerrarSinGuardar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Encabezado_ConfirmarCerrarSinGuardar() As String
            Get
                Return ResourceManager.GetString("Encabezado_ConfirmarCerrarSinGuardar", resourceCulture)
            End Get
        End Property
    End Module

    Friend Class Acciones
        Friend Shared ReadOnly Property NuevoMovimiento() As String
            Get
                Return ResourceManager.GetString("Acciones.NuevoMovimiento", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Aplicacion
        Friend Shared ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Aplicacion.Cancel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Comun_Cancelar() As String
            Get
                Return ResourceManager.GetString("Aplicacion.Comun_Cancelar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Comun_Guardar() As String
            Get
                Return ResourceManager.GetString("Aplicacion.Comun_Guardar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Comun_VA() As String
            Get
                Return ResourceManager.GetString("Aplicacion.Comun_VA", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Fuentes_Etiquetas() As String
            Get
                Return ResourceManager.GetString("Aplicacion.Fuentes_Etiquetas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Fuentes_Texto() As String
            Get
                Return ResourceManager.GetString("Aplicacion.Fuentes_Texto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Modulos_SAT_Aduanas_Titulo() As String
            Get
                Return ResourceManager.GetString("Aplicacion.Modulos_SAT_Aduanas_Titulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SAT_Aduana_Nombre() As String
            Get
                Return ResourceManager.GetString("Aplicacion.SAT_Aduana_Nombre", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SAT_Aduana_Nombre_W() As String
            Get
                Return ResourceManager.GetString("Aplicacion.SAT_Aduana_Nombre_W", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SAT_Aduanas_Codigo() As String
            Get
                Return ResourceManager.GetString("Aplicacion.SAT_Aduanas_Codigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SAT_Aduanas_Codigo_HelpID() As String
            Get
                Return ResourceManager.GetString("Aplicacion.SAT_Aduanas_Codigo_HelpID", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SAT_Aduanas_Código() As String
            Get
                Return ResourceManager.GetString("Aplicacion.SAT_Aduanas_Código", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TextBoxBorder() As String
            Get
                Return ResourceManager.GetString("Aplicacion.TextBoxBorder", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property database() As String
            Get
                Return ResourceManager.GetString("Aplicacion.database", resourceCulture)
            End Get
        End Property
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function disk() As String
            Return "disk"
        End Function
        Friend Shared ReadOnly Property settings() As String
            Get
                Return ResourceManager.GetString("Aplicacion.settings", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class AplicacionImágenes16x16
        Friend Shared ReadOnly Property add_user16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AplicacionImágenes16x16.add_user16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class AplicacionesResources
        Friend Shared ReadOnly Property XmlAppsComillaSimple() As String
            Get
                Return ResourceManager.GetString("AplicacionesResources.XmlAppsComillaSimple", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Botones
        Friend Shared ReadOnly Property btn_Accept() As String
            Get
                Return ResourceManager.GetString("Botones.btn_Accept", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property btn_Close() As String
            Get
                Return ResourceManager.GetString("Botones.btn_Close", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Cadenas
        Friend Shared ReadOnly Property Activo() As String
            Get
                Return ResourceManager.GetString("Cadenas.Activo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Artículo() As String
            Get
                Return ResourceManager.GetString("Cadenas.Artículo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CadenaVacía() As String
            Get
                Return ResourceManager.GetString("Cadenas.CadenaVacía", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Cadena_Vacía() As String
            Get
                Return ResourceManager.GetString("Cadenas.Cadena_Vacía", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CampoCódigo() As String
            Get
                Return ResourceManager.GetString("Cadenas.CampoCódigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Clientes() As String
            Get
                Return ResourceManager.GetString("Cadenas.Clientes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Crédito() As String
            Get
                Return ResourceManager.GetString("Cadenas.Crédito", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CódigoAlterno() As String
            Get
                Return ResourceManager.GetString("Cadenas.CódigoAlterno", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CódigoPrincipal() As String
            Get
                Return ResourceManager.GetString("Cadenas.CódigoPrincipal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Descripción() As String
            Get
                Return ResourceManager.GetString("Cadenas.Descripción", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DescripciónGenéricaMaestros() As String
            Get
                Return ResourceManager.GetString("Cadenas.DescripciónGenéricaMaestros", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Descuento() As String
            Get
                Return ResourceManager.GetString("Cadenas.Descuento", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Descuentos_Accíon() As String
            Get
                Return ResourceManager.GetString("Cadenas.Descuentos_Accíon", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Descuentos_Selección() As String
            Get
                Return ResourceManager.GetString("Cadenas.Descuentos_Selección", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Descuentos_Titulo() As String
            Get
                Return ResourceManager.GetString("Cadenas.Descuentos_Titulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Descuentos_Titulo_Ventana() As String
            Get
                Return ResourceManager.GetString("Cadenas.Descuentos_Titulo_Ventana", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloBarButtonItem() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloBarButtonItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloBarLabelItem() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloBarLabelItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloButtonBarPanel() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloButtonBarPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloCajaTextoArea() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloCajaTextoArea", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloCajaTextoNumérico() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloCajaTextoNumérico", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloInformationBar() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloInformationBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloInformationBarItemTítulo() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloInformationBarItemTítulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloPanel() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloProgressBarItem() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloProgressBarItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloStatusBar() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloStatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloStatusBarItem() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloStatusBarItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloSuperTooltip() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloSuperTooltip", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloToolBar() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloToolBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloToolBarItem() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloToolBarItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloToolBarItemDescripción() As String
            Get
                Return ResourceManager.GetString("Cadenas.EstiloToolBarItemDescripción", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Familia() As String
            Get
                Return ResourceManager.GetString("Cadenas.Familia", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FechaInvertida() As String
            Get
                Return ResourceManager.GetString("Cadenas.FechaInvertida", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FolioRemisión() As String
            Get
                Return ResourceManager.GetString("Cadenas.FolioRemisión", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Footer() As String
            Get
                Return ResourceManager.GetString("Cadenas.Footer", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormatoFecha() As String
            Get
                Return ResourceManager.GetString("Cadenas.FormatoFecha", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Gerente() As String
            Get
                Return ResourceManager.GetString("Cadenas.Gerente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property GuiónConEspacios() As String
            Get
                Return ResourceManager.GetString("Cadenas.GuiónConEspacios", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Identificador() As String
            Get
                Return ResourceManager.GetString("Cadenas.Identificador", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Mensaje_No_Haz_Guardado() As String
            Get
                Return ResourceManager.GetString("Cadenas.Mensaje_No_Haz_Guardado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NP_CATEGORÍA() As String
            Get
                Return ResourceManager.GetString("Cadenas.NP_CATEGORÍA", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property No() As String
            Get
                Return ResourceManager.GetString("Cadenas.No", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Nombre() As String
            Get
                Return ResourceManager.GetString("Cadenas.Nombre", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Nulo() As String
            Get
                Return ResourceManager.GetString("Cadenas.Nulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Plazo() As String
            Get
                Return ResourceManager.GetString("Cadenas.Plazo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Proveedor() As String
            Get
                Return ResourceManager.GetString("Cadenas.Proveedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Si() As String
            Get
                Return ResourceManager.GetString("Cadenas.Si", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Tab() As String
            Get
                Return ResourceManager.GetString("Cadenas.Tab", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TextoBarButtonItemDeleteItem() As String
            Get
                Return ResourceManager.GetString("Cadenas.TextoBarButtonItemDeleteItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TextoBotónCancelarAcción() As String
            Get
                Return ResourceManager.GetString("Cadenas.TextoBotónCancelarAcción", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TextoBotónGuardarAcción() As String
            Get
                Return ResourceManager.GetString("Cadenas.TextoBotónGuardarAcción", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TituloEntrada() As String
            Get
                Return ResourceManager.GetString("Cadenas.TituloEntrada", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TituloSalida() As String
            Get
                Return ResourceManager.GetString("Cadenas.TituloSalida", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TítuloCat() As String
            Get
                Return ResourceManager.GetString("Cadenas.TítuloCat", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TítuloFormularioDeImpresiónDePresupuesto() As String
            Get
                Return ResourceManager.GetString("Cadenas.TítuloFormularioDeImpresiónDePresupuesto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TítuloInformationBarItemGenerarEfectivo() As String
            Get
                Return ResourceManager.GetString("Cadenas.TítuloInformationBarItemGenerarEfectivo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TítuloMaestro() As String
            Get
                Return ResourceManager.GetString("Cadenas.TítuloMaestro", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TítuloVendedor() As String
            Get
                Return ResourceManager.GetString("Cadenas.TítuloVendedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ValorPorDefecto() As String
            Get
                Return ResourceManager.GetString("Cadenas.ValorPorDefecto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_BarraDeBotones() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_BarraDeBotones", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_BotonComun() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_BotonComun", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_Etiqueta() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_Etiqueta", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_Fecha() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_Fecha", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_InformationBar() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_InformationBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_InformationBar_Titulo() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_InformationBar_Titulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_Panel() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_Panel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_StatusBar() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_StatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_StatusBar_Elemento() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_StatusBar_Elemento", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_StatusBar_Progreso() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_StatusBar_Progreso", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_SuperToolTips() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_SuperToolTips", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_SwitchButton() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_SwitchButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_TextBox() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_TextBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_ToolBar_BotonComun() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_ToolBar_BotonComun", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_ToolBar_Descripcion() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_ToolBar_Descripcion", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_ToolBar_Descripcion_Default() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_ToolBar_Descripcion_Default", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_ToolBar_SplitButton() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_ToolBar_SplitButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_ToolBar_Titulo() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_ToolBar_Titulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cAparienciaTextos_WorkArea() As String
            Get
                Return ResourceManager.GetString("Cadenas.cAparienciaTextos_WorkArea", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cIcono_Filtros() As String
            Get
                Return ResourceManager.GetString("Cadenas.cIcono_Filtros", resourceCulture)
            End Get
        End Property
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcp() As String
            Return "dcp"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcq() As String
            Return "dcq"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcs() As String
            Return "dcs"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcu() As String
            Return "dcu"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcv() As String
            Return "dcv"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcw() As String
            Return "dcw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcx() As String
            Return "dcx"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcy() As String
            Return "dcy"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dcz() As String
            Return "dcz"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function dda() As String
            Return "dda"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hdr() As String
            Return "hdr"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hds() As String
            Return "hds"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hdu() As String
            Return "hdu"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hdw() As String
            Return "hdw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hek() As String
            Return "hek"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hen() As String
            Return "hen"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hgs() As String
            Return "hgs"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hhc() As String
            Return "hhc"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hjt() As String
            Return "hjt"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hlo() As String
            Return "hlo"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hlq() As String
            Return "hlq"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hlu() As String
            Return "hlu"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hng() As String
            Return "hng"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hni() As String
            Return "hni"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hnj() As String
            Return "hnj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hsj() As String
            Return "hsj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hsn() As String
            Return "hsn"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function htm() As String
            Return "htm"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function htn() As String
            Return "htn"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function htv() As String
            Return "htv"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function iad() As String
            Return "iad"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function iaf() As String
            Return "iaf"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function iaj() As String
            Return "iaj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ibx() As String
            Return "ibx"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function idx() As String
            Return "idx"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function iga() As String
            Return "iga"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function igk() As String
            Return "igk"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function igl() As String
            Return "igl"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function igm() As String
            Return "igm"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ijv() As String
            Return "ijv"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ijw() As String
            Return "ijw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ili() As String
            Return "ili"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function inj() As String
            Return "inj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function iou() As String
            Return "iou"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function isc() As String
            Return "isc"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function iwp() As String
            Return "iwp"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function iwq() As String
            Return "iwq"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jeh() As String
            Return "jeh"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jff() As String
            Return "jff"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jiy() As String
            Return "jiy"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jog() As String
            Return "jog"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function joh() As String
            Return "joh"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function joj() As String
            Return "joj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jok() As String
            Return "jok"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jom() As String
            Return "jom"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jon() As String
            Return "jon"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function joo() As String
            Return "joo"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jop() As String
            Return "jop"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jor() As String
            Return "jor"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jot() As String
            Return "jot"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jqj() As String
            Return "jqj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jqk() As String
            Return "jqk"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jql() As String
            Return "jql"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jqm() As String
            Return "jqm"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jqn() As String
            Return "jqn"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jqo() As String
            Return "jqo"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function kdd() As String
            Return "kdd"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function kri() As String
            Return "kri"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ota() As String
            Return "ota"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function otw() As String
            Return "otw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function otx() As String
            Return "otx"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function oty() As String
            Return "oty"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function otz() As String
            Return "otz"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pfi() As String
            Return "pfi"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pfo() As String
            Return "pfo"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pkj() As String
            Return "pkj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pks() As String
            Return "pks"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pkt() As String
            Return "pkt"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pku() As String
            Return "pku"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pkv() As String
            Return "pkv"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pkw() As String
            Return "pkw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pkx() As String
            Return "pkx"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pky() As String
            Return "pky"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pkz() As String
            Return "pkz"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pla() As String
            Return "pla"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function plb() As String
            Return "plb"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function plc() As String
            Return "plc"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pld() As String
            Return "pld"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ple() As String
            Return "ple"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function plf() As String
            Return "plf"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function plg() As String
            Return "plg"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function plh() As String
            Return "plh"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function pli() As String
            Return "pli"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function plj() As String
            Return "plj"
        End Function
        Friend Shared ReadOnly Property ÚltimoPago() As String
            Get
                Return ResourceManager.GetString("Cadenas.ÚltimoPago", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Catálogos
        Friend Shared ReadOnly Property KeyCampoAcreedor() As String
            Get
                Return ResourceManager.GetString("Catálogos.KeyCampoAcreedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property KeyCampoNombre() As String
            Get
                Return ResourceManager.GetString("Catálogos.KeyCampoNombre", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property KeyPrimerAcreedor() As String
            Get
                Return ResourceManager.GetString("Catálogos.KeyPrimerAcreedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeAppNotificación() As String
            Get
                Return ResourceManager.GetString("Catálogos.MensajeAppNotificación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TituloForm() As String
            Get
                Return ResourceManager.GetString("Catálogos.TituloForm", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Clases
        Friend Shared ReadOnly Property text_box_border_class() As String
            Get
                Return ResourceManager.GetString("Clases.text_box_border_class", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class CodigoTexto
        Friend Shared ReadOnly Property sym_Accept() As String
            Get
                Return ResourceManager.GetString("CodigoTexto.sym_Accept", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property sym_Cancel() As String
            Get
                Return ResourceManager.GetString("CodigoTexto.sym_Cancel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property sym_DialogTitle() As String
            Get
                Return ResourceManager.GetString("CodigoTexto.sym_DialogTitle", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property sym_bullet() As String
            Get
                Return ResourceManager.GetString("CodigoTexto.sym_bullet", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class ColoresServicio
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_ComboBoxEx_Común() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_ComboBoxEx_Común", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_DateTimeInput() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_DateTimeInput", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_ProgressBarItem() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_ProgressBarItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_DotNetBar_Generales_ButtonsItems_BackStageButtonItem() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Generales_ButtonsItems_BackStageButtonItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBarEstilo() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBarEstilo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_DescriptionItemEstilo() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_DescriptionItemEstilo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_Formularios_Catalogo_AreaBotones() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_Formularios_Catalogo_AreaBotones", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_Formularios_Catalogo_AreaTrabajo_Controles_TabControl() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_Formularios_Catalogo_AreaTrabajo_Controles_TabControl", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_Formularios_Catalogo_AreaTrabajo_Panel() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_Formularios_Catalogo_AreaTrabajo_Panel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_Formularios_Catalogo_Controles_SuperTooltip() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_Formularios_Catalogo_Controles_SuperTooltip", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_InformationBar() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_InformationBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_InformationBar_TituloLabelItem() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_InformationBar_TituloLabelItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_LabelX() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_LabelX", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_ProgressSteps() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_ProgressSteps", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_ProgressSteps_StepItem() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_ProgressSteps_StepItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_ShadowPanel() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_ShadowPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ZenriTor_JALRINIX_TitulosStep_LabelX() As String
            Get
                Return ResourceManager.GetString("ColoresServicio.ZenriTor_JALRINIX_TitulosStep_LabelX", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Columna
        Friend Shared ReadOnly Property FechaHoraCaducidad() As String
            Get
                Return ResourceManager.GetString("Columna.FechaHoraCaducidad", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FechaHoraEnviar() As String
            Get
                Return ResourceManager.GetString("Columna.FechaHoraEnviar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Mensaje() As String
            Get
                Return ResourceManager.GetString("Columna.Mensaje", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property N() As String
            Get
                Return ResourceManager.GetString("Columna.N", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NúmeroTeléfono() As String
            Get
                Return ResourceManager.GetString("Columna.NúmeroTeléfono", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Constantes
        Friend Shared ReadOnly Property ANDConImportancia() As String
            Get
                Return ResourceManager.GetString("Constantes.ANDConImportancia", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ANDConImportanciaFolio() As String
            Get
                Return ResourceManager.GetString("Constantes.ANDConImportanciaFolio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ANDConImportanciaTipo() As String
            Get
                Return ResourceManager.GetString("Constantes.ANDConImportanciaTipo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property AccionesEspecialesMovimientos() As String
            Get
                Return ResourceManager.GetString("Constantes.AccionesEspecialesMovimientos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property AccionesEspecialesVisualizar() As String
            Get
                Return ResourceManager.GetString("Constantes.AccionesEspecialesVisualizar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ActualizandoDatos() As String
            Get
                Return ResourceManager.GetString("Constantes.ActualizandoDatos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Atrás() As String
            Get
                Return ResourceManager.GetString("Constantes.Atrás", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property AtrásButton() As String
            Get
                Return ResourceManager.GetString("Constantes.AtrásButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Cadena_Vacía() As String
            Get
                Return ResourceManager.GetString("Constantes.Cadena_Vacía", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioDePreciosTítulo() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioDePreciosTítulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosButtonBar() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosButtonBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosDatoCambiarLabelX() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosDatoCambiarLabelX", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosDatoCambiarLabelX_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosDatoCambiarLabelX_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosDatoCambiarSpecialComboBox() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosDatoCambiarSpecialComboBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosDatoCambiarWatermark() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosDatoCambiarWatermark", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosFiltroLabelX() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosFiltroLabelX", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosFiltroLabelX_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosFiltroLabelX_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosForm() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosForm", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosListaLabelX() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosListaLabelX", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosListaLabelX_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosListaLabelX_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosListadoSpecialDataGridViewX() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosListadoSpecialDataGridViewX", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosOperador1SpecialComboBox() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosOperador1SpecialComboBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosOperador2DoubleInput() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosOperador2DoubleInput", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosOperador2Watermark() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosOperador2Watermark", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosOperadorSpecialComboBox() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosOperadorSpecialComboBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosTabControl() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosTabControl", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosToolDecimales00ButtonItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosToolDecimales00ButtonItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosToolDecimales00NetoButtonItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosToolDecimales00NetoButtonItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosToolDecimales50ButtonItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosToolDecimales50ButtonItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosToolDecimales50NetoButtonItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosToolDecimales50NetoButtonItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosToolDecimalesNetoLabelItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosToolDecimalesNetoLabelItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosToolDecimalesPrecioLabelItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosToolDecimalesPrecioLabelItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosToolNetoButton() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosToolNetoButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CambioPreciosToolPrecioButton() As String
            Get
                Return ResourceManager.GetString("Constantes.CambioPreciosToolPrecioButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CampoFiltro1() As String
            Get
                Return ResourceManager.GetString("Constantes.CampoFiltro1", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CampoFiltro2() As String
            Get
                Return ResourceManager.GetString("Constantes.CampoFiltro2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CampoFiltro3() As String
            Get
                Return ResourceManager.GetString("Constantes.CampoFiltro3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CampoFiltro4() As String
            Get
                Return ResourceManager.GetString("Constantes.CampoFiltro4", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CampoFiltroSpecialComboBox() As String
            Get
                Return ResourceManager.GetString("Constantes.CampoFiltroSpecialComboBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CampoFiltroWatermark() As String
            Get
                Return ResourceManager.GetString("Constantes.CampoFiltroWatermark", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Cancelar() As String
            Get
                Return ResourceManager.GetString("Constantes.Cancelar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CancelarButton() As String
            Get
                Return ResourceManager.GetString("Constantes.CancelarButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CaptionFormularioMostrarTotales() As String
            Get
                Return ResourceManager.GetString("Constantes.CaptionFormularioMostrarTotales", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesInformationBar() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesInformationBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesInformationBarTitleItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesInformationBarTitleItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesPanelEx() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesPanelEx", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesStatusBar() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesStatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesStatusBarItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesStatusBarItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesStatusBarProgressBarItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesStatusBarProgressBarItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesSuperTooltip() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesSuperTooltip", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesToolBar() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesToolBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesToolBarItem() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesToolBarItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesToolBarItemEnabledNo() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesToolBarItemEnabledNo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogFormControlesWorkAreaPanelEx() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogFormControlesWorkAreaPanelEx", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CatalogoGirosCliente() As String
            Get
                Return ResourceManager.GetString("Constantes.CatalogoGirosCliente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CierreCondición() As String
            Get
                Return ResourceManager.GetString("Constantes.CierreCondición", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ClasificaciónFiltroSpecialComboBox() As String
            Get
                Return ResourceManager.GetString("Constantes.ClasificaciónFiltroSpecialComboBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ColumnaClasificación() As String
            Get
                Return ResourceManager.GetString("Constantes.ColumnaClasificación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ColumnaCódigo() As String
            Get
                Return ResourceManager.GetString("Constantes.ColumnaCódigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ColumnaDescripción() As String
            Get
                Return ResourceManager.GetString("Constantes.ColumnaDescripción", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ColumnaIVA() As String
            Get
                Return ResourceManager.GetString("Constantes.ColumnaIVA", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ColumnaNuevoPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.ColumnaNuevoPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ColumnaNuevoPrecioNeto() As String
            Get
                Return ResourceManager.GetString("Constantes.ColumnaNuevoPrecioNeto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ColumnaPrecioBase() As String
            Get
                Return ResourceManager.GetString("Constantes.ColumnaPrecioBase", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ColumnaTienePaquetes() As String
            Get
                Return ResourceManager.GetString("Constantes.ColumnaTienePaquetes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Comilla() As String
            Get
                Return ResourceManager.GetString("Constantes.Comilla", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ComponentesColeccionCódigo() As String
            Get
                Return ResourceManager.GetString("Constantes.ComponentesColeccionCódigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConfiguraciónReportarActualizaciónTabControlPanel() As String
            Get
                Return ResourceManager.GetString("Constantes.ConfiguraciónReportarActualizaciónTabControlPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConfigurarImportación() As String
            Get
                Return ResourceManager.GetString("Constantes.ConfigurarImportación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConfigurarImportaciónLabel() As String
            Get
                Return ResourceManager.GetString("Constantes.ConfigurarImportaciónLabel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConfigurarImportaciónLabel_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.ConfigurarImportaciónLabel_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConfigurarImportaciónTabControlPanel() As String
            Get
                Return ResourceManager.GetString("Constantes.ConfigurarImportaciónTabControlPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConfigurarImportaciónTabItem() As String
            Get
                Return ResourceManager.GetString("Constantes.ConfigurarImportaciónTabItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConfigurarImportaciónTabItem_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.ConfigurarImportaciónTabItem_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlBordeRedondeado() As String
            Get
                Return ResourceManager.GetString("Constantes.ControlBordeRedondeado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DateTimeInputBackground() As String
            Get
                Return ResourceManager.GetString("Constantes.DateTimeInputBackground", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Decimales() As String
            Get
                Return ResourceManager.GetString("Constantes.Decimales", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Decimales00() As String
            Get
                Return ResourceManager.GetString("Constantes.Decimales00", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Decimales00Neto() As String
            Get
                Return ResourceManager.GetString("Constantes.Decimales00Neto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Decimales50() As String
            Get
                Return ResourceManager.GetString("Constantes.Decimales50", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Decimales50Neto() As String
            Get
                Return ResourceManager.GetString("Constantes.Decimales50Neto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DecimalesPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.DecimalesPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DecimalesPrecioNeto() As String
            Get
                Return ResourceManager.GetString("Constantes.DecimalesPrecioNeto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DotNetBarLicenseKey() As String
            Get
                Return ResourceManager.GetString("Constantes.DotNetBarLicenseKey", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ElementoSimbolo38() As String
            Get
                Return ResourceManager.GetString("Constantes.ElementoSimbolo38", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EliminandoDatos() As String
            Get
                Return ResourceManager.GetString("Constantes.EliminandoDatos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ErrorEnLecturaDeDatos() As String
            Get
                Return ResourceManager.GetString("Constantes.ErrorEnLecturaDeDatos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloColorProgreso() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloColorProgreso", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloColorTexto() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloColorTexto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloColorTextoSeleccionado() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloColorTextoSeleccionado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioButtonsBar() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioButtonsBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioButtonsBarButtonX() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioButtonsBarButtonX", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioComboBoxClasificación() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioComboBoxClasificación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioInformationBar() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioInformationBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioInformationItemTítulo() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioInformationItemTítulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioPanelWorkArea() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioPanelWorkArea", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioProgressSteps() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioProgressSteps", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioShadowPanel() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioShadowPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioStatusBar() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioStatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioStatusBarItem() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioStatusBarItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioStatusBarItemProgress() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioStatusBarItemProgress", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioStepItem() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioStepItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioSuperTooltip() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioSuperTooltip", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioTabControl() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioTabControl", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioToolBar() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioToolBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioToolItem() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioToolItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloFormularioToolItemDescription() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloFormularioToolItemDescription", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloLabel() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloLabel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloMenuItemSymbolCambioPrecios() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloMenuItemSymbolCambioPrecios", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloProgressStepsBackground() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloProgressStepsBackground", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloTextBox() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloTextBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloTextBoxDouble() As String
            Get
                Return ResourceManager.GetString("Constantes.EstiloTextBoxDouble", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ExportarTabItem() As String
            Get
                Return ResourceManager.GetString("Constantes.ExportarTabItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ExportarTabItem_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.ExportarTabItem_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroArtículosPorCódigo() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroArtículosPorCódigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo1Operador1() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo1Operador1", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo1Operador2() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo1Operador2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo1Operador3() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo1Operador3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo2Operador1() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo2Operador1", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo2Operador2() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo2Operador2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo2Operador3() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo2Operador3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo3Operador1() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo3Operador1", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo3Operador2() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo3Operador2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo3Operador3() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo3Operador3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo4Operador1() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo4Operador1", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo4Operador2() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo4Operador2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroCampo4Operador3() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroCampo4Operador3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroListaDePrecios() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroListaDePrecios", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroMárgenesArtículos() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroMárgenesArtículos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroMárgenesClasificaciones() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroMárgenesClasificaciones", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroMárgenesLista() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroMárgenesLista", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroTextBox() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroTextBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FiltroTodos() As String
            Get
                Return ResourceManager.GetString("Constantes.FiltroTodos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Finalizar() As String
            Get
                Return ResourceManager.GetString("Constantes.Finalizar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FondoPrincipal() As String
            Get
                Return ResourceManager.GetString("Constantes.FondoPrincipal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormatoNúmero() As String
            Get
                Return ResourceManager.GetString("Constantes.FormatoNúmero", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormatoNúmeroPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.FormatoNúmeroPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormularioSoloConsultas() As String
            Get
                Return ResourceManager.GetString("Constantes.FormularioSoloConsultas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Fuente() As String
            Get
                Return ResourceManager.GetString("Constantes.Fuente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FuenteArial() As String
            Get
                Return ResourceManager.GetString("Constantes.FuenteArial", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property GirosDeClientes() As String
            Get
                Return ResourceManager.GetString("Constantes.GirosDeClientes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property HerramientasActualizaciónPreciosForm() As String
            Get
                Return ResourceManager.GetString("Constantes.HerramientasActualizaciónPreciosForm", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Icono() As String
            Get
                Return ResourceManager.GetString("Constantes.Icono", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Igual() As String
            Get
                Return ResourceManager.GetString("Constantes.Igual", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ImportarColumnaDatoFiltroWatermark() As String
            Get
                Return ResourceManager.GetString("Constantes.ImportarColumnaDatoFiltroWatermark", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ImportarMensaje1Label_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.ImportarMensaje1Label_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ImportarMensaje2Label_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.ImportarMensaje2Label_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property LeyendoDatos() As String
            Get
                Return ResourceManager.GetString("Constantes.LeyendoDatos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ListaCosto() As String
            Get
                Return ResourceManager.GetString("Constantes.ListaCosto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ListadoDataGridView() As String
            Get
                Return ResourceManager.GetString("Constantes.ListadoDataGridView", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Listo() As String
            Get
                Return ResourceManager.GetString("Constantes.Listo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Mantenimiento() As String
            Get
                Return ResourceManager.GetString("Constantes.Mantenimiento", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MarcadorFiltro() As String
            Get
                Return ResourceManager.GetString("Constantes.MarcadorFiltro", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeActualizaciónTerminada() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeActualizaciónTerminada", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeCalculandoPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeCalculandoPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeCalculandoPrecioNeto() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeCalculandoPrecioNeto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeCambiosSinGuardar() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeCambiosSinGuardar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeCancelarRegistroNota() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeCancelarRegistroNota", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeCostoMasMargenSinLista() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeCostoMasMargenSinLista", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeErrorActualización() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeErrorActualización", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeErrorProceso() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeErrorProceso", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeGrabandoArtículo() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeGrabandoArtículo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeGrabandoFin() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeGrabandoFin", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeGrabandoPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeGrabandoPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeLista() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeLista", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeListaDePreciosNoEncontrada() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeListaDePreciosNoEncontrada", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeListo() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeListo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeObteniendoMárgenes() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeObteniendoMárgenes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeOperaciónNoPermitida() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeOperaciónNoPermitida", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeRecalculandoPaquete() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeRecalculandoPaquete", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeRecalcularPaquetes() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeRecalcularPaquetes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeRedondeandoPrecios() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeRedondeandoPrecios", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeSalirNoGuardarInformacion() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeSalirNoGuardarInformacion", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeSinArtículos() As String
            Get
                Return ResourceManager.GetString("Constantes.MensajeSinArtículos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MenúDecimales() As String
            Get
                Return ResourceManager.GetString("Constantes.MenúDecimales", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ModificarPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.ModificarPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ModificarPrecioNeto() As String
            Get
                Return ResourceManager.GetString("Constantes.ModificarPrecioNeto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Old() As String
            Get
                Return ResourceManager.GetString("Constantes.Old", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorCostoMasMargen() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorCostoMasMargen", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorDividir() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorDividir", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorFiltro1() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorFiltro1", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorFiltro2() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorFiltro2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorFiltro3() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorFiltro3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorIgual() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorIgual", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorMultiplicar() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorMultiplicar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorRestar() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorRestar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorSumar() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorSumar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OperadorValorFijo() As String
            Get
                Return ResourceManager.GetString("Constantes.OperadorValorFijo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OrdenArtículos() As String
            Get
                Return ResourceManager.GetString("Constantes.OrdenArtículos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property OrdenListasDePrecios() As String
            Get
                Return ResourceManager.GetString("Constantes.OrdenListasDePrecios", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParámetroCódigo() As String
            Get
                Return ResourceManager.GetString("Constantes.ParámetroCódigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParámetroLista() As String
            Get
                Return ResourceManager.GetString("Constantes.ParámetroLista", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParámetroPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.ParámetroPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParéntesisCierre() As String
            Get
                Return ResourceManager.GetString("Constantes.ParéntesisCierre", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParéntesisCierreMárgenes() As String
            Get
                Return ResourceManager.GetString("Constantes.ParéntesisCierreMárgenes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Paso1() As String
            Get
                Return ResourceManager.GetString("Constantes.Paso1", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Paso2() As String
            Get
                Return ResourceManager.GetString("Constantes.Paso2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Paso3() As String
            Get
                Return ResourceManager.GetString("Constantes.Paso3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PasoProgresoImportación1StepItem() As String
            Get
                Return ResourceManager.GetString("Constantes.PasoProgresoImportación1StepItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PasoProgresoImportación2StepItem() As String
            Get
                Return ResourceManager.GetString("Constantes.PasoProgresoImportación2StepItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PasoProgresoImportación3StepItem() As String
            Get
                Return ResourceManager.GetString("Constantes.PasoProgresoImportación3StepItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PreparaciónImportación() As String
            Get
                Return ResourceManager.GetString("Constantes.PreparaciónImportación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoImportaciónLabel() As String
            Get
                Return ResourceManager.GetString("Constantes.ProgresoImportaciónLabel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoImportaciónLabel_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.ProgresoImportaciónLabel_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoImportaciónSteps() As String
            Get
                Return ResourceManager.GetString("Constantes.ProgresoImportaciónSteps", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoImportaciónTabControlPanel() As String
            Get
                Return ResourceManager.GetString("Constantes.ProgresoImportaciónTabControlPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoImportaciónTabItem() As String
            Get
                Return ResourceManager.GetString("Constantes.ProgresoImportaciónTabItem", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoImportaciónTabItem_Text() As String
            Get
                Return ResourceManager.GetString("Constantes.ProgresoImportaciónTabItem_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoImportaciónToolMensajeError1Label() As String
            Get
                Return ResourceManager.GetString("Constantes.ProgresoImportaciónToolMensajeError1Label", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoImportaciónToolMensajeError2Label() As String
            Get
                Return ResourceManager.GetString("Constantes.ProgresoImportaciónToolMensajeError2Label", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PuntosSuspensivos() As String
            Get
                Return ResourceManager.GetString("Constantes.PuntosSuspensivos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ReportarActualizacionDePrecios() As String
            Get
                Return ResourceManager.GetString("Constantes.ReportarActualizacionDePrecios", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SentenciaActualizarCosto() As String
            Get
                Return ResourceManager.GetString("Constantes.SentenciaActualizarCosto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SentenciaActualizarPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.SentenciaActualizarPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SentenciaInsertarPrecio() As String
            Get
                Return ResourceManager.GetString("Constantes.SentenciaInsertarPrecio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SeparadorComillas() As String
            Get
                Return ResourceManager.GetString("Constantes.SeparadorComillas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Siguiente() As String
            Get
                Return ResourceManager.GetString("Constantes.Siguiente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SiguienteButton() As String
            Get
                Return ResourceManager.GetString("Constantes.SiguienteButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SimpleFormControlesButtonX() As String
            Get
                Return ResourceManager.GetString("Constantes.SimpleFormControlesButtonX", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Sistema() As String
            Get
                Return ResourceManager.GetString("Constantes.Sistema", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SímboloCancel() As String
            Get
                Return ResourceManager.GetString("Constantes.SímboloCancel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SímboloLista() As String
            Get
                Return ResourceManager.GetString("Constantes.SímboloLista", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SímboloMenor() As String
            Get
                Return ResourceManager.GetString("Constantes.SímboloMenor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SímboloPrevio() As String
            Get
                Return ResourceManager.GetString("Constantes.SímboloPrevio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SímboloSiguiente() As String
            Get
                Return ResourceManager.GetString("Constantes.SímboloSiguiente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SímboloSubmenús() As String
            Get
                Return ResourceManager.GetString("Constantes.SímboloSubmenús", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TablaCódigo() As String
            Get
                Return ResourceManager.GetString("Constantes.TablaCódigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TablaFolio() As String
            Get
                Return ResourceManager.GetString("Constantes.TablaFolio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TablaNo() As String
            Get
                Return ResourceManager.GetString("Constantes.TablaNo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TablaProveedor() As String
            Get
                Return ResourceManager.GetString("Constantes.TablaProveedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TablaSucursal() As String
            Get
                Return ResourceManager.GetString("Constantes.TablaSucursal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TablaTipo() As String
            Get
                Return ResourceManager.GetString("Constantes.TablaTipo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TodosLosCampos() As String
            Get
                Return ResourceManager.GetString("Constantes.TodosLosCampos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TodosLosCamposForFindRecord() As String
            Get
                Return ResourceManager.GetString("Constantes.TodosLosCamposForFindRecord", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ToolBarAciones() As String
            Get
                Return ResourceManager.GetString("Constantes.ToolBarAciones", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TítuloMensajes() As String
            Get
                Return ResourceManager.GetString("Constantes.TítuloMensajes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TítuloRecalcularPaquetes() As String
            Get
                Return ResourceManager.GetString("Constantes.TítuloRecalcularPaquetes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Vacío() As String
            Get
                Return ResourceManager.GetString("Constantes.Vacío", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property VariableAnd() As String
            Get
                Return ResourceManager.GetString("Constantes.VariableAnd", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property VariableMovimientos() As String
            Get
                Return ResourceManager.GetString("Constantes.VariableMovimientos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property VariableMovimientosIn() As String
            Get
                Return ResourceManager.GetString("Constantes.VariableMovimientosIn", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property VariableMovimientosPrimero() As String
            Get
                Return ResourceManager.GetString("Constantes.VariableMovimientosPrimero", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property VariableNotInParéntesis() As String
            Get
                Return ResourceManager.GetString("Constantes.VariableNotInParéntesis", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property VariableNothing() As String
            Get
                Return ResourceManager.GetString("Constantes.VariableNothing", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Variable_Where() As String
            Get
                Return ResourceManager.GetString("Constantes.Variable_Where", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cStrCadenaVacía() As String
            Get
                Return ResourceManager.GetString("Constantes.cStrCadenaVacía", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cStrFormatoCódigoReporte() As String
            Get
                Return ResourceManager.GetString("Constantes.cStrFormatoCódigoReporte", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cStr_Guión() As String
            Get
                Return ResourceManager.GetString("Constantes.cStr_Guión", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property cStr_SeparadorDeCaracteresDisponibles() As String
            Get
                Return ResourceManager.GetString("Constantes.cStr_SeparadorDeCaracteresDisponibles", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ctrButtonCustomImageColorTo() As String
            Get
                Return ResourceManager.GetString("Constantes.ctrButtonCustomImageColorTo", resourceCulture)
            End Get
        End Property
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hds() As String
            Return "hds"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function het() As String
            Return "het"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function hts() As String
            Return "hts"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function htw() As String
            Return "htw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ijc() As String
            Return "ijc"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ile() As String
            Return "ile"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function isc() As String
            Return "isc"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpf() As String
            Return "jpf"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpg() As String
            Return "jpg"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jph() As String
            Return "jph"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpi() As String
            Return "jpi"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpj() As String
            Return "jpj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpk() As String
            Return "jpk"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpl() As String
            Return "jpl"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpm() As String
            Return "jpm"
        End Function
    End Class

    Friend Class Controles
    End Class

    Friend NotInheritable Class TextoCódigo
        Private ReadOnly Texto As String
        Friend Sub New(Texto As String)
            Me.Texto = Texto
        End Sub
        Friend ReadOnly Property IdVacío() As String
            Get
                Return ResourceManager.GetString("Código.IdVacío", resourceCulture)
            End Get
        End Property
        Public Shared Widening Operator CType(Valor As TextoCódigo) As String
            Return Valor.Texto
        End Operator
        Public Overrides Function ToString() As String
            Return Texto
        End Function
    End Class

    Friend Class Elektra24
        Friend Shared ReadOnly Property Comment24() As String
            Get
                Return ResourceManager.GetString("Elektra24.Comment24", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Prt16() As String
            Get
                Return ResourceManager.GetString("Elektra24.Prt16", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Entidades
        Friend Class Configuración
            Friend Class Movimientos ' Inventarios formularios (007): Configuración/Movimientos
                Friend Shared ReadOnly Property SumaEnElSaldo() As String
                    Get
                        Return ResourceManager.GetString("Entidades.Configuración.Movimientos.SumaEnElSaldo", resourceCulture)
                    End Get
                End Property
                Friend Shared ReadOnly Property RestaEnElSaldo() As String
                    Get
                        Return ResourceManager.GetString("Entidades.Configuración.Movimientos.RestaEnElSaldo", resourceCulture)
                    End Get
                End Property
                Friend Shared ReadOnly Property TipoDefault() As String
                    Get
                        Return ResourceManager.GetString("Entidades.Configuración.Movimientos.TipoDefault", resourceCulture)
                    End Get
                End Property
                Friend Class Propiedades
                    Friend Class Abreviatura
                        Friend Shared ReadOnly Property Marca_de_agua() As String
                            Get
                                Return ResourceManager.GetString("Entidades.Configuración.Movimientos.Propiedades.Abreviatura.Marca_de_agua", resourceCulture)
                            End Get
                        End Property
                    End Class
                    Friend Class Folio
                        Friend Shared ReadOnly Property Marca_de_agua() As String
                            Get
                                Return ResourceManager.GetString("Entidades.Configuración.Movimientos.Propiedades.Folio.Marca_de_agua", resourceCulture)
                            End Get
                        End Property
                    End Class
                    Friend Class Nombre
                        Friend Shared ReadOnly Property Marca_de_agua() As String
                            Get
                                Return ResourceManager.GetString("Entidades.Configuración.Movimientos.Propiedades.Nombre.Marca_de_agua", resourceCulture)
                            End Get
                        End Property
                    End Class
                    Friend Class Tipo
                        Friend Shared ReadOnly Property Marca_de_agua() As String
                            Get
                                Return ResourceManager.GetString("Entidades.Configuración.Movimientos.Propiedades.Tipo.Marca_de_agua", resourceCulture)
                            End Get
                        End Property
                    End Class
                    Friend Class Reporte
                        Friend Shared ReadOnly Property Marca_de_agua() As String
                            Get
                                Return ResourceManager.GetString("Entidades.Configuración.Movimientos.Propiedades.Reporte.Marca_de_agua", resourceCulture)
                            End Get
                        End Property
                        Friend Shared ReadOnly Property Formato() As String
                            Get
                                Return ResourceManager.GetString("Entidades.Configuración.Movimientos.Propiedades.Reporte.Formato", resourceCulture)
                            End Get
                        End Property
                    End Class
                End Class
            End Class
        End Class
    End Class

    Friend Class Estandar
        Friend Shared ReadOnly Property ClaveProveedor() As String
            Get
                Return ResourceManager.GetString("Estandar.ClaveProveedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Cliente() As String
            Get
                Return ResourceManager.GetString("Estandar.Cliente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Codigo() As String
            Get
                Return ResourceManager.GetString("Estandar.Codigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CodigoUnico() As String
            Get
                Return ResourceManager.GetString("Estandar.CodigoUnico", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DatosGenerales() As String
            Get
                Return ResourceManager.GetString("Estandar.DatosGenerales", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Folio() As String
            Get
                Return ResourceManager.GetString("Estandar.Folio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NombreFormulario() As String
            Get
                Return ResourceManager.GetString("Estandar.NombreFormulario", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NombrePescador() As String
            Get
                Return ResourceManager.GetString("Estandar.NombrePescador", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Proveedor() As String
            Get
                Return ResourceManager.GetString("Estandar.Proveedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProveedorCap() As String
            Get
                Return ResourceManager.GetString("Estandar.ProveedorCap", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SinDefinir() As String
            Get
                Return ResourceManager.GetString("Estandar.SinDefinir", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Titulo() As String
            Get
                Return ResourceManager.GetString("Estandar.Titulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TituloDatosFiscales() As String
            Get
                Return ResourceManager.GetString("Estandar.TituloDatosFiscales", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TituloDatosGenerales() As String
            Get
                Return ResourceManager.GetString("Estandar.TituloDatosGenerales", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class EstiloApp
        ''' <summary>Ventas: el estilo de un control por su nombre (Ventas/Configuración/Giros lo pide así).</summary>
        Friend Shared Function GetEstilo(Control As String) As String
            Return ResourceManager.GetString("EstiloApp." & Control, resourceCulture)
        End Function
    End Class

    Friend Class EstiloFormas
        Friend Shared ReadOnly Property BotonEstandarFlotante() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.BotonEstandarFlotante", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CeldaStatusBar() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.CeldaStatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DiseñadorConsultas() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.DiseñadorConsultas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EtiquetaInformativaTituloDestacado() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.EtiquetaInformativaTituloDestacado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EtiquetaTituloFlotante() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.EtiquetaTituloFlotante", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property HeadBar() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.HeadBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property IconoAceptar() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.IconoAceptar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property IconoEngranes() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.IconoEngranes", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property IconoExportar() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.IconoExportar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property IconoImportar() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.IconoImportar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property IconoRechazar() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.IconoRechazar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PanelPrincipalTransparenteSinBorde() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.PanelPrincipalTransparenteSinBorde", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProveeAcreedores() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.ProveeAcreedores", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Rectángulo_Sin_Fondo_Top_y_Bottom_Con_Borde() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.Rectángulo_Sin_Fondo_Top_y_Bottom_Con_Borde", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property StatusBar() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.StatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ToolStipFlotante() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.ToolStipFlotante", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TransparenteSinBorde() As String
            Get
                Return ResourceManager.GetString("EstiloFormas.TransparenteSinBorde", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Estilos
        Friend Shared ReadOnly Property BarraEstado() As String
            Get
                Return ResourceManager.GetString("Estilos.BarraEstado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BarraEstadoElementoEstándar() As String
            Get
                Return ResourceManager.GetString("Estilos.BarraEstadoElementoEstándar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BarraEstadoElementoProgreso() As String
            Get
                Return ResourceManager.GetString("Estilos.BarraEstadoElementoProgreso", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Boton() As String
            Get
                Return ResourceManager.GetString("Estilos.Boton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BotónInferiorTexto() As String
            Get
                Return ResourceManager.GetString("Estilos.BotónInferiorTexto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BotónSuperior() As String
            Get
                Return ResourceManager.GetString("Estilos.BotónSuperior", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BotónSuperiorTexto() As String
            Get
                Return ResourceManager.GetString("Estilos.BotónSuperiorTexto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ComboBoxBuscarVendedor() As String
            Get
                Return ResourceManager.GetString("Estilos.ComboBoxBuscarVendedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlAreaTrabajo() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlAreaTrabajo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlClickWebLabel() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlClickWebLabel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlContainer() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlContainer", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlInferiorContainer() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlInferiorContainer", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlIntegerInput() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlIntegerInput", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlPanelButton() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlPanelButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlPanelContainer() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlPanelContainer", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlSpecialComboBox() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlSpecialComboBox", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlSuperiorContainer() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlSuperiorContainer", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlSwitchButton() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlSwitchButton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ControlTextBoxX() As String
            Get
                Return ResourceManager.GetString("Estilos.ControlTextBoxX", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DoubleInput() As String
            Get
                Return ResourceManager.GetString("Estilos.DoubleInput", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property GrupoEtiquetas() As String
            Get
                Return ResourceManager.GetString("Estilos.GrupoEtiquetas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property InformationBar() As String
            Get
                Return ResourceManager.GetString("Estilos.InformationBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property InformationItem_Title() As String
            Get
                Return ResourceManager.GetString("Estilos.InformationItem_Title", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property LabelNormal() As String
            Get
                Return ResourceManager.GetString("Estilos.LabelNormal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Menú() As String
            Get
                Return ResourceManager.GetString("Estilos.Menú", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PanelButons() As String
            Get
                Return ResourceManager.GetString("Estilos.PanelButons", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PanelTrabajo() As String
            Get
                Return ResourceManager.GetString("Estilos.PanelTrabajo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PanelTrabajoDatos() As String
            Get
                Return ResourceManager.GetString("Estilos.PanelTrabajoDatos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PestañasExternas() As String
            Get
                Return ResourceManager.GetString("Estilos.PestañasExternas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property StatusBar() As String
            Get
                Return ResourceManager.GetString("Estilos.StatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property StatusBarLabel() As String
            Get
                Return ResourceManager.GetString("Estilos.StatusBarLabel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property StatusBarProgress() As String
            Get
                Return ResourceManager.GetString("Estilos.StatusBarProgress", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SuperTooltip() As String
            Get
                Return ResourceManager.GetString("Estilos.SuperTooltip", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TextBoxNormal() As String
            Get
                Return ResourceManager.GetString("Estilos.TextBoxNormal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ToolItem_Description() As String
            Get
                Return ResourceManager.GetString("Estilos.ToolItem_Description", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ToolItem_Lock() As String
            Get
                Return ResourceManager.GetString("Estilos.ToolItem_Lock", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Toolbar() As String
            Get
                Return ResourceManager.GetString("Estilos.Toolbar", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Etiquetas
        Friend Shared ReadOnly Property BarraDeNavegaciónTítuloConfiguraciónCompraMovimientos() As String
            Get
                Return ResourceManager.GetString("Etiquetas.BarraDeNavegaciónTítuloConfiguraciónCompraMovimientos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BarraHerramientasTextoMovimientosProveedor() As String
            Get
                Return ResourceManager.GetString("Etiquetas.BarraHerramientasTextoMovimientosProveedor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MontosSeparadorDecimales() As String
            Get
                Return ResourceManager.GetString("Etiquetas.MontosSeparadorDecimales", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MovimientosTipoDescontarDelSaldo() As String
            Get
                Return ResourceManager.GetString("Etiquetas.MovimientosTipoDescontarDelSaldo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MovimientosTipoNinguno() As String
            Get
                Return ResourceManager.GetString("Etiquetas.MovimientosTipoNinguno", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MovimientosTipoSumarAlSaldo() As String
            Get
                Return ResourceManager.GetString("Etiquetas.MovimientosTipoSumarAlSaldo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PalabraGracias() As String
            Get
                Return ResourceManager.GetString("Etiquetas.PalabraGracias", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property lbl_CFDIRELACIONADOS() As String
            Get
                Return ResourceManager.GetString("Etiquetas.lbl_CFDIRELACIONADOS", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property lbl_Cancelación() As String
            Get
                Return ResourceManager.GetString("Etiquetas.lbl_Cancelación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property lbl_ESTRUCTURADEDIFERENTEFORMAASELASACORDADAS() As String
            Get
                Return ResourceManager.GetString("Etiquetas.lbl_ESTRUCTURADEDIFERENTEFORMAASELASACORDADAS", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property lbl_MotivoDeLaCancelación() As String
            Get
                Return ResourceManager.GetString("Etiquetas.lbl_MotivoDeLaCancelación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property lbl_PorElMotivoA() As String
            Get
                Return ResourceManager.GetString("Etiquetas.lbl_PorElMotivoA", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property lbl_SECANCELÓCONUNAFACTURASUSTITUTA() As String
            Get
                Return ResourceManager.GetString("Etiquetas.lbl_SECANCELÓCONUNAFACTURASUSTITUTA", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property lbl_SECANCELÓDESPUÉSDENEGOCIADALAFACTURA() As String
            Get
                Return ResourceManager.GetString("Etiquetas.lbl_SECANCELÓDESPUÉSDENEGOCIADALAFACTURA", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property lbl_SECANCELÓPORSERFACTURAOPERACIÓNNEGOCIADAS() As String
            Get
                Return ResourceManager.GetString("Etiquetas.lbl_SECANCELÓPORSERFACTURAOPERACIÓNNEGOCIADAS", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Formatos
        Friend Shared ReadOnly Property PrimaryFormatoDosDecimales() As String
            Get
                Return ResourceManager.GetString("Formatos.PrimaryFormatoDosDecimales", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Texto() As String
            Get
                Return ResourceManager.GetString("Formatos.Texto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property fh13() As String
            Get
                Return ResourceManager.GetString("Formatos.fh13", resourceCulture)
            End Get
        End Property
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function fh9() As String
            Return "fh9"
        End Function
    End Class

    Friend Class Forms
        Friend Shared ReadOnly Property BtnSaveAs_CancelName() As String
            Get
                Return ResourceManager.GetString("Forms.BtnSaveAs_CancelName", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BtnSave_SaveName() As String
            Get
                Return ResourceManager.GetString("Forms.BtnSave_SaveName", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property CloseModifiedItem_Message() As String
            Get
                Return ResourceManager.GetString("Forms.CloseModifiedItem_Message", resourceCulture)
            End Get
        End Property
        Friend Class Creativos
            Friend Class General ' Inventarios formularios (007)
                Friend Shared ReadOnly Property ColumnaNombre() As String
                    Get
                        Return ResourceManager.GetString("Forms.Creativos.General.ColumnaNombre", resourceCulture)
                    End Get
                End Property
            End Class
        End Class
        Friend Class Generales
            Friend Shared ReadOnly Property ColumnaTipo() As String
                Get
                    Return ResourceManager.GetString("Forms.Generales.ColumnaTipo", resourceCulture)
                End Get
            End Property
        End Class
        Friend Shared ReadOnly Property IDZenriTor() As String
            Get
                Return ResourceManager.GetString("Forms.IDZenriTor", resourceCulture)
            End Get
        End Property
        Friend Class Inventarios
            Friend Class Configuración ' Inventarios formularios (007)
                Friend Class Movimientos
                    Friend Shared ReadOnly Property HeaderAbreviatura() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.HeaderAbreviatura", resourceCulture)
                        End Get
                    End Property
                    Friend Shared ReadOnly Property HeaderCódigo() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.HeaderCódigo", resourceCulture)
                        End Get
                    End Property
                    Friend Shared ReadOnly Property HeaderFolio() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.HeaderFolio", resourceCulture)
                        End Get
                    End Property
                    Friend Shared ReadOnly Property HeaderReporte() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.HeaderReporte", resourceCulture)
                        End Get
                    End Property
                    Friend Shared ReadOnly Property TextoDefaultCódigo() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.TextoDefaultCódigo", resourceCulture)
                        End Get
                    End Property
                    Friend Shared ReadOnly Property TextoDescription() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.TextoDescription", resourceCulture)
                        End Get
                    End Property
                    Friend Shared ReadOnly Property TextoInformationItemTítulo() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.TextoInformationItemTítulo", resourceCulture)
                        End Get
                    End Property
                    Friend Shared ReadOnly Property TextoSeleccionadoObsoletoCódigo() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.TextoSeleccionadoObsoletoCódigo", resourceCulture)
                        End Get
                    End Property
                    Friend Shared ReadOnly Property TextoSinDatosCódigo() As String
                        Get
                            Return ResourceManager.GetString("Forms.Inventarios.Configuración.Movimientos.TextoSinDatosCódigo", resourceCulture)
                        End Get
                    End Property
                End Class
            End Class
        End Class
    End Class

    Friend Class Formularios
        Friend Shared ReadOnly Property Formulario_Mensaje_Botón_Aceptar_Texto() As String
            Get
                Return ResourceManager.GetString("Formularios.Formulario_Mensaje_Botón_Aceptar_Texto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_LabelX10_Text() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_LabelX10_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_LabelX11_Text() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_LabelX11_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_LabelX1_Text() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_LabelX1_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_Style() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_Style", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_ctrContraseña_WatermarkText() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_ctrContraseña_WatermarkText", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_ctrControl1_WatermarkText() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_ctrControl1_WatermarkText", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_ctrControl2_WatermarkText() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_ctrControl2_WatermarkText", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_ctrInformationItemDescripción_Image() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Formularios.ParaCopiar_ctrInformationItemDescripción_Image", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_ctrInformationItemTítulo_Symbol() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_ctrInformationItemTítulo_Symbol", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_ctrInformationItemTítulo_Text() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_ctrInformationItemTítulo_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ParaCopiar_ctrToolItemDescription_Text() As String
            Get
                Return ResourceManager.GetString("Formularios.ParaCopiar_ctrToolItemDescription_Text", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Fuentes
        Friend Shared ReadOnly Property TipoCódigo() As String
            Get
                Return ResourceManager.GetString("Fuentes.TipoCódigo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TipoGeneral() As String
            Get
                Return ResourceManager.GetString("Fuentes.TipoGeneral", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Generales
        Friend Shared ReadOnly Property Modificado() As String
            Get
                Return ResourceManager.GetString("Generales.Modificado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TerminoNa() As String
            Get
                Return ResourceManager.GetString("Generales.TerminoNa", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TextoCaracteresDisponibles() As String
            Get
                Return ResourceManager.GetString("Generales.TextoCaracteresDisponibles", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Glifos
        Friend Shared ReadOnly Property LibroDirecciones() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Glifos.LibroDirecciones", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class Globales
        Friend Shared ReadOnly Property inInformation() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Globales.inInformation", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class Globalization
        Friend Class Fuentes
            Friend Shared ReadOnly Property FuenteComponenteContenedorAdvertencia() As String
                Get
                    Return ResourceManager.GetString("Globalization.Fuentes.FuenteComponenteContenedorAdvertencia", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property FuenteComponenteContenedorTexto() As String
                Get
                    Return ResourceManager.GetString("Globalization.Fuentes.FuenteComponenteContenedorTexto", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property FuenteComponenteTexto() As String
                Get
                    Return ResourceManager.GetString("Globalization.Fuentes.FuenteComponenteTexto", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property FuenteComponenteTextoObligatorio() As String
                Get
                    Return ResourceManager.GetString("Globalization.Fuentes.FuenteComponenteTextoObligatorio", resourceCulture)
                End Get
            End Property
        End Class
    End Class

    Friend Class HelpId
        Friend Shared ReadOnly Property Reporte() As String
            Get
                Return ResourceManager.GetString("HelpId.Reporte", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Helps
        Friend Shared ReadOnly Property FormularioPrincipal_Documentos() As String
            Get
                Return ResourceManager.GetString("Helps.FormularioPrincipal_Documentos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormularioPrincipal_Documentos_Renglones_Renglón() As String
            Get
                Return ResourceManager.GetString("Helps.FormularioPrincipal_Documentos_Renglones_Renglón", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property HelpDeskDefault() As String
            Get
                Return ResourceManager.GetString("Helps.HelpDeskDefault", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class IDEResources
        Friend Shared ReadOnly Property MensajeCaption() As String
            Get
                Return ResourceManager.GetString("IDEResources.MensajeCaption", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Iconos
        Friend Shared ReadOnly Property Actualizar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.Actualizar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Buscar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.Buscar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Compras_Configuracion_Movimientos() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.Compras_Configuracion_Movimientos", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.Etiquetas32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.Help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property IconoEndUserLicenseAggrementInfoBar32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.IconoEndUserLicenseAggrementInfoBar32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property InformaciónTimbradoPago() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.InformaciónTimbradoPago", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Tips() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.Tips", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Class _16x16
            Friend Shared ReadOnly Property add_symbol() As System.Drawing.Bitmap
                Get
                    Return CType(ResourceManager.GetObject("Iconos._16x16.add_symbol", resourceCulture), System.Drawing.Bitmap)
                End Get
            End Property
        End Class
        Friend Shared ReadOnly Property financial() As String
            Get
                Return ResourceManager.GetString("Iconos.financial", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property guardar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.guardar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property i16_Information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.i16_Information", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property pan_puntodeventa() As String
            Get
                Return ResourceManager.GetString("Iconos.pan_puntodeventa", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property vcard_edit_d() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos.vcard_edit_d", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class Iconos16
        Friend Shared ReadOnly Property VentanaConfiguraciónDarck() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos16.VentanaConfiguraciónDarck", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class Iconos_24x24
        Friend Shared ReadOnly Property Configuración() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iconos_24x24.Configuración", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    ''' <summary>Another name of the hidden texts of a.ag.</summary>
    Friend Class Idioma
        Inherits Global.a.ag
    End Class

    Friend Class Idiomas
        Friend Class ag
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hdu() As String
                Return "hdu"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hdw() As String
                Return "hdw"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hek() As String
                Return "hek"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hen() As String
                Return "hen"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hhc() As String
                Return "hhc"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hic() As String
                Return "hic"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hij() As String
                Return "hij"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function him() As String
                Return "him"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hlg() As String
                Return "hlg"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hlh() As String
                Return "hlh"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hmp() As String
                Return "hmp"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrp() As String
                Return "hrp"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrq() As String
                Return "hrq"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrr() As String
                Return "hrr"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrs() As String
                Return "hrs"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrt() As String
                Return "hrt"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hru() As String
                Return "hru"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrv() As String
                Return "hrv"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrw() As String
                Return "hrw"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrx() As String
                Return "hrx"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hry() As String
                Return "hry"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hrz() As String
                Return "hrz"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsa() As String
                Return "hsa"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsb() As String
                Return "hsb"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsc() As String
                Return "hsc"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsd() As String
                Return "hsd"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hse() As String
                Return "hse"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsf() As String
                Return "hsf"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsg() As String
                Return "hsg"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsh() As String
                Return "hsh"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsi() As String
                Return "hsi"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsj() As String
                Return "hsj"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsk() As String
                Return "hsk"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hsm() As String
                Return "hsm"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hti() As String
                Return "hti"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function htm() As String
                Return "htm"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function htn() As String
                Return "htn"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hts() As String
                Return "hts"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function huc() As String
                Return "huc"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function huq() As String
                Return "huq"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hvi() As String
                Return "hvi"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hvk() As String
                Return "hvk"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hvq() As String
                Return "hvq"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hxt() As String
                Return "hxt"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hyb() As String
                Return "hyb"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hyc() As String
                Return "hyc"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hye() As String
                Return "hye"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hyf() As String
                Return "hyf"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function hyl() As String
                Return "hyl"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ibe() As String
                Return "ibe"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function icd() As String
                Return "icd"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ice() As String
                Return "ice"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function icf() As String
                Return "icf"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function icg() As String
                Return "icg"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ich() As String
                Return "ich"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ici() As String
                Return "ici"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ick() As String
                Return "ick"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function icl() As String
                Return "icl"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function icm() As String
                Return "icm"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function icn() As String
                Return "icn"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ico() As String
                Return "ico"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function icq() As String
                Return "icq"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function icr() As String
                Return "icr"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ics() As String
                Return "ics"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ict() As String
                Return "ict"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ifa() As String
                Return "ifa"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ifb() As String
                Return "ifb"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ifc() As String
                Return "ifc"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ifd() As String
                Return "ifd"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ife() As String
                Return "ife"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function iff() As String
                Return "iff"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ifg() As String
                Return "ifg"
            End Function
            ''' <summary>Hidden text: returns its own name.</summary>
            Friend Shared Function ifh() As String
                Return "ifh"
            End Function
        End Class
    End Class

    Friend Class Imagenes
        Friend Shared ReadOnly Property Genero_Person_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imagenes.Genero_Person_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Sistema16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imagenes.Sistema16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property img_Cancelation_Information_Information_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imagenes.img_Cancelation_Information_Information_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class ImagenesControles
        Friend Shared ReadOnly Property Info() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImagenesControles.Info", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class ImagenesSistema
        Friend Shared ReadOnly Property AyudaJALRINIX() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImagenesSistema.AyudaJALRINIX", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class ImágenGeneral
        Friend Shared ReadOnly Property ACEPTARSimbolo() As String
            Get
                Return ResourceManager.GetString("ImágenGeneral.ACEPTARSimbolo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property AsteriscoSimbolo() As String
            Get
                Return ResourceManager.GetString("ImágenGeneral.AsteriscoSimbolo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property AtrasSimbolo() As String
            Get
                Return ResourceManager.GetString("ImágenGeneral.AtrasSimbolo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EnviarWhatsAppSpecialColor() As String
            Get
                Return ResourceManager.GetString("ImágenGeneral.EnviarWhatsAppSpecialColor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property InfoSimbolo() As String
            Get
                Return ResourceManager.GetString("ImágenGeneral.InfoSimbolo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property InformationBar_Information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImágenGeneral.InformationBar_Information", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property NO_ACEPTARSimbolo() As String
            Get
                Return ResourceManager.GetString("ImágenGeneral.NO_ACEPTARSimbolo", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Imágenes
        Friend Shared ReadOnly Property Agregar_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Agregar_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Buscar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Buscar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property DocumentoEditarOficio_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.DocumentoEditarOficio_32x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Editar_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Editar_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiqueta_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Etiqueta_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property HechoEnVisualStudio() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.HechoEnVisualStudio", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Información() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Información", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Logo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Lupa() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Lupa", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Nuevo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Nuevo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Paso_Opcional_28() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Paso_Opcional_28", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property SalidaOn256() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.SalidaOn256", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Tabla_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.Tabla_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property refrescar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes.refrescar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Class Íconos
            Friend Shared ReadOnly Property Eliminar() As String
                Get
                    Return ResourceManager.GetString("Imágenes.Íconos.Eliminar", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Reemplazar() As String
                Get
                    Return ResourceManager.GetString("Imágenes.Íconos.Reemplazar", resourceCulture)
                End Get
            End Property
        End Class
    End Class

    Friend Class Imágenes16x16
        Friend Shared ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes16x16.Add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes16x16.Edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class ImágenesAplicaciones
        Friend Shared ReadOnly Property iconoBuscar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImágenesAplicaciones.iconoBuscar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property iconoCompras() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImágenesAplicaciones.iconoCompras", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class ImágenesSymbolIcon
        Friend Shared ReadOnly Property iconoSymbolCerrar() As String
            Get
                Return ResourceManager.GetString("ImágenesSymbolIcon.iconoSymbolCerrar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property iconoSymbolDown() As String
            Get
                Return ResourceManager.GetString("ImágenesSymbolIcon.iconoSymbolDown", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Imágenes_24x24
        Friend Shared ReadOnly Property JupiterTools() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Imágenes_24x24.JupiterTools", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class Información
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function home() As String
            Return "home"
        End Function
    End Class

    Friend Class Lenguaje
        Friend Shared ReadOnly Property AdvTreeHeaderCliente() As String
            Get
                Return ResourceManager.GetString("Lenguaje.AdvTreeHeaderCliente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property AdvTreeHeaderFolio() As String
            Get
                Return ResourceManager.GetString("Lenguaje.AdvTreeHeaderFolio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property AdvTreeHeaderTotal() As String
            Get
                Return ResourceManager.GetString("Lenguaje.AdvTreeHeaderTotal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Aviso_TiposCobroVenta() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Aviso_TiposCobroVenta", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Botones_Cerrar() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Botones_Cerrar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Botones_GuadarAlmacenar() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Botones_GuadarAlmacenar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConstantesBotónCancelar() As String
            Get
                Return ResourceManager.GetString("Lenguaje.ConstantesBotónCancelar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ConstantesFecha() As String
            Get
                Return ResourceManager.GetString("Lenguaje.ConstantesFecha", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FacturaciónAcciónBotónAceptar() As String
            Get
                Return ResourceManager.GetString("Lenguaje.FacturaciónAcciónBotónAceptar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FacturaciónAcciónRegistro() As String
            Get
                Return ResourceManager.GetString("Lenguaje.FacturaciónAcciónRegistro", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property General_Información() As String
            Get
                Return ResourceManager.GetString("Lenguaje.General_Información", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ImportarReportesTablerosTitulo() As String
            Get
                Return ResourceManager.GetString("Lenguaje.ImportarReportesTablerosTitulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Mensaje_GuardarReporte() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Mensaje_GuardarReporte", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Mensaje_Listo() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Mensaje_Listo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Predeterminada() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Predeterminada", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PredeterminadaNegritas() As String
            Get
                Return ResourceManager.GetString("Lenguaje.PredeterminadaNegritas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PredeterminadaObjeto() As String
            Get
                Return ResourceManager.GetString("Lenguaje.PredeterminadaObjeto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Reporte_Diseñador_Tips_Title() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Reporte_Diseñador_Tips_Title", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Reporte_Diseñador_Title() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Reporte_Diseñador_Title", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SQL_Personalizado() As String
            Get
                Return ResourceManager.GetString("Lenguaje.SQL_Personalizado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SelectorFechasTituloFechasSeleccionadas() As String
            Get
                Return ResourceManager.GetString("Lenguaje.SelectorFechasTituloFechasSeleccionadas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Título_TiposCobroVenta() As String
            Get
                Return ResourceManager.GetString("Lenguaje.Título_TiposCobroVenta", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Leyendas
        Friend Shared ReadOnly Property DispositivoCódigoQRBase64EnviarMensaje() As String
            Get
                Return ResourceManager.GetString("Leyendas.DispositivoCódigoQRBase64EnviarMensaje", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DispositivoEnlazadoEstado() As String
            Get
                Return ResourceManager.GetString("Leyendas.DispositivoEnlazadoEstado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DispositivoEnlazadoEstado2() As String
            Get
                Return ResourceManager.GetString("Leyendas.DispositivoEnlazadoEstado2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DispositivoEnlazadoNúmero() As String
            Get
                Return ResourceManager.GetString("Leyendas.DispositivoEnlazadoNúmero", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajePrueba() As String
            Get
                Return ResourceManager.GetString("Leyendas.MensajePrueba", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property RangoRegistros() As String
            Get
                Return ResourceManager.GetString("Leyendas.RangoRegistros", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Mensajes
        Friend Shared ReadOnly Property MensajeConfirmarSaldosRoles() As String
            Get
                Return ResourceManager.GetString("Mensajes.MensajeConfirmarSaldosRoles", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeGuardarConfirmar() As String
            Get
                Return ResourceManager.GetString("Mensajes.MensajeGuardarConfirmar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Modificado() As String
            Get
                Return ResourceManager.GetString("Mensajes.Modificado", resourceCulture)
            End Get
        End Property
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jjj() As String
            Return "jjj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jox() As String
            Return "jox"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function joz() As String
            Return "joz"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpa() As String
            Return "jpa"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpb() As String
            Return "jpb"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpc() As String
            Return "jpc"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpd() As String
            Return "jpd"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpe() As String
            Return "jpe"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpn() As String
            Return "jpn"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpo() As String
            Return "jpo"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpr() As String
            Return "jpr"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpt() As String
            Return "jpt"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpu() As String
            Return "jpu"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpv() As String
            Return "jpv"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpw() As String
            Return "jpw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpx() As String
            Return "jpx"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpy() As String
            Return "jpy"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jpz() As String
            Return "jpz"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jqp() As String
            Return "jqp"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function jqq() As String
            Return "jqq"
        End Function
        Friend Shared ReadOnly Property msg_descrCancelációnFactura() As String
            Get
                Return ResourceManager.GetString("Mensajes.msg_descrCancelációnFactura", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Multimedios
        Friend Shared ReadOnly Property EstiloZenriTor() As String
            Get
                Return ResourceManager.GetString("Multimedios.EstiloZenriTor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloZenriTorFocus3DIlumined() As String
            Get
                Return ResourceManager.GetString("Multimedios.EstiloZenriTorFocus3DIlumined", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloZenriTorNegritas() As String
            Get
                Return ResourceManager.GetString("Multimedios.EstiloZenriTorNegritas", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EstiloZenriTorSolidShadowPanel() As String
            Get
                Return ResourceManager.GetString("Multimedios.EstiloZenriTorSolidShadowPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property LitleStatusBar() As String
            Get
                Return ResourceManager.GetString("Multimedios.LitleStatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NegritasDobleBarra() As String
            Get
                Return ResourceManager.GetString("Multimedios.NegritasDobleBarra", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PanelInferior() As String
            Get
                Return ResourceManager.GetString("Multimedios.PanelInferior", resourceCulture)
            End Get
        End Property
    End Class

    ''' <summary>Another name of the hidden texts of a.ag.</summary>
    Friend Class RC1
        Inherits Global.a.ag
    End Class

    Friend Class Recursos
        Friend Shared ReadOnly Property Actualizar() As String
            Get
                Return ResourceManager.GetString("Recursos.Actualizar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Almacén_Inventario_órdenes_S3() As String
            Get
                Return ResourceManager.GetString("Recursos.Almacén_Inventario_órdenes_S3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Articulo_Search() As String
            Get
                Return ResourceManager.GetString("Recursos.Articulo_Search", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Autoescalado() As String
            Get
                Return ResourceManager.GetString("Recursos.Autoescalado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Avisos() As String
            Get
                Return ResourceManager.GetString("Recursos.Avisos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ayuda() As String
            Get
                Return ResourceManager.GetString("Recursos.Ayuda", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Borde_Controles() As String
            Get
                Return ResourceManager.GetString("Recursos.Borde_Controles", resourceCulture)
            End Get
        End Property
        Friend Class Botones
            Friend Shared ReadOnly Property botonBuscarNuevo() As System.Drawing.Bitmap
                Get
                    Return CType(ResourceManager.GetObject("Recursos.Botones.botonBuscarNuevo", resourceCulture), System.Drawing.Bitmap)
                End Get
            End Property
            Friend Shared ReadOnly Property botonCancelar() As String
                Get
                    Return ResourceManager.GetString("Recursos.Botones.botonCancelar", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property botonGuardarRegistro() As String
                Get
                    Return ResourceManager.GetString("Recursos.Botones.botonGuardarRegistro", resourceCulture)
                End Get
            End Property
        End Class
        Friend Shared ReadOnly Property Botón() As String
            Get
                Return ResourceManager.GetString("Recursos.Botón", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Buscadores16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.Buscadores16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Buscar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.Buscar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property BuscarEditor() As String
            Get
                Return ResourceManager.GetString("Recursos.BuscarEditor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BuscarRegistro() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.BuscarRegistro", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Buscar_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.Buscar_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Caja_Texto() As String
            Get
                Return ResourceManager.GetString("Recursos.Caja_Texto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Cancelar() As String
            Get
                Return ResourceManager.GetString("Recursos.Cancelar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Cerrar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.Cerrar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property ClientePotencial() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.ClientePotencial", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Configuración_Formularios_Parámetros_S8() As String
            Get
                Return ResourceManager.GetString("Recursos.Configuración_Formularios_Parámetros_S8", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Configuración_Parámetros_FRM() As String
            Get
                Return ResourceManager.GetString("Recursos.Configuración_Parámetros_FRM", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Configuración_Parámetros_HLP() As String
            Get
                Return ResourceManager.GetString("Recursos.Configuración_Parámetros_HLP", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Configurar___Tipos() As String
            Get
                Return ResourceManager.GetString("Recursos.Configurar___Tipos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Decoración() As String
            Get
                Return ResourceManager.GetString("Recursos.Decoración", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Divisor_Área() As String
            Get
                Return ResourceManager.GetString("Recursos.Divisor_Área", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property DobleComilla() As String
            Get
                Return ResourceManager.GetString("Recursos.DobleComilla", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property EnviarArchivosPorCorreo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.EnviarArchivosPorCorreo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Examinar() As String
            Get
                Return ResourceManager.GetString("Recursos.Examinar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ExploradorArchivos() As String
            Get
                Return ResourceManager.GetString("Recursos.ExploradorArchivos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Facturacion() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.Facturacion", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property FileAlt2_401() As String
            Get
                Return ResourceManager.GetString("Recursos.FileAlt2_401", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Fondo_Formularios_Normal() As String
            Get
                Return ResourceManager.GetString("Recursos.Fondo_Formularios_Normal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormatoTipoCambio() As String
            Get
                Return ResourceManager.GetString("Recursos.FormatoTipoCambio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormularioPrincipal() As String
            Get
                Return ResourceManager.GetString("Recursos.FormularioPrincipal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Fuente() As String
            Get
                Return ResourceManager.GetString("Recursos.Fuente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FuenteGeneral() As String
            Get
                Return ResourceManager.GetString("Recursos.FuenteGeneral", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FuenteSemibold() As String
            Get
                Return ResourceManager.GetString("Recursos.FuenteSemibold", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Genero_Person() As String
            Get
                Return ResourceManager.GetString("Recursos.Genero_Person", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Guardar() As String
            Get
                Return ResourceManager.GetString("Recursos.Guardar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property HomeVE() As String
            Get
                Return ResourceManager.GetString("Recursos.HomeVE", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property HomeVE16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.HomeVE16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property ICEnviarWhatsAppMasivoNombre() As String
            Get
                Return ResourceManager.GetString("Recursos.ICEnviarWhatsAppMasivoNombre", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Icono_Formularios_Normal() As String
            Get
                Return ResourceManager.GetString("Recursos.Icono_Formularios_Normal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ImageFilter_48x48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.ImageFilter_48x48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeListoParaTrabajar() As String
            Get
                Return ResourceManager.GetString("Recursos.MensajeListoParaTrabajar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeModificado() As String
            Get
                Return ResourceManager.GetString("Recursos.MensajeModificado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Máscara() As String
            Get
                Return ResourceManager.GetString("Recursos.Máscara", resourceCulture)
            End Get
        End Property
        Friend Class Módulos
            ' Cooperativas, WhatsApp y SAT (007): its only user (InformaciónTimbradoFactura.Designer) reads Sistema.Registro_32.
            Friend Class Sistema
                Friend Shared ReadOnly Property Registro_32() As System.Drawing.Bitmap
                    Get
                        Return CType(ResourceManager.GetObject("Recursos.Módulos.Sistema.Registro_32", resourceCulture), System.Drawing.Bitmap)
                    End Get
                End Property
            End Class
        End Class
        Friend Shared ReadOnly Property NewPage16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.NewPage16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property NuevaVenta() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.NuevaVenta", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property OrdsClave() As String
            Get
                Return ResourceManager.GetString("Recursos.OrdsClave", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ords_And() As String
            Get
                Return ResourceManager.GetString("Recursos.Ords_And", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ords_Where() As String
            Get
                Return ResourceManager.GetString("Recursos.Ords_Where", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Popup_Filtros() As String
            Get
                Return ResourceManager.GetString("Recursos.Popup_Filtros", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ProgresoControles() As String
            Get
                Return ResourceManager.GetString("Recursos.ProgresoControles", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property PropiedadesEsquina() As String
            Get
                Return ResourceManager.GetString("Recursos.PropiedadesEsquina", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Puntos_Suspensivos() As String
            Get
                Return ResourceManager.GetString("Recursos.Puntos_Suspensivos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Reemplazar() As String
            Get
                Return ResourceManager.GetString("Recursos.Reemplazar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Registro_Nulo() As String
            Get
                Return ResourceManager.GetString("Recursos.Registro_Nulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Regular_Listo() As String
            Get
                Return ResourceManager.GetString("Recursos.Regular_Listo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Regular_Version() As String
            Get
                Return ResourceManager.GetString("Recursos.Regular_Version", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Reiniciar() As String
            Get
                Return ResourceManager.GetString("Recursos.Reiniciar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SeleccionarTicket01() As String
            Get
                Return ResourceManager.GetString("Recursos.SeleccionarTicket01", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SeleccionarTicket02() As String
            Get
                Return ResourceManager.GetString("Recursos.SeleccionarTicket02", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SeleccionarTicket03() As String
            Get
                Return ResourceManager.GetString("Recursos.SeleccionarTicket03", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SeleccionarTicket04() As String
            Get
                Return ResourceManager.GetString("Recursos.SeleccionarTicket04", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SeleccionarTicket05() As String
            Get
                Return ResourceManager.GetString("Recursos.SeleccionarTicket05", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SiguienteBoton() As String
            Get
                Return ResourceManager.GetString("Recursos.SiguienteBoton", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SistemaDemo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.SistemaDemo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property SqlLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.SqlLogo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property SuperTooltipCampoNombre() As String
            Get
                Return ResourceManager.GetString("Recursos.SuperTooltipCampoNombre", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property SímboloAlternarOculto() As String
            Get
                Return ResourceManager.GetString("Recursos.SímboloAlternarOculto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Símbolo_Cancelar() As String
            Get
                Return ResourceManager.GetString("Recursos.Símbolo_Cancelar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Símbolo_Crear() As String
            Get
                Return ResourceManager.GetString("Recursos.Símbolo_Crear", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Símbolo_Firmar() As String
            Get
                Return ResourceManager.GetString("Recursos.Símbolo_Firmar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Tipografía() As String
            Get
                Return ResourceManager.GetString("Recursos.Tipografía", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property TitleMessageValidateForm() As String
            Get
                Return ResourceManager.GetString("Recursos.TitleMessageValidateForm", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Titulo_Aviso() As String
            Get
                Return ResourceManager.GetString("Recursos.Titulo_Aviso", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Titulo_Descripción() As String
            Get
                Return ResourceManager.GetString("Recursos.Titulo_Descripción", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property ToleranciaInválidaEnElContador() As String
            Get
                Return ResourceManager.GetString("Recursos.ToleranciaInválidaEnElContador", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_Clientes_ctrEstiloProvider_ctrAuditoria() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_Clientes_ctrEstiloProvider_ctrAuditoria", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_Clientes_ctrEstiloProvider_ctrCliente() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_Clientes_ctrEstiloProvider_ctrCliente", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_CtrGuardar() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_CtrGuardar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_Editar() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_Editar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ReferenciaAyuda() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ReferenciaAyuda", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrCancelar() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrCancelar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrButtonsBar() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrButtonsBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrCancelar() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrCancelar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrInformationBar() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrInformationBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrInformationItemTítulo() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrInformationItemTítulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrPanelWorkArea() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrPanelWorkArea", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrShadowPanel() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrShadowPanel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBar() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarMessage", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarProgreso() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrStatusBarProgreso", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrSuperTooltip() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrSuperTooltip", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolBar() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolBar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemDescription() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemDescription", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrEstiloProvider_ctrToolItemSave", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrInformationItemTítulo() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrInformationItemTítulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ventas_ParámetrosEspeciales_ctrToolItemDescription() As String
            Get
                Return ResourceManager.GetString("Recursos.Ventas_ParámetrosEspeciales_ctrToolItemDescription", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property WhatsAppConectado() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.WhatsAppConectado", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Window1() As String
            Get
                Return ResourceManager.GetString("Recursos.Window1", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Window2() As String
            Get
                Return ResourceManager.GetString("Recursos.Window2", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Window3() As String
            Get
                Return ResourceManager.GetString("Recursos.Window3", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Window4() As String
            Get
                Return ResourceManager.GetString("Recursos.Window4", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Window5() As String
            Get
                Return ResourceManager.GetString("Recursos.Window5", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Window7() As String
            Get
                Return ResourceManager.GetString("Recursos.Window7", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Window7CE() As String
            Get
                Return ResourceManager.GetString("Recursos.Window7CE", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Window8CE() As String
            Get
                Return ResourceManager.GetString("Recursos.Window8CE", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Window8Estado() As String
            Get
                Return ResourceManager.GetString("Recursos.Window8Estado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property description_32_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.description_32_blue", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property document565() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.document565", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.information", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property movimientos() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.movimientos", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property mx() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.mx", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property nx() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nx", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property qb() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("qb", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property rl() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rl", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property serverConfig_icon_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.serverConfig_icon_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property te() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.te", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property triangulo_negro() As String
            Get
                Return ResourceManager.GetString("Recursos.triangulo_negro", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property x24_Cancelar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recursos.x24_Cancelar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class Resource
        Friend Shared ReadOnly Property Categorias24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Resource.Categorias24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Circle_Information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Resource.Circle_Information", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Create() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Resource.Create", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Encabezado_PuntoDeVenta() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Resource.Encabezado_PuntoDeVenta", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Resource.Search", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class Scripting
        Friend Shared ReadOnly Property NOCONTROL_00() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_00", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_01() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_01", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_02() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_02", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_03() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_03", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_07() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_07", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_08() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_08", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_100() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_100", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_101() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_101", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_102() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_102", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_103() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_103", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_105() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_105", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_108() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_108", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_11() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_11", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_12() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_12", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_13() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_13", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_135() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_135", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_139() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_139", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_14() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_14", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_150() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_150", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_17() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_17", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_18() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_18", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_19() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_19", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_23() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_23", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_31() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_31", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_32() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_32", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_37() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_37", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_43() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_43", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_45() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_45", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_48() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_48", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_50() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_50", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_57() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_57", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_62() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_62", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_63() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_63", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_65() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_65", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_66() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_66", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_67() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_67", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_69() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_69", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_70() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_70", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_74() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_74", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_75() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_75", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_77() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_77", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_79() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_79", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_81() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_81", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_84() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_84", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_85() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_85", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_88() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_88", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property NOCONTROL_95() As String
            Get
                Return ResourceManager.GetString("Scripting.NOCONTROL_95", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Sistema
        Friend Class Sistema_NombresInternos_Ventanas
            Friend Shared ReadOnly Property Ventana_Productos() As String
                Get
                    Return ResourceManager.GetString("Sistema.Sistema_NombresInternos_Ventanas.Ventana_Productos", resourceCulture)
                End Get
            End Property
        End Class
    End Class

    Friend Class Símbolos
        Friend Shared ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Símbolos.Cancel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Catalogos() As String
            Get
                Return ResourceManager.GetString("Símbolos.Catalogos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Guardar() As String
            Get
                Return ResourceManager.GetString("Símbolos.Guardar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Ingreso() As String
            Get
                Return ResourceManager.GetString("Símbolos.Ingreso", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Salir_Login() As String
            Get
                Return ResourceManager.GetString("Símbolos.Salir_Login", resourceCulture)
            End Get
        End Property
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function info() As String
            Return "info"
        End Function
        Friend Shared ReadOnly Property proveedor() As String
            Get
                Return ResourceManager.GetString("Símbolos.proveedor", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Textos
        Friend Shared ReadOnly Property Botones_Cerrar() As String
            Get
                Return ResourceManager.GetString("Textos.Botones_Cerrar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Botones_Generar() As String
            Get
                Return ResourceManager.GetString("Textos.Botones_Generar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Configurar() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Configurar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_DesdeLaEtiquetaNúmero() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_DesdeLaEtiquetaNúmero", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Etiquetar() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Etiquetar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_EtiquetasAl() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_EtiquetasAl", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_EtiquetasPor() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_EtiquetasPor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Folio() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Folio", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Generar() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Generar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_HastaLa() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_HastaLa", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_IniciandoEn() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_IniciandoEn", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_IniciandoPor() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_IniciandoPor", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Ordenación() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Ordenación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Ordenar() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Ordenar", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Origen() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Origen", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_PorLosPrimeros48() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_PorLosPrimeros48", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Tamaño() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Tamaño", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Etiquetas_Tipo() As String
            Get
                Return ResourceManager.GetString("Textos.Etiquetas_Tipo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormatoDecimal() As String
            Get
                Return ResourceManager.GetString("Textos.FormatoDecimal", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property MensajeGuardarInformación() As String
            Get
                Return ResourceManager.GetString("Textos.MensajeGuardarInformación", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class TextosVb
        Friend Shared ReadOnly Property BotónAceptarTexto() As String
            Get
                Return ResourceManager.GetString("TextosVb.BotónAceptarTexto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property BotónCancelarTexto() As String
            Get
                Return ResourceManager.GetString("TextosVb.BotónCancelarTexto", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Seleccionar_ColumnaNombre() As String
            Get
                Return ResourceManager.GetString("TextosVb.Seleccionar_ColumnaNombre", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Seleccionar_HelpID() As String
            Get
                Return ResourceManager.GetString("TextosVb.Seleccionar_HelpID", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Seleccionar_ctrDescripción_Text() As String
            Get
                Return ResourceManager.GetString("TextosVb.Seleccionar_ctrDescripción_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Seleccionar_ctrToolItemDescription_Text() As String
            Get
                Return ResourceManager.GetString("TextosVb.Seleccionar_ctrToolItemDescription_Text", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Stimulsoft_SignAccept() As String
            Get
                Return ResourceManager.GetString("TextosVb.Stimulsoft_SignAccept", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Stimulsoft_SignArcCos() As String
            Get
                Return ResourceManager.GetString("TextosVb.Stimulsoft_SignArcCos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Stimulsoft_SignSetCustommanager() As String
            Get
                Return ResourceManager.GetString("TextosVb.Stimulsoft_SignSetCustommanager", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property seleccionar_título() As String
            Get
                Return ResourceManager.GetString("TextosVb.seleccionar_título", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Tipografía
        Friend Shared ReadOnly Property Principal() As String
            Get
                Return ResourceManager.GetString("Tipografía.Principal", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Tipos
        Friend Shared ReadOnly Property Entero() As String
            Get
                Return ResourceManager.GetString("Tipos.Entero", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Titulos
        Friend Shared ReadOnly Property Atrás() As String
            Get
                Return ResourceManager.GetString("Titulos.Atrás", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Salir() As String
            Get
                Return ResourceManager.GetString("Titulos.Salir", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Traducción
        Friend Shared ReadOnly Property Estilos_ArbolDatos_Cuadricula() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_ArbolDatos_Cuadricula", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_BarraDeEstado() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_BarraDeEstado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_BarraDeInformación() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_BarraDeInformación", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_BarraHerramientasFlotante() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_BarraHerramientasFlotante", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_Botón() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_Botón", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_Botón_Recuadro() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_Botón_Recuadro", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_ControlFecha() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_ControlFecha", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_Etiqueta() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_Etiqueta", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_EtiquetaDeBarraDeEstado() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_EtiquetaDeBarraDeEstado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_HerramientaDefault() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_HerramientaDefault", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_HerramientaEtiquetaDefault() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_HerramientaEtiquetaDefault", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_ItemDeInformaciónTítulo() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_ItemDeInformaciónTítulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_Panel() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_Panel", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_PanelÁreaDeTrabajo() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_PanelÁreaDeTrabajo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_ProgresoDeBarraDeEstado() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_ProgresoDeBarraDeEstado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Estilos_Tooltip() As String
            Get
                Return ResourceManager.GetString("Traducción.Estilos_Tooltip", resourceCulture)
            End Get
        End Property
        Friend Class IdiomaActual
            Friend Shared ReadOnly Property BuscarRegistro() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.BuscarRegistro", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Cadena_Vacía() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Cadena_Vacía", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_Defaul_F1() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_Defaul_F1", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F1() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F1", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F1_1() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F1_1", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F2() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F2", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F2_1() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F2_1", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F2_2() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F2_2", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F3() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F3", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F3_1() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F3_1", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F5() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F5", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F6() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F6", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F6_1() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F6_1", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F7() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F7", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F7_1() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F7_1", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F7_29() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F7_29", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F7_35() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F7_35", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Estilos_F7_46() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Estilos_F7_46", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property FA_Check() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.FA_Check", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property FA_PayPal() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.FA_PayPal", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Fecha() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Fecha", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Símbolo_Aceptar() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Símbolo_Aceptar", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Símbolo_Cerrar() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.Símbolo_Cerrar", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property TipoFuente() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.TipoFuente", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property TítuloInformaciónTimbradoPago() As String
                Get
                    Return ResourceManager.GetString("Traducción.IdiomaActual.TítuloInformaciónTimbradoPago", resourceCulture)
                End Get
            End Property
        End Class
        Friend Shared ReadOnly Property Reimpresión_de_pagos() As String
            Get
                Return ResourceManager.GetString("Traducción.Reimpresión_de_pagos", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Reimpresión_de_pagos_Advertencia() As String
            Get
                Return ResourceManager.GetString("Traducción.Reimpresión_de_pagos_Advertencia", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Símbolos_Empresa_2013_SVG_27_2() As String
            Get
                Return ResourceManager.GetString("Traducción.Símbolos_Empresa_2013_SVG_27_2", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Títulos
        Friend Shared ReadOnly Property FormatoCatálogoFormularioBúsquedaTítulo() As String
            Get
                Return ResourceManager.GetString("Títulos.FormatoCatálogoFormularioBúsquedaTítulo", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property FormatoCatálogoFormularioTítulo() As String
            Get
                Return ResourceManager.GetString("Títulos.FormatoCatálogoFormularioTítulo", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Valores
        Friend Shared ReadOnly Property val_00_form() As String
            Get
                Return ResourceManager.GetString("Valores.val_00_form", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property val_UUID() As String
            Get
                Return ResourceManager.GetString("Valores.val_UUID", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Varios
        Friend Shared ReadOnly Property Autenticado() As String
            Get
                Return ResourceManager.GetString("Varios.Autenticado", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Vacío() As String
            Get
                Return ResourceManager.GetString("Varios.Vacío", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property authenticated() As String
            Get
                Return ResourceManager.GetString("Varios.authenticated", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property body() As String
            Get
                Return ResourceManager.GetString("Varios.body", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property dateCreated() As String
            Get
                Return ResourceManager.GetString("Varios.dateCreated", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property sendAt() As String
            Get
                Return ResourceManager.GetString("Varios.sendAt", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property status() As String
            Get
                Return ResourceManager.GetString("Varios.status", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property [to]() As String
            Get
                Return ResourceManager.GetString("Varios.to", resourceCulture)
            End Get
        End Property
    End Class

    Friend Class Vocabulario
    End Class

    Friend Class _20x20
        Friend Shared ReadOnly Property Escala_del_calendario() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_20x20.Escala_del_calendario", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    ''' <summary>Another name of the hidden texts of a.ag.</summary>
    Friend Class ag
        Inherits Global.a.ag
    End Class

    Friend Class b
        Friend Class j
            Friend Shared ReadOnly Property mx() As System.Drawing.Bitmap
                Get
                    Return CType(ResourceManager.GetObject("b.j.mx", resourceCulture), System.Drawing.Bitmap)
                End Get
            End Property
        End Class
    End Class

    Friend Class bg
        Friend Shared ReadOnly Property carro_de_compras_32_negro() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bg.carro_de_compras_32_negro", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class cs
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function acl() As String
            Return "acl"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function adz() As String
            Return "adz"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function aet() As String
            Return "aet"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afa() As String
            Return "afa"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afi() As String
            Return "afi"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afj() As String
            Return "afj"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afs() As String
            Return "afs"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afu() As String
            Return "afu"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afv() As String
            Return "afv"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afw() As String
            Return "afw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afx() As String
            Return "afx"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afy() As String
            Return "afy"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function afz() As String
            Return "afz"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ag0() As String
            Return "ag0"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function agt() As String
            Return "agt"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function agu() As String
            Return "agu"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function agw() As String
            Return "agw"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function agx() As String
            Return "agx"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function agz() As String
            Return "agz"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function aha() As String
            Return "aha"
        End Function
        ''' <summary>Hidden text: returns its own name.</summary>
        Friend Shared Function ahu() As String
            Return "ahu"
        End Function
    End Class

    Friend Class sñ
        Friend Shared ReadOnly Property IDLE() As String
            Get
                Return ResourceManager.GetString("sñ.IDLE", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property Login() As String
            Get
                Return ResourceManager.GetString("sñ.Login", resourceCulture)
            End Get
        End Property
    End Class
    ' ===== SAT (Productos): grupos anidados Vocabulario.Vocabulario, Iconos.Iconos, Controles.Controles =====
    Partial Friend Class Vocabulario
        Friend Class Vocabulario
            Friend Shared ReadOnly Property Eventualidades_Productos() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Eventualidades_Productos", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Advertencia_Clave() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Controles_Advertencia_Clave", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Advertencia_Código() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Controles_Advertencia_Código", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Advertencia_EscribaClave() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Controles_Advertencia_EscribaClave", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Advertencia_EscribaDescripción() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Controles_Advertencia_EscribaDescripción", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Advertencia_Nombre() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Controles_Advertencia_Nombre", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Barra_Listo() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Controles_Barra_Listo", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Baja_Objeto() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Controles_Baja_Objeto", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Baja_Descripción() As String
                Get
                    Return ResourceManager.GetString("Vocabulario.Vocabulario.Controles_Baja_Descripción", resourceCulture)
                End Get
            End Property
        End Class
    End Class

    Partial Friend Class Iconos
        Friend Class Iconos
            Friend Shared ReadOnly Property Buscador_Magnifier_16x16() As System.Drawing.Bitmap
                Get
                    Return CType(ResourceManager.GetObject("Iconos.Iconos.Buscador_Magnifier_16x16", resourceCulture), System.Drawing.Bitmap)
                End Get
            End Property
            Friend Shared ReadOnly Property Buscador_Search2_16x16() As System.Drawing.Bitmap
                Get
                    Return CType(ResourceManager.GetObject("Iconos.Iconos.Buscador_Search2_16x16", resourceCulture), System.Drawing.Bitmap)
                End Get
            End Property
            Friend Shared ReadOnly Property Información_24x24() As System.Drawing.Bitmap
                Get
                    Return CType(ResourceManager.GetObject("Iconos.Iconos.Información_24x24", resourceCulture), System.Drawing.Bitmap)
                End Get
            End Property
        End Class
    End Class

    Partial Friend Class Controles
        Friend Class Controles
            Friend Shared ReadOnly Property Controles_Botón_Cancelar() As String
                Get
                    Return ResourceManager.GetString("Controles.Controles.Controles_Botón_Cancelar", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property Controles_Botón_GuardarCambios() As String
                Get
                    Return ResourceManager.GetString("Controles.Controles.Controles_Botón_GuardarCambios", resourceCulture)
                End Get
            End Property
        End Class
    End Class
    ' ===== fin SAT (Productos) =====
    ' ===== Especiales (007): InformaciónCancelaciónFactura =====
    Partial Friend Class Mensajes
        Friend Shared ReadOnly Property msg_Cargado_lista() As String
            Get
                Return ResourceManager.GetString("Mensajes.msg_Cargado_lista", resourceCulture)
            End Get
        End Property
        Friend Shared ReadOnly Property msg_CharsAvailable() As String
            Get
                Return ResourceManager.GetString("Mensajes.msg_CharsAvailable", resourceCulture)
            End Get
        End Property
    End Class
    ' ===== fin Especiales (007) =====
End Namespace
