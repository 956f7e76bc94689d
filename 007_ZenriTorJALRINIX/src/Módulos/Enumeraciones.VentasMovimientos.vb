Namespace Módulos
    Partial Public Module Enumeraciones
        ' Ventas Movimientos (007): las claves SAT que Formularios/Ventas/Movimientos da a un pago o nota de
        ' crédito. Van a campos de texto (MétodoDePago.Código, FormaDePago.Código, UsoDelCFDI.Código,
        ' Renglones.Unidad), así que son constantes de texto con la clave del catálogo, no números.
        Public NotInheritable Class MetodoDePagoEnum
            Public Const PUE As String = "PUE"
            Public Const PPD As String = "PPD"
        End Class
        Public NotInheritable Class FormaDePagoEnum
            Public Const OtrosPagos As String = "99"
        End Class
        Public NotInheritable Class UsoCFDIEnum
            Public Const G03 As String = "G03"
            Public Const P01 As String = "P01"
        End Class
        Public NotInheritable Class ClaveUnidadEnum
            Public Const ACT As String = "ACT"
        End Class
        ''' <summary>Los cuatro motivos de cancelación del SAT; OtrosMotivos es el que queda (02, con errores sin relación).</summary>
        Public NotInheritable Class MotivoDeCancelaciónEnum
            Public Const ComprobanteEmitidoConErroresConRelación As String = "01"
            Public Const OtrosMotivos As String = "02"
            Public Const NoSeLlevoALCaboLaOperación As String = "03"
            Public Const OperaciónNominativaRelacionadaEnUnaInformaciónGlobal As String = "04"
        End Class
    End Module
End Namespace
