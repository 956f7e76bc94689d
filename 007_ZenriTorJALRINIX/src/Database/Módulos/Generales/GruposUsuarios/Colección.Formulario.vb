Namespace Database.Módulos.Generales.GruposUsuarios

    ''' <summary>
    ''' Generales: la pantalla GruposUsuarios busca un código con
    ''' `Resultado.Add(New Parámetros With {.Where…})` (y `Add()` sin código), enlazado en tiempo de
    ''' ejecución: es la carga de la colección, FillRecords.
    ''' </summary>
    Partial Public Class Colección

        Public Overloads Function Add(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

    End Class

End Namespace
