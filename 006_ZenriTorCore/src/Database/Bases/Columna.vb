Namespace Database.Bases

    ''' <summary>
    ''' Columna de la rejilla de búsqueda de un catálogo: título (Texto), campo de la consulta,
    ''' alineación y formato de sus valores.
    ''' </summary>
    Public Class Columna
        Public Property Texto As String = ""
        Public Property Campo As String = ""
        Public Property Alineación As Enumeraciones.AlineaciónColumnaEnum = Enumeraciones.AlineaciónColumnaEnum.Izquierda
        Public Property Formato As String = ""
        Public Property ChecarDuplicados As Boolean = False
        Public Property UseHostControl As Boolean = False
    End Class

End Namespace
