' Six distinct integer codes, 1 through 6, paired as compra/venta, entrada/salida and
' envío/recepción de traspaso kinds.
Namespace Database.Módulos.Inventarios.Documentos
    Public Class Constantes

        Public Const TipoCompra As Integer = 1
        Public Const TipoVenta As Integer = 2

        Public Const TipoEntrada As Integer = 3
        Public Const TipoSalida As Integer = 4

        Public Const TipoEnvíoTraspaso As Integer = 5
        Public Const TipoRecepciónTraspaso As Integer = 6

    End Class
End Namespace
