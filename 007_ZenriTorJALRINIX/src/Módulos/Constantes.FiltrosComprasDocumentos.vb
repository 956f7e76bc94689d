Namespace Módulos
    Partial Public Module Constantes
        ' Filtros (007), Compras/Documentos: piezas que nombra el filtro, escritas de sus nombres y usos.
        ''' <summary>Texto vacío: valor inicial de las condiciones y prueba de "sin captura".</summary>
        Public Const Unknown As String = ""
        Public Const StatusBarTextListo As String = "Listo"
        ''' <summary>Formato de las fechas que ve el usuario.</summary>
        Public Const FechaFormatoUsuario As String = "dd/MM/yyyy"
        ''' <summary>Solo la fecha, como la toma MariaDB (FechaInicial/FechaFinal del retorno).</summary>
        Public Const FechaSqlOnlyDate As String = "yyyy-MM-dd"
        ''' <summary>Tabla de los documentos y de sus renglones de Compras (las sentencias no les ponen alias).</summary>
        Public Const TablaAliasComDOC As String = "comdoc"
        Public Const TablaAliasComDOR As String = "comren"
        Public Const Igual As String = " = "
    End Module

    ''' <summary>Leyendas de los filtros (Filtros (007), Compras/Documentos).</summary>
    Public NotInheritable Class LeyendasGlobal
        ''' <summary>Título de la búsqueda que abre el filtro.</summary>
        Public Const TodosLosRegistros As String = "Todos los registros"
        ''' <summary>Une la clave y el nombre del proveedor en el retorno.</summary>
        Public Const Coma As String = ", "
    End Class
End Namespace
