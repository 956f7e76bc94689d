Namespace Constantes
    Partial Public Module Formatos
        ''' <summary>Formato de una fecha como fin del día, para comparar en SQL (Historial, 007).</summary>
        Public Const FormatoFechaFinal As String = "yyyy-MM-dd 23:59:59"
    End Module
End Namespace

Namespace Extensiones
    ''' <summary>Las extensiones que importan las formas con ZenriTor.Core.Extensiones (Historial, 007): las de Database.</summary>
    Public Module Cadenas
        <Runtime.CompilerServices.Extension()>
        Public Function ToSqlValue(ByVal Texto As String) As String
            Return Database.Extensiones.ToSqlValue(Texto)
        End Function
    End Module
End Namespace
