Namespace Database.Módulos.Ventas.Configuración.Tipos
    ' Ventas Tipos (007): lo que el formulario VENCFGTIP pide a la colección.
    Partial Public Class Colección
        ''' <summary>Nombre con el que el formulario llena la colección: FillRecords.</summary>
        Public Function GetRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function
    End Class

    ''' <summary>Sufijos de las columnas de vencfgtip (tras el prefijo vct_), para armar Order by.</summary>
    Public NotInheritable Class Campo
        Public Const Código As String = "cod"
        Public Const Nombre As String = "nom"
    End Class
End Namespace
