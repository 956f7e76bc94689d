' Filtros (007): holders the bank movements filter names.

Namespace Módulos
    Partial Public Module Constantes
        ''' <summary>Fecha que el filtro devuelve para mostrar (FechaInicial, FechaFinal).</summary>
        Public Const FechaLocal As String = "dd/MM/yyyy"
        ''' <summary>Fecha y hora de la máquina con que va la fecha dentro de la condición.</summary>
        Public Const FechaDiaHoraMaquina As String = "yyyy-MM-dd HH:mm:ss"
        Public Const Todos As String = "Todos"
        Public Const MensajeModificado As String = "Información modificada."
    End Module
End Namespace

Namespace Database.Módulos.Sql
    Public NotInheritable Class Registro
        ''' <summary>Cierra el valor de texto de una condición (MySqlHelper.EscapeString ya lo escapa dentro del valor).</summary>
        Public Const DOBLEComilla As String = """"
    End Class
End Namespace

Namespace Database.Módulos.Bancos.Configuración.Movimientos
    ''' <summary>Carga de los tipos de movimiento del filtro: todos (sin condición), por tipo y nombre.</summary>
    Public Module Predeterminados
        Public Const ClavePredeterminada As String = ""
        Public Const TipoPredeterminado As String = "t." & Columnas.ColTipo
        Public Const DescripciónValorPredeterminado As String = "t." & Columnas.ColNombre
    End Module
End Namespace
