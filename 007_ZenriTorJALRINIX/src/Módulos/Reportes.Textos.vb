Namespace Módulos
    ' Reportes (007): nombres que Módulos/Reportes.vb da a las categorías de variables, tablas, relaciones
    ' y funciones que registra en cada reporte, y sus textos.
    Partial Public Module Reportes
        ''' <summary>Categorías de las variables globales del reporte.</summary>
        Private NotInheritable Class IDVariables
            Public Const Empresa As String = "Empresa"
            Public Const Usuario As String = "Usuario"
            Public Const Sucursal As String = "Sucursal"
            Public Const ReportesApp As String = "Reporte"
        End Class
        Private NotInheritable Class IDVriablesCooperativas
            Public Const CooperativasApp As String = "Acumulados"
        End Class
        ''' <summary>Nombres de las tablas que reciben los reportes gerenciales y de cooperativas.</summary>
        Private NotInheritable Class IDObjetosFront
            Public Const DocumentosDeBanco As String = "DocumentosDeBanco"
            Public Const DocumentosDeCompras As String = "DocumentosDeCompras"
            Public Const DocumentosDeInventarios As String = "DocumentosDeInventarios"
            Public Const DocumentosDeVentas As String = "DocumentosDeVentas"
            Public Const DocumentosDeCapturas As String = "DocumentosDeCapturas"
            Public Const Cuentas As String = "Cuentas"
            Public Const Proveedores As String = "Proveedores"
            Public Const Artículos As String = "Artículos"
            Public Const Clientes As String = "Clientes"
        End Class
        ''' <summary>Tabla de los reportes de una sola fuente y nombres de las relaciones maestro-detalle.</summary>
        Private Const IDMasterDetail As String = "MasterDetail"
        Private Const IDMasterDetailDocumentos As String = "MasterDetailDocumentos"
        Private Const IDMasterDetailCuentas As String = "MasterDetailCuentas"
        Private Const IDMasterDetailArtículos As String = "MasterDetailArtículos"
        Private Const IDMasterDetailClientes As String = "MasterDetailClientes"
        Private NotInheritable Class IDFunciones
            Public Const ProximoFolio As String = "ProximoFolio"
            Public Const SaldoCliente As String = "SaldoCliente"
        End Class
        ''' <summary>Valor de un filtro o fecha que no se dio (los opcionales valen "").</summary>
        Private Const SinProcesar As String = ""
        Private Const MensajesSinRegistros As String = "No hay registros que mostrar con los filtros elegidos."
        Private Const MensajeSinRegistros As String = "Sin registros"
        ''' <summary>Formato de las fechas que se ponen en el SQL personalizado.</summary>
        Private Const HorarioSQL As String = "yyyy-MM-dd HH:mm:ss"
        ''' <summary>Separa el nombre de un objeto del de su propiedad en las variables (Sucursal_Nombre).</summary>
        Private Const ID As String = "_"
        ''' <summary>Tipos de propiedad que no se recorren (se toma su tipo base).</summary>
        Private Const NombreDeVersiones As String = "Versiones"
        Private Const PuntoYComa As String = ";"
        ''' <summary>SQL que recibe un reporte personalizado nuevo, para que se escriba el suyo.</summary>
        Private Const SeleccioneSentencia As String = "SELECT 'Escriba aquí la sentencia SELECT del reporte' AS Mensaje;"
        Private NotInheritable Class Publicidad
            Public Const Fuente1 As String = "Arial"
        End Class
        ''' <summary>Marcas que el SQL personalizado puede llevar: fechas del filtro y condiciones que arma el filtro.</summary>
        Private Const Filtro_FechaInicial As String = "{FECHA_INICIAL}"
        Private Const Filtro_FechaFinal As String = "{FECHA_FINAL}"
        Private Const Filtro_FechaActual As String = "{FECHA_ACTUAL}"
        Private Const Filtro_FiltroSucursal As String = "{CONDICION_SUCURSAL}"
        Private Const Filtro_FiltroCliente As String = "{CONDICION_CLIENTE}"
        Private Const Filtro_FiltroVendedor As String = "{CONDICION_VENDEDOR}"
        Private Const Filtro_FiltroArtículo As String = "{CONDICION_ARTICULO}"
        Private Enum TipoDeCantidadComponenteEnum As Integer
            Fijo = 0
        End Enum

        ''' <summary>La consulta del filtro con sus opciones (WHERE, ORDER BY, límite…).</summary>
        Private Function GetSentenciaSelect(Sentencia As String, Parámetros As Core.Database.Parámetros) As String
            Return Core.Database.Funciones.GetSentenciaSelect(Sentencia, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function
    End Module
End Namespace
