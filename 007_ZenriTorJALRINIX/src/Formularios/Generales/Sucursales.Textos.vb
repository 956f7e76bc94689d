Namespace Formularios.Generales
Partial Public Class Sucursales
    ' Piezas del WHERE con que Sucursales.Manejadores busca el código escrito (columnas de gensuc).

    Private NotInheritable Class Campos
        Public NotInheritable Class Folio
            Public Const Nombre As String = "gsuc_cod"
        End Class
        Public NotInheritable Class Nombre
            Public Const Nombre As String = "gsuc_nom"
        End Class
    End Class

    Private NotInheritable Class OperadoresComparación
        Public Const Igual As String = " = "
        Public Const Mayor As String = " > "
    End Class

    Private NotInheritable Class OperadoresLogicos
        Public Const O As String = " OR "
    End Class

    ''' <summary>El valor entre comillas simples (llega ya escapado con MySqlHelper.EscapeString).</summary>
    Private Shared Function Comillas(Valor As String) As String
        Return "'" & Valor & "'"
    End Function

End Class
End Namespace
