Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>Textos, SQL y nombres del lanzador (My.Resources de 008).</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Aborta() As String
            Get
                Return ResourceManager.GetString("Aborta")
            End Get
        End Property

        Friend ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Cancel")
            End Get
        End Property

        Friend ReadOnly Property Cierra() As String
            Get
                Return ResourceManager.GetString("Cierra")
            End Get
        End Property

        Friend ReadOnly Property Continua() As String
            Get
                Return ResourceManager.GetString("Continua")
            End Get
        End Property

        Friend ReadOnly Property Ayuda() As String
            Get
                Return ResourceManager.GetString("Ayuda")
            End Get
        End Property

        Friend ReadOnly Property Ignora() As String
            Get
                Return ResourceManager.GetString("Ignora")
            End Get
        End Property

        Friend ReadOnly Property No() As String
            Get
                Return ResourceManager.GetString("No")
            End Get
        End Property

        Friend ReadOnly Property OK() As String
            Get
                Return ResourceManager.GetString("OK")
            End Get
        End Property

        Friend ReadOnly Property Reintenta() As String
            Get
                Return ResourceManager.GetString("Reintenta")
            End Get
        End Property

        Friend ReadOnly Property Yes() As String
            Get
                Return ResourceManager.GetString("Yes")
            End Get
        End Property

        Friend ReadOnly Property Hoy() As String
            Get
                Return ResourceManager.GetString("Hoy")
            End Get
        End Property

        Friend ReadOnly Property StandardColors() As String
            Get
                Return ResourceManager.GetString("StandardColors")
            End Get
        End Property

        Friend ReadOnly Property ThemeColors() As String
            Get
                Return ResourceManager.GetString("ThemeColors")
            End Get
        End Property

        Friend ReadOnly Property MoreColors() As String
            Get
                Return ResourceManager.GetString("MoreColors")
            End Get
        End Property

        Friend ReadOnly Property ColorActual() As String
            Get
                Return ResourceManager.GetString("ColorActual")
            End Get
        End Property

        Friend ReadOnly Property NewColor() As String
            Get
                Return ResourceManager.GetString("NewColor")
            End Get
        End Property

        Friend ReadOnly Property Blue() As String
            Get
                Return ResourceManager.GetString("Blue")
            End Get
        End Property

        Friend ReadOnly Property ColorModelo() As String
            Get
                Return ResourceManager.GetString("ColorModelo")
            End Get
        End Property

        Friend ReadOnly Property Green() As String
            Get
                Return ResourceManager.GetString("Green")
            End Get
        End Property

        Friend ReadOnly Property Red() As String
            Get
                Return ResourceManager.GetString("Red")
            End Get
        End Property

        Friend ReadOnly Property CustomColors() As String
            Get
                Return ResourceManager.GetString("CustomColors")
            End Get
        End Property

        Friend ReadOnly Property CustomColor() As String
            Get
                Return ResourceManager.GetString("CustomColor")
            End Get
        End Property

        Friend ReadOnly Property TítuloSeleccionarEmpresa() As String
            Get
                Return ResourceManager.GetString("TítuloSeleccionarEmpresa")
            End Get
        End Property

        Friend ReadOnly Property TítuloCustomFormat() As String
            Get
                Return ResourceManager.GetString("TítuloCustomFormat")
            End Get
        End Property

        Friend ReadOnly Property ConfiguraciónDirectorio() As String
            Get
                Return ResourceManager.GetString("ConfiguraciónDirectorio")
            End Get
        End Property

        Friend ReadOnly Property ConfiguraciónBaseDatos() As String
            Get
                Return ResourceManager.GetString("ConfiguraciónBaseDatos")
            End Get
        End Property

        Friend ReadOnly Property ExigenteRevisiónWindowsRegistro() As String
            Get
                Return ResourceManager.GetString("ExigenteRevisiónWindowsRegistro")
            End Get
        End Property

        Friend ReadOnly Property BarraInvertida() As String
            Get
                Return ResourceManager.GetString("BarraInvertida")
            End Get
        End Property

        Friend ReadOnly Property Iconos_Negocio() As String
            Get
                Return ResourceManager.GetString("Iconos_Negocio")
            End Get
        End Property

        Friend ReadOnly Property DocAyuda() As String
            Get
                Return ResourceManager.GetString("DocAyuda")
            End Get
        End Property

        Friend ReadOnly Property ErrorExceptionMessage() As String
            Get
                Return ResourceManager.GetString("ErrorExceptionMessage")
            End Get
        End Property

        Friend ReadOnly Property ErrorNumeroMensajeMySql1() As String
            Get
                Return ResourceManager.GetString("ErrorNumeroMensajeMySql1")
            End Get
        End Property

        Friend ReadOnly Property ErrorNumeroMensajeMySql2() As String
            Get
                Return ResourceManager.GetString("ErrorNumeroMensajeMySql2")
            End Get
        End Property

        Friend ReadOnly Property NoFinalizaAccionMessage1() As String
            Get
                Return ResourceManager.GetString("NoFinalizaAccionMessage1")
            End Get
        End Property

        Friend ReadOnly Property NoFinalizaAccionMessage2() As String
            Get
                Return ResourceManager.GetString("NoFinalizaAccionMessage2")
            End Get
        End Property

        Friend ReadOnly Property PerdidaDatosMessage() As String
            Get
                Return ResourceManager.GetString("PerdidaDatosMessage")
            End Get
        End Property

        Friend ReadOnly Property AddRegistroExisteMessage1() As String
            Get
                Return ResourceManager.GetString("AddRegistroExisteMessage1")
            End Get
        End Property

        Friend ReadOnly Property AddRegistroExisteMessage2() As String
            Get
                Return ResourceManager.GetString("AddRegistroExisteMessage2")
            End Get
        End Property

        Friend ReadOnly Property AddRegistroYaEncabezado() As String
            Get
                Return ResourceManager.GetString("AddRegistroYaEncabezado")
            End Get
        End Property

        Friend ReadOnly Property UpdateRegistroNoExisteMessage2() As String
            Get
                Return ResourceManager.GetString("UpdateRegistroNoExisteMessage2")
            End Get
        End Property

        Friend ReadOnly Property UpdateRegistroNoExisteEncabezado() As String
            Get
                Return ResourceManager.GetString("UpdateRegistroNoExisteEncabezado")
            End Get
        End Property

        Friend ReadOnly Property NoVolverAPreguntarText() As String
            Get
                Return ResourceManager.GetString("NoVolverAPreguntarText")
            End Get
        End Property

        Friend ReadOnly Property EliminarMessage() As String
            Get
                Return ResourceManager.GetString("EliminarMessage")
            End Get
        End Property

        Friend ReadOnly Property RegistroText() As String
            Get
                Return ResourceManager.GetString("RegistroText")
            End Get
        End Property

        Friend ReadOnly Property Al() As String
            Get
                Return ResourceManager.GetString("Al")
            End Get
        End Property

        Friend ReadOnly Property EliminarEncabezado() As String
            Get
                Return ResourceManager.GetString("EliminarEncabezado")
            End Get
        End Property

        Friend ReadOnly Property ImposibleEliminarMessage() As String
            Get
                Return ResourceManager.GetString("ImposibleEliminarMessage")
            End Get
        End Property

        Friend ReadOnly Property ImposibleEliminarEncabezado() As String
            Get
                Return ResourceManager.GetString("ImposibleEliminarEncabezado")
            End Get
        End Property

        Friend ReadOnly Property VALOR_CERO() As String
            Get
                Return ResourceManager.GetString("VALOR_CERO")
            End Get
        End Property

        Friend ReadOnly Property VALOR_UNO() As String
            Get
                Return ResourceManager.GetString("VALOR_UNO")
            End Get
        End Property

        Friend ReadOnly Property TXT_DICHO_CARACTER() As String
            Get
                Return ResourceManager.GetString("TXT_DICHO_CARACTER")
            End Get
        End Property

        Friend ReadOnly Property TXT_DICHO_PARÉNTESIS_APERTURA() As String
            Get
                Return ResourceManager.GetString("TXT_DICHO_PARÉNTESIS_APERTURA")
            End Get
        End Property

        Friend ReadOnly Property TXT_DICHO_PARÉNTESIS_CIERRE() As String
            Get
                Return ResourceManager.GetString("TXT_DICHO_PARÉNTESIS_CIERRE")
            End Get
        End Property

        Friend ReadOnly Property TXT_NULO_VBLF() As String
            Get
                Return ResourceManager.GetString("TXT_NULO_VBLF")
            End Get
        End Property

        Friend ReadOnly Property TXT_NULO_VBCRLF() As String
            Get
                Return ResourceManager.GetString("TXT_NULO_VBCRLF")
            End Get
        End Property

        Friend ReadOnly Property TXT_EjecuciónDeTareaTáctica() As String
            Get
                Return ResourceManager.GetString("TXT_EjecuciónDeTareaTáctica")
            End Get
        End Property

        Friend ReadOnly Property BTN_Tasks() As String
            Get
                Return ResourceManager.GetString("BTN_Tasks")
            End Get
        End Property

        Friend ReadOnly Property PER_PermitirEjecutarTarea() As String
            Get
                Return ResourceManager.GetString("PER_PermitirEjecutarTarea")
            End Get
        End Property

        Friend ReadOnly Property TTL_ErrorEjecucíón() As String
            Get
                Return ResourceManager.GetString("TTL_ErrorEjecucíón")
            End Get
        End Property

        Friend ReadOnly Property MSG_EJECUCIÓN_TAREA_INICIADA() As String
            Get
                Return ResourceManager.GetString("MSG_EJECUCIÓN_TAREA_INICIADA")
            End Get
        End Property

        Friend ReadOnly Property MSG_ACTUALIZANDO_REPORTES() As String
            Get
                Return ResourceManager.GetString("MSG_ACTUALIZANDO_REPORTES")
            End Get
        End Property

        Friend ReadOnly Property MSG_OBTENIENDO_REPORTES() As String
            Get
                Return ResourceManager.GetString("MSG_OBTENIENDO_REPORTES")
            End Get
        End Property

        Friend ReadOnly Property MSG_MODIFICANDO_REPORTES() As String
            Get
                Return ResourceManager.GetString("MSG_MODIFICANDO_REPORTES")
            End Get
        End Property

        Friend ReadOnly Property MSG_AGREGANDO_REPORTES() As String
            Get
                Return ResourceManager.GetString("MSG_AGREGANDO_REPORTES")
            End Get
        End Property

        Friend ReadOnly Property MSG_AGREGAR_DASHBOARD_SEG() As String
            Get
                Return ResourceManager.GetString("MSG_AGREGAR_DASHBOARD_SEG")
            End Get
        End Property

        Friend ReadOnly Property MSG_AGREGAR_DASHBOARD_CAT() As String
            Get
                Return ResourceManager.GetString("MSG_AGREGAR_DASHBOARD_CAT")
            End Get
        End Property

        Friend ReadOnly Property MSG_AGREGAR_DASHBOARD_NFC() As String
            Get
                Return ResourceManager.GetString("MSG_AGREGAR_DASHBOARD_NFC")
            End Get
        End Property

        Friend ReadOnly Property TXT_DASHBOARD_KARDEX_SEG() As String
            Get
                Return ResourceManager.GetString("TXT_DASHBOARD_KARDEX_SEG")
            End Get
        End Property

        Friend ReadOnly Property TXT_DASHBOARD_CATEGORIAS_SEG() As String
            Get
                Return ResourceManager.GetString("TXT_DASHBOARD_CATEGORIAS_SEG")
            End Get
        End Property

        Friend ReadOnly Property TXT_DASHBOARD_NFC_SEG() As String
            Get
                Return ResourceManager.GetString("TXT_DASHBOARD_NFC_SEG")
            End Get
        End Property

        Friend ReadOnly Property SQL_Reportes_SEG() As String
            Get
                Return ResourceManager.GetString("SQL_Reportes_SEG")
            End Get
        End Property

        Friend ReadOnly Property CAMPO_Reportes_IdReporte() As String
            Get
                Return ResourceManager.GetString("CAMPO_Reportes_IdReporte")
            End Get
        End Property

        Friend ReadOnly Property CAMPO_Reportes_Clave() As String
            Get
                Return ResourceManager.GetString("CAMPO_Reportes_Clave")
            End Get
        End Property

        Friend ReadOnly Property CAMPO_Reportes_Descripcion() As String
            Get
                Return ResourceManager.GetString("CAMPO_Reportes_Descripcion")
            End Get
        End Property

        Friend ReadOnly Property SQL_FILTRO_Reportes_IdReporteEn() As String
            Get
                Return ResourceManager.GetString("SQL_FILTRO_Reportes_IdReporteEn")
            End Get
        End Property

        Friend ReadOnly Property CAMPO_Reportes_OrigenReporte() As String
            Get
                Return ResourceManager.GetString("CAMPO_Reportes_OrigenReporte")
            End Get
        End Property

        Friend ReadOnly Property SQL_Reportes_UPD() As String
            Get
                Return ResourceManager.GetString("SQL_Reportes_UPD")
            End Get
        End Property

        Friend ReadOnly Property SQL_Reportes_NEW() As String
            Get
                Return ResourceManager.GetString("SQL_Reportes_NEW")
            End Get
        End Property

        Friend ReadOnly Property PARAM_IdReporte() As String
            Get
                Return ResourceManager.GetString("PARAM_IdReporte")
            End Get
        End Property

        Friend ReadOnly Property PARAM_OrigenReporte() As String
            Get
                Return ResourceManager.GetString("PARAM_OrigenReporte")
            End Get
        End Property

        Friend ReadOnly Property PARAM_DescripciónReporte() As String
            Get
                Return ResourceManager.GetString("PARAM_DescripciónReporte")
            End Get
        End Property

        Friend ReadOnly Property PARAM_IdTipoReporte() As String
            Get
                Return ResourceManager.GetString("PARAM_IdTipoReporte")
            End Get
        End Property

        Friend ReadOnly Property PARAM_RutaReporte() As String
            Get
                Return ResourceManager.GetString("PARAM_RutaReporte")
            End Get
        End Property

    End Module
End Namespace
