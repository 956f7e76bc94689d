Namespace Módulos
    Partial Public Module Constantes
        ' Filtros (007): textos y piezas que arman los filtros de reportes y consultas.
        Public Const NotificaciónCambiosEfectuados As String = "Cambios efectuados."
        Public Const MensajeTodosLosRegistros As String = "Todos los registros"
        ''' <summary>Etiqueta de cada sucursal en el menú del filtro: "[código] nombre" (el código se recupera hasta el "]").</summary>
        Public Const LlaveCorcheteAbierto As String = "["
        Public Const LlaveCorcheteCerrado As String = "]"
        ''' <summary>Separa los elementos de una lista (claves de sucursal, fecha inicial y final).</summary>
        Public Const ElementSeparator As String = ","
        Public Const PrefijoTextoSucursales As String = "Sucursales: "
        Public Const SufijoTextoSucursales As String = ""
        ''' <summary>Formato de las fechas que van dentro de una sentencia SQL de MariaDB.</summary>
        Public Const FormatoFechasSQL As String = "yyyy-MM-dd"
        ''' <summary>Orden de las sucursales que lista el filtro de análisis (gensuc).</summary>
        Public Const OrderBy As String = "gsuc_cod"
        ''' <summary>Título de la búsqueda simple que abren los filtros (BuscarRegistro, TextoTítulo).</summary>
        Public Const Mensaje_BusquedaSimple As String = "Seleccione el registro deseado"
        Public Const MensajeListoParaComenzar As String = "Listo para comenzar."
        ''' <summary>Marca de "todas las sucursales" en la condición que arma un filtro (aún sin condición propia).</summary>
        Public Const ParámetroTodasLasSucursales As String = "*"
        ''' <summary>Fecha y hora que el filtro devuelve al reporte (FechaInicial, FechaFinal).</summary>
        Public Const FormatoFechaHora As String = "yyyy-MM-dd HH:mm:ss"
        ''' <summary>Fecha entre comillas, lista para ir dentro de la sentencia (BETWEEN 'a' AND 'b').</summary>
        Public Const FormatoFechaHora_Normal As String = "\'yyyy-MM-dd\'"
    End Module
End Namespace
