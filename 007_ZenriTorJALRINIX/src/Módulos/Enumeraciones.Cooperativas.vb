Namespace Módulos
    Partial Public Module Enumeraciones
        ' Cooperativas, WhatsApp y SAT (007): atributos de estilo que Cooperativas/Pescadores lee con GetEstiloAtributo.
        Public NotInheritable Class AtributoEnum
            ''' <summary>Color de los símbolos de los botones.</summary>
            Public Const ColorSymbolEstandar As String = "ColorSymbolEstandar"
        End Class
    End Module
End Namespace
