Namespace Formularios
    ' Ticket window (PuntoDeVenta/Documentos.Importes.vb): the keys of the point of sale that may authorise an action.
    Partial Public Class Seguridad
        ''' <summary>Las claves de seguridad del punto de venta (texto de su configuración). La ventana de acceso no las lee:
        ''' autoriza con usuario y contraseña.</summary>
        Public Property ClavesVálidas As String
    End Class
End Namespace
