Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Conteos (Herramientas, menú TOOLUTIINVIF): los conteos viven en el servicio de conteos de fuera (host y UUID de los
''' parámetros de inventarios); sin ese servicio configurado la ventana lo avisa y se cierra. Base de crear-base.sh.
''' </summary>
Public Class ConteosTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Vigencia = Nothing, .EsDemostrativo = True}
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
    End Sub

    <Fact>
    Public Sub SinServicioDeConteosConfiguradoLaVentanaLoAvisaYSeCierra()
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand("SELECT CONCAT(IFNULL(icp_con_host,''), IFNULL(icp_con_uuid,'')) FROM invcfgpar", Conexión)
            Conexión.Open()
            Assert.Equal("", CStr(Comando.ExecuteScalar()))
        End Using
        Dim Avisos As New List(Of String)
        Dim Límite = Date.Now.AddSeconds(20)
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If TypeOf Ventana Is ZenriTor.JALRINIX.Formularios.Herramientas.Conteos Then
                                               If Date.Now > Límite Then Ventana.Close()
                                           ElseIf Ventana.Modal Then ' el aviso: se guarda su texto y se cierra
                                               Avisos.Add(Textos(Ventana)) : Ventana.Close()
                                           End If
                                       Next
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("TOOLUTIINVIF")
            Do Until Not Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Herramientas.Conteos).Any(Function(V) V.Visible) OrElse Date.Now > Límite.AddSeconds(5)
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Reloj.Stop()
        End Using
        ' Un aviso (el servicio no está configurado) y la ventana cerrada sin consultar nada.
        Assert.Contains("servicio de conteos no está configurado", Assert.Single(Avisos))
        Assert.False(Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Herramientas.Conteos).Any(Function(V) V.Visible))
    End Sub

    Private Shared Function Textos(Contenedor As Control) As String
        Return Contenedor.Text & " " & String.Join(" ", Contenedor.Controls.Cast(Of Control).Select(Function(C) Textos(C)))
    End Function

End Class
