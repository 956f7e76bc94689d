' Holds a fixed client code string for the clients module.
Namespace Database.Módulos.Ventas.Clientes
Public Class Constantes
    'Códigos
    Public Const ClientePúblicoGeneral As String = "0000000001"
End Class
End Namespace
