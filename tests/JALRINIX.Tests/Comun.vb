Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Lo que comparten las clases de pruebas: la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1), sus consultas
''' con valores como parámetros (@p0, @p1…), la espera que atiende las pantallas y la búsqueda de sus controles.
''' </summary>
Friend Module Comun

    ''' <summary>La base sembrada; JALRINIX_CONEXION cambia la cadena.</summary>
    Friend ReadOnly Cadena As String = If(Environment.GetEnvironmentVariable("JALRINIX_CONEXION"),
                                          "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None")

    ''' <summary>Ejecuta la sentencia y devuelve el primer dato de su resultado.</summary>
    Friend Function Ejecutar(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    Friend Function Valor(Sql As String, ParamArray Parámetros() As Object) As Object
        Return Ejecutar(Sql, Parámetros)
    End Function

    ''' <summary>Atiende las pantallas (y su trabajo de fondo) hasta que se cumpla la condición o pasen 10 s.</summary>
    Friend Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Friend Function Control(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.Controls.Find(Nombre, True).Single()
    End Function

    ''' <summary>El control por el nombre de su campo en el código (el Name lo fijan a veces textos ocultos).</summary>
    Friend Function Campo(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Do
            Dim F = Tipo.GetField("_" & Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If F IsNot Nothing Then Return F.GetValue(Pantalla)
            Tipo = Tipo.BaseType
        Loop Until Tipo Is Nothing
        Return Nothing
    End Function

End Module
