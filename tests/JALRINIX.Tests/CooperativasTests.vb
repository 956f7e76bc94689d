Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Secciones Cooperativas y Restaurantes sobre la base sembrada por sql/crear-base.sh (MariaDB en
''' 127.0.0.1), por las clases de datos de la primera versión.
''' </summary>
Public Class CooperativasTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
    End Sub

    ' Transacciones (007): Cooperativas/Transacciones (COOTRAN) abierta como la abre el menú.
    <Fact>
    Public Sub LaPantallaAbreDesdeSuMenúYSeCierraSiNoCargaLosParámetrosDeLaCooperativa()
        ' Detrás de la licencia: estado global lleno (sucursal, usuario, licencia con el sistema especial de cooperativas).
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Especiales = Constantes.LicenciaEspeciales_Cooperativas}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        ' El menú la abre modal: un reloj la revisa desde su propio ciclo de mensajes. Los parámetros de la cooperativa se
        ' leen con un procedimiento de nombre oculto (a.ag): la carga falla, la pantalla avisa del error y se cierra (.OperaciónTerminada).
        Dim Vista As Boolean = False, Aviso As Boolean = False
        Dim Límite = Date.Now.AddSeconds(20)
        Dim Reloj As New Timer With {.Interval = 100}
        AddHandler Reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If TypeOf f Is ZenriTor.JALRINIX.Formularios.Cooperativas.Transacciones Then
                                           If f.Visible Then Vista = True
                                       ElseIf Vista Then
                                           Aviso = True
                                           f.Close()
                                       End If
                                       If Date.Now > Límite Then f.Dispose()
                                   Next
                               End Sub
        Reloj.Start()
        Try
            Aplicaciones.EjecutaAplicación("COOTRAN")
            Assert.True(Vista)
            Assert.True(Aviso)
            Assert.Empty(Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Cooperativas.Transacciones)())
        Finally
            Reloj.Dispose()
        End Try
    End Sub

End Class
