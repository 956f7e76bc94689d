Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones

''' <summary>
''' Capa de datos contra un MariaDB real. La conexión viene de ZENRITOR_CORE_TEST_CONEXION; por
''' omisión el usuario zenritor_core (con todos los permisos sobre zenritor_core_test) en
''' 127.0.0.1:3306.
''' </summary>
Public Class DatosTests
    Implements IClassFixture(Of BaseDePrueba)

    ''' <summary>
    ''' xUnit builds one BaseDePrueba for all tests of the class, so the table is created once and
    ''' each test must leave its rows as it found them.
    ''' </summary>
    Private ReadOnly Base As BaseDePrueba

    Public Sub New(Base As BaseDePrueba)
        Me.Base = Base
    End Sub

    <Fact>
    Public Sub Consulta_ConWherePropioUneConAnd()
        ' When the base query has its own WHERE, the extra condition is joined with AND; a WHERE
        ' inside a parenthesized subquery does not count, so the outer query gets a WHERE of its
        ' own.
        Assert.Equal("SELECT a FROM t WHERE x=1 AND y=2", Funciones.GetSentenciaSelect("SELECT a FROM t WHERE x=1", New Parámetros With {.Where = "y=2"}))
        Assert.Equal("SELECT a FROM (SELECT a FROM u WHERE x=1) t WHERE y=2", Funciones.GetSentenciaSelect("SELECT a FROM (SELECT a FROM u WHERE x=1) t", New Parámetros With {.Where = "y=2"}))
    End Sub

    <Fact>
    Public Sub Consulta_ConParámetrosOrdenaYPagina()
        Dim Conexión = MySqlConexión.GetConexión(Base.CadenaBase)
        ' Rows with cli_sal > 0 are codes 1 to 4, named A to D; ordered by name descending they
        ' give D, C, B, A, and skipping 1 then taking 2 leaves C, B.
        Dim Opciones As New Parámetros With {.Where = "cli_sal > @Saldo", .Valores = New Dictionary(Of String, Object) From {{"@Saldo", 0}},
                                             .OrderBy = "cli_nom DESC", .NúmeroRegistros = 2, .Desplazamiento = 1}
        ' The same Opciones goes to both calls: the sentence carries the @Saldo placeholder, and
        ' EjecutarConsulta receives the Valores that go with it.
        Dim Sentencia = Funciones.GetSentenciaSelect("SELECT cli_cod, cli_nom FROM clientes", Opciones, ServidoresEnum.MySql, True)
        Dim Tabla = Funciones.EjecutarConsulta(Conexión, Sentencia, , Opciones)
        Assert.Equal(New String() {"C", "B"}, Tabla.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("cli_nom"))).ToArray)
    End Sub

    <Fact>
    Public Sub Conexión_EscribeYLeeConTransacción()
        ' The insert runs inside a transaction that is rolled back, so the later count on a fresh
        ' connection must be 0; a committed T1 would also change the rows other tests rely on.
        Using Conexión = MySqlConexión.GetConexión(Base.CadenaBase)
            Using Transacción = Conexión.BeginTransaction()
                Dim Comando As New MySqlCommand("INSERT INTO clientes (cli_cod, cli_nom, cli_sal) VALUES (@cod, @nom, @sal)", Conexión.Conexión, Transacción)
                Comando.Parameters.AddWithValue("@cod", "T1")
                Comando.Parameters.AddWithValue("@nom", "Transitorio")
                Comando.Parameters.AddWithValue("@sal", 5)
                Assert.Equal(1, Comando.ExecuteNonQuery())
                Transacción.Rollback()
            End Using
        End Using
        Dim Tabla = Funciones.EjecutarConsulta(Base.CadenaBase, Funciones.GetSentenciaSelect("SELECT COUNT(*) FROM clientes", New Parámetros With {.Where = "cli_cod = 'T1'"}))
        ' CLng normalizes whatever numeric type the provider returns for COUNT(*) before comparing
        ' with a Long zero.
        Assert.Equal(0L, CLng(Tabla.Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub SentenciaFallida_DaSuDescripción()
        ' 1146 is the server's error number for a missing table; GetErrorDescription maps known
        ' numbers to Spanish text and returns an empty string for unknown ones such as 99999.
        Dim Ex = Assert.Throws(Of MySqlException)(Sub() Funciones.EjecutarConsulta(Base.CadenaBase, "SELECT * FROM no_existe"))
        Assert.Equal(1146, Ex.Number)
        Assert.Equal("La tabla no existe.", MySqlConexión.GetErrorDescription(Ex.Number))
        Assert.Equal("", MySqlConexión.GetErrorDescription(99999))
    End Sub

End Class

''' <summary>
''' Recreates zenritor_core_test.clientes with five known rows before the tests of a class run; row
''' E has balance 0, so a filter of cli_sal &gt; 0 leaves it out.
''' </summary>
Public Class BaseDePrueba
    Public ReadOnly CadenaBase As String

    Public Sub New()
        Dim Cadena = Environment.GetEnvironmentVariable("ZENRITOR_CORE_TEST_CONEXION")
        ' Without the environment variable, a server on the local machine at the default port is
        ' used.
        If String.IsNullOrEmpty(Cadena) Then Cadena = "Server=127.0.0.1;Port=3306;Uid=zenritor_core;Pwd=zenritor_core;SslMode=None"
        Using Conexión As New MySqlConnection(Cadena)
            Conexión.Open()
            ' Dropping and recreating the table on each start gives every run the same five rows,
            ' whatever an earlier run left behind.
            For Each Orden In {"CREATE DATABASE IF NOT EXISTS zenritor_core_test",
                             "DROP TABLE IF EXISTS zenritor_core_test.clientes",
                             "CREATE TABLE zenritor_core_test.clientes (cli_cod VARCHAR(10) PRIMARY KEY, cli_nom VARCHAR(50), cli_sal DECIMAL(12,2))",
                             "INSERT INTO zenritor_core_test.clientes VALUES ('1','A',1),('2','B',2),('3','C',3),('4','D',4),('5','E',0)"}
                Using Comando As New MySqlCommand(Orden, Conexión)
                    Comando.ExecuteNonQuery()
                End Using
            Next
        End Using
        ' The setup connection names no database; the string handed to the tests adds
        ' zenritor_core_test as the default database, so queries can name clientes without a
        ' prefix.
        CadenaBase = New MySqlConnectionStringBuilder(Cadena) With {.Database = "zenritor_core_test"}.ConnectionString
    End Sub
End Class
