Namespace Database.Módulos
    ''' <summary>
    ''' Columna de una tabla tal como la nombran los reportes (Módulos/Reportes.vb): Campo es la columna,
    ''' Select la columna calificada con su tabla (para WHERE con uniones) y Nombre el nombre con que
    ''' aparece en los renglones del reporte o en sus variables.
    ''' </summary>
    Public Class Propiedad
        Public ReadOnly Property Campo As String
        Public ReadOnly Property Nombre As String
        Public ReadOnly Property [Select] As String

        ''' <param name="Tabla">Tabla de la columna ("" si no es una columna, p. ej. una variable del reporte).</param>
        ''' <param name="Campo">Columna.</param>
        ''' <param name="Nombre">Nombre en el reporte; si se omite, el de la columna.</param>
        Public Sub New(Tabla As String, Campo As String, Optional Nombre As String = Nothing)
            Me.Campo = Campo
            Me.Nombre = If(Nombre, Campo)
            Me.Select = If(Tabla = "", Campo, Tabla & "." & Campo)
        End Sub

        ''' <summary>Variable del reporte (o alias de una suma) que no es columna de una tabla.</summary>
        Public Shared Function Variable(Nombre As String) As Propiedad
            Return New Propiedad("", Nombre, Nombre)
        End Function
    End Class
End Namespace
