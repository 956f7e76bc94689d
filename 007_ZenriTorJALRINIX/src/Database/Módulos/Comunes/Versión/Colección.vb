' A List of Registro items that adds only a status-change event.
Namespace Database.Módulos.Comunes.Versión

    Public Class Colección
        Inherits List(Of Registro)

        Public Event EstatusChanged(ByVal Estatus As String)

    End Class

End Namespace
