Namespace Módulos
    ' Bancos: piezas de SQL y textos que Database/Módulos/Bancos lee de Constantes (valores de sus nombres y usos).
    Partial Public Module Constantes
        Public Const [Select] As String = "SELECT "
        Public Const From As String = " FROM "
        Public Const Where As String = " WHERE "
        ''' <summary>Alias de la tabla en las sentencias SELECT de la configuración de Bancos.</summary>
        Public Const TableAlias As String = "t"
        ''' <summary>Prefijo de los parámetros (el nombre de la columna le sigue).</summary>
        Public Const ColParámetro As String = "@"
        ''' <summary>Sufijo de los parámetros que llevan los valores del registro original.</summary>
        Public Const ValorOriginal As String = "Original"
        Public Const MensajeInformaciónModificada As String = "Información modificada."
        Public NotInheritable Class Formatos
            Public Const Texto As String = ""
        End Class
    End Module
End Namespace
