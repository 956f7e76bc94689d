Imports ZenriTor.Core.Database

Namespace App.Resources
Friend Module DatabaseModule

    ''' <summary>
    ''' Value type: assigning it copies the fields, so changes to copies aren't shared.
    ''' </summary>
    Public Structure ConnectionInfo
        Public Server As String

        ''' <summary>
        ''' Conexión activa a la base de datos
        ''' </summary>
        Public Connection As MySqlConexión

        Public Database As String

        Public IsConnected As Boolean

        Public Password As String
    End Structure


End Module
End Namespace
