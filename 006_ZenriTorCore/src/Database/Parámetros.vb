Namespace Database

    ''' <summary>
    ''' Opciones de consulta que las clases de datos pasan a Funciones.GetSentenciaSelect. Los textos
    ''' van sin su palabra clave (Where sin "WHERE", OrderBy sin "ORDER BY"...). Los valores que usan
    ''' van en Valores por su nombre (@nombre); Funciones.AgregarValores los pone en el comando.
    ''' </summary>
    Public Class Parámetros
        Public Property Where As String = ""
        Public Property GroupBy As String = ""
        Public Property Having As String = ""
        Public Property OrderBy As String = ""
        ''' <summary>Máximo de renglones; 0 no limita.</summary>
        Public Property NúmeroRegistros As Integer = 0
        ''' <summary>Renglones que se saltan antes de los NúmeroRegistros (paginación).</summary>
        Public Property Desplazamiento As Integer = 0
        ''' <summary>Rango tal como lo da el control de paginación, "desplazamiento,renglones" (por ejemplo "0,10"): va tras LIMIT.</summary>
        Public Property RangoRegistros As String = ""
        Public Property Modificador As Enumeraciones.ModificadoresSqlEnum = Enumeraciones.ModificadoresSqlEnum.Ninguno
        Public Property Valores As New Dictionary(Of String, Object)
    End Class

End Namespace
