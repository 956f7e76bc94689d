Namespace Global.ZenriTor.Infraestructura

    ''' <summary>
    ''' Constantes del sistema que usan Licencias y Numéricas: cadenas, números y caracteres.
    ''' </summary>
    Public NotInheritable Class Sistema

        Public NotInheritable Class Strings
            Public Const Vacio As String = ""
            Public Const Moneda As String = "$"
            ''' <summary>Formato numérico de importes: dígitos con separador de miles y punto decimal, sin signo de moneda.</summary>
            Public Const MonedaFormato As String = "#,##0.00"
        End Class

        Public NotInheritable Class Numeros
            Public Const Nulos As Integer = 0
        End Class

        Public NotInheritable Class Caracteres
            Public Const NuevaLinea As String = ControlChars.NewLine
        End Class

    End Class

End Namespace
