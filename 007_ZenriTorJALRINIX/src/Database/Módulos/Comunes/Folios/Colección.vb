' A list of folio Registro objects that also declares a status-change event.
Namespace Database.Módulos.Comunes.Folios
    Public Class Colección
        Inherits List(Of Registro)
        Public Event EstatusChanged(ByVal Estatus As String)
    End Class
End Namespace
