Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Empresas.Formularios

' Pruebas de 008 (el lanzador). Las de EjecutarTarea usan la base de
' JALRINIX sembrada en MariaDB (sql/crear-base.sh de 007); JALRINIX_CONEXION cambia la cadena.
Public Class PruebasApp

    ''' <summary>
    ''' Used by every helper below; the JALRINIX_CONEXION environment variable wins when set, since
    ''' the two-argument If returns its first operand unless that is Nothing.
    ''' </summary>
    Private Shared ReadOnly Property Cadena As String
        Get
            Return If(Environment.GetEnvironmentVariable("JALRINIX_CONEXION"),
                      "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None")
        End Get
    End Property

    Private Shared Function Escalar(Sql As String, ParamArray Valores() As Object) As Object
        Using Cn As New MySqlConnection(Cadena), Cm As New MySqlCommand(Sql, Cn)
            For i As Integer = 0 To Valores.Length - 1
                ' Values bind to @p0, @p1, … by position, so the SQL must name its parameters in
                ' that order.
                Cm.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
            Cn.Open()
            Return Cm.ExecuteScalar()
        End Using
    End Function

    Private Shared Sub Ejecutar(Tarea As EjecutarTarea.TipoTareaEnum)
        Using F As New EjecutarTarea()
            F.CadenaDeConexión = Cadena
            F.TipoTarea = Tarea
            F.Show() ' la tarea corre en Shown
            ' Shown is raised through the message loop after Show, so DoEvents lets the task run
            ' before Close disposes the form.
            Application.DoEvents()
            F.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ActualizarReportes_QuitaLosSaltosDeLíneaDeCadaReporte()
        ' The INSERT and LAST_INSERT_ID must run on one connection because the id is kept per
        ' connection; the stored text mixes a CRLF and a lone LF.
        Dim Id As Integer = CInt(Escalar("INSERT INTO reportes (rep_mod, rep_tip, rep_nom, rep_des, rep_rep) VALUES ('VEN', 1, @p0, 'Prueba 008', @p1); SELECT LAST_INSERT_ID();",
                                         "PRUEBA008", "<Reporte>" & vbCrLf & "<Pagina/>" & vbLf & "</Reporte>"))
        Ejecutar(EjecutarTarea.TipoTareaEnum.ActualizarReportes)
        Assert.Equal("<Reporte><Pagina/></Reporte>", CStr(Escalar("SELECT rep_rep FROM reportes WHERE rep_cod = @p0", Id)))
    End Sub

    <Fact>
    Public Sub AgregarDashboards_AgregaLosTresDashboards()
        Dim Antes As Long = CLng(Escalar("SELECT COUNT(*) FROM dashboards"))
        Ejecutar(EjecutarTarea.TipoTareaEnum.AgregarDashboards)
        Assert.Equal(Antes + 3, CLng(Escalar("SELECT COUNT(*) FROM dashboards")))
        ' Among the three highest das_cod values (with a maximum of 12: 10, 11 and 12), exactly
        ' one must be the NFC dashboard of type 1, which holds when the new rows took the top
        ' codes.
        Assert.Equal(1L, CLng(Escalar("SELECT COUNT(*) FROM dashboards WHERE das_cod > (SELECT MAX(das_cod) - 3 FROM dashboards) AND das_des = 'Dashboard NFC' AND das_tip = 1")))
    End Sub

    <Fact>
    Public Sub Fnv1a_DaElValorPublicadoDeFNV1a32()
        ' Valores de referencia de FNV-1a de 32 bits: "" es la base 2166136261, "a" es &HE40C292C.
        Assert.Equal(2166136261UI, App.Resources.Fnv1aHasher.ComputeHash(""))
        Assert.Equal(&HE40C292CUI, App.Resources.Fnv1aHasher.ComputeHash("a"))
        Assert.Equal(&HBF9CF968UI, App.Resources.Fnv1aHasher.ComputeHash("foobar"))
    End Sub

End Class
