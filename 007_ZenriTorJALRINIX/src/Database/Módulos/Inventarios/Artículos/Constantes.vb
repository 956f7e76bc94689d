' Holds one public string constant for inventory article code to share.
Namespace Database.Módulos.Inventarios.Artículos

    Public Class Constantes

        Public Const ArtículoPagoNC As String = "PAGO/NC"


    End Class
End Namespace
