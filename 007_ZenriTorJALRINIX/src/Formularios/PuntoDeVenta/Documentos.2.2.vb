Namespace Formularios.PuntoDeVenta
    Partial Public Class Documentos


    End Class
End Namespace
