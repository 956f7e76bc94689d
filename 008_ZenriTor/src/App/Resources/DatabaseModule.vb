Imports ZenriTor.Core.Database

Namespace App.Resources
Friend Module DatabaseModule

    ''' <summary>
    ''' Value type: assigning it copies the fields, so changes to copies aren't shared.
    ''' </summary>
    Public Structure ConnectionInfo
        Public Directorio As String

        ''' <summary>
        ''' Conexión activa a la base de datos
        ''' </summary>
        Public Connection As MySqlConexión

        Public Database As String

        Public MensajesExpandidos As Boolean

        Public Carpeta As String
    End Structure


End Module
End Namespace
