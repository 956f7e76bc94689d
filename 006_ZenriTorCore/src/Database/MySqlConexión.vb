Imports MySql.Data.MySqlClient

Namespace Database

    ''' <summary>
    ''' Conexión de la empresa de trabajo. Guarda la cadena de conexión tal como se dio (ToString la
    ''' devuelve para que cada clase de datos abra su propia MySqlConnection) y una conexión propia
    ''' para quien la use directamente.
    ''' </summary>
    Public Class MySqlConexión
        Implements IDisposable

        Private ReadOnly mCadenaConexión As String
        Private mConexión As MySqlConnection

        Public Sub New(CadenaConexión As String)
            Me.mCadenaConexión = CadenaConexión
            Me.mConexión = New MySqlConnection(CadenaConexión)
        End Sub

        ''' <summary>
        ''' Crea la conexión y la prueba abriéndola y cerrándola; un servidor o credenciales
        ''' inválidos lanzan la MySqlException del conector.
        ''' </summary>
        Public Shared Function GetConexión(CadenaConexión As String) As MySqlConexión
            Dim Conexión As New MySqlConexión(CadenaConexión)
            Try
                Conexión.Open()
            Finally
                Conexión.Close()
            End Try
            Return Conexión
        End Function

        Public ReadOnly Property Conexión As MySqlConnection
            Get
                Return Me.mConexión
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Me.mConexión.State
            End Get
        End Property

        Public Sub Open()
            If Me.mConexión.State <> ConnectionState.Open Then Me.mConexión.Open()
        End Sub

        Public Sub Close()
            Me.mConexión.Close()
        End Sub

        Public Function BeginTransaction() As MySqlTransaction
            Me.Open()
            Return Me.mConexión.BeginTransaction()
        End Function

        ''' <summary>La cadena de conexión original (con contraseña), no el nombre de la clase.</summary>
        Public Overrides Function ToString() As String
            Return Me.mCadenaConexión
        End Function

        ''' <summary>
        ''' Descripción en español de un número de error del servidor MySQL/MariaDB; cadena vacía
        ''' cuando el número no tiene descripción propia (el llamador usa entonces el mensaje del
        ''' conector).
        ''' </summary>
        Public Shared Function GetErrorDescription(Número As Integer) As String
            Select Case Número
                Case 0 : Return "No se puede conectar con el servidor de base de datos."
                Case 1042 : Return "No se encontró el servidor de base de datos."
                Case 1044 : Return "El usuario no tiene acceso a la base de datos."
                Case 1045 : Return "Usuario o contraseña no válidos para el servidor de base de datos."
                Case 1046 : Return "No se ha seleccionado una base de datos."
                Case 1048 : Return "Un campo obligatorio no puede quedar vacío."
                Case 1049 : Return "La base de datos no existe."
                Case 1050 : Return "La tabla ya existe."
                Case 1051, 1146 : Return "La tabla no existe."
                Case 1054 : Return "Columna desconocida en la sentencia."
                Case 1062 : Return "Ya existe un registro con la misma clave."
                Case 1064 : Return "Error de sintaxis en la sentencia SQL."
                Case 1205 : Return "Se agotó el tiempo de espera de un bloqueo; intente de nuevo."
                Case 1213 : Return "Se detectó un bloqueo mutuo; intente de nuevo."
                Case 1216, 1452 : Return "El registro hace referencia a otro que no existe."
                Case 1217, 1451 : Return "El registro no se puede eliminar o modificar porque otros registros dependen de él."
                Case 1406 : Return "El dato es demasiado largo para el campo."
                Case 2002, 2003 : Return "No se puede conectar con el servidor de base de datos."
                Case 2006, 2013 : Return "Se perdió la conexión con el servidor de base de datos."
                Case Else : Return ""
            End Select
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Me.mConexión IsNot Nothing Then
                Me.mConexión.Dispose()
                Me.mConexión = Nothing
            End If
        End Sub

    End Class

End Namespace
