Namespace Módulos
    ' Restaurantes (007): lo que WebService lee de Constantes (valores de sus nombres y usos).
    Partial Public Module Constantes
        ''' <summary>Sin registro: caja, folio o referencia aún no asignados, y el mensaje de error vacío.</summary>
        Public Const CharSinRegistro As String = ""
        Public Const CaracterDePunto As String = "."
        ''' <summary>Folio de un documento antes de que AddRecord le asigne el siguiente.</summary>
        Public Const FolioInicial As String = "1"
    End Module
End Namespace
