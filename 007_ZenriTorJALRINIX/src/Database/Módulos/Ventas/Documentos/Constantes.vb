' Declares four integer constants, one for each named sales document type: remisión, factura, pago
' and nota de crédito.
Imports ZenriTor.Core.Database

Namespace Database.Módulos.Ventas.Documentos

  Public Class Constantes


    Public Const TipoRemisión As Integer = 3
    Public Const TipoFactura As Integer = 4
    Public Const TipoPago As Integer = 5
    Public Const TipoNotaDeCrédito As Integer = 6


  End Class

End Namespace
