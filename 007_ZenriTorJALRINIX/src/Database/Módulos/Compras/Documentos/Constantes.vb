' Names the integer values 3, 4 and 5 for remittance, invoice and payment types.
Namespace Database.Módulos.Compras.Documentos
    Public Class Constantes
        Public Const TipoRemisión As Integer = 3
        Public Const TipoFactura As Integer = 4
        Public Const TipoPago As Integer = 5
        Public Sub New()
        End Sub
    End Class
End Namespace
