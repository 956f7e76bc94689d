Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Las pantallas abiertas como las abre el menú de la ventana principal (Aplicaciones.EjecutaAplicación
''' con la clave de la entrada), detrás de la licencia: el estado global es el que deja el arranque
''' (tarea 1 del splash: aplicaciones y espacio de nombres raíz; la licencia como la deja el rechazo;
''' conexión, sucursal 01 y usuario ADMIN de la base sembrada por sql/crear-base.sh).
''' </summary>
Public Class InicioTests

    Public Sub New()
        ' Tarea 1 del splash: la lista de aplicaciones y el espacio de nombres con que EjecutaAplicación
        ' arma el tipo de cada pantalla (el del programa, no el del ejecutor de pruebas). El arranque la
        ' llena una vez; otra clase de pruebas puede haberla llenado ya.
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        With VariablesGlobales.EstructuraGlobal
            .Licencia = New Licencia.DatosLicencia With {.EsDemostrativo = True}
            .MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
            .SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
            .UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        End With
    End Sub

    ' Las pantallas del menú se abren modales: un temporizador del mismo hilo hace lo que haría el
    ' usuario con la primera ventana modal que aparece (y cierra los avisos que vengan después).
    Private Shared Sub Abrir(Menú As Action, Usuario As Action(Of Form))
        Dim Hecho As Boolean = False
        Using Reloj As New Timer With {.Interval = 300}
            AddHandler Reloj.Tick, Sub()
                                       Dim Ventana = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso F.Visible)
                                       If Ventana Is Nothing Then Return
                                       If Hecho Then
                                           Ventana.Close()
                                           Return
                                       End If
                                       Hecho = True
                                       Usuario(Ventana)
                                   End Sub
            Reloj.Start()
            Menú()
        End Using
    End Sub

    Private Shared Function Abrir(Clave As String, Referencias As Aplicaciones.Referencias, Usuario As Action(Of Form)) As Object
        Dim Resultado As Object = Nothing
        Abrir(Sub() Resultado = Aplicaciones.EjecutaAplicación(Clave, Referencias:=Referencias), Usuario)
        Return Resultado
    End Function

    ''' <summary>
    ''' El arranque tal como se entrega (Inicio.Main → Principal → splash): la tarea de la licencia
    ''' pregunta al servidor de licencias (el sustituto de stubs/, que siempre rechaza), el programa muestra
    ''' el rechazo y termina. Se corre el ejecutable (con su .config) bajo el mismo Xvfb de las pruebas;
    ''' xdotool contesta con Enter cada aviso, como lo haría el usuario.
    ''' </summary>
    <Fact>
    Public Sub ElArranqueMuestraElRechazoDeLaLicenciaYTermina()
        Dim Carpeta = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(InicioTests).Assembly.Location),
                                                          "..", "..", "..", "..", "007_ZenriTorJALRINIX", "src", "bin", "Debug"))
        Dim Inicio As New ProcessStartInfo("mono", "ZenriTor.JALRINIX.exe") With {.WorkingDirectory = Carpeta, .UseShellExecute = False}
        Inicio.EnvironmentVariables("MONO_IOMAP") = "all"
        Using Programa = Process.Start(ConElRunner(Inicio))
            Dim Avisos As Integer = 0
            Dim Límite = Now.AddSeconds(120)
            Do Until Programa.WaitForExit(2000) OrElse Now > Límite
                ' Un aviso del programa (su cuadro de mensajes) está a la vista: se acepta con Enter.
                Dim Buscar = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --pid " & Programa.Id & " --name COPIAR") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim Visible = Buscar.StandardOutput.ReadToEnd.Trim <> ""
                Buscar.WaitForExit()
                If Visible Then
                    Avisos += 1
                    Process.Start("xdotool", "key Return").WaitForExit()
                End If
            Loop
            If Not Programa.HasExited Then Programa.Kill()
            Assert.True(Avisos > 0, "No se mostró el rechazo de la licencia")
            Assert.True(Programa.HasExited AndAlso Programa.ExitCode = 0, "El programa no terminó tras el rechazo")
        End Using
    End Sub

    ''' <summary>
    ''' El manejador del menú de la ventana principal (construida, sin cargar: su splash es el que revisa
    ''' la licencia) abre la pantalla de la entrada por la clave de su Tag, a través de EjecutaAplicación.
    ''' </summary>
    <Fact>
    Public Sub LaEntradaDelMenúAbreSuPantalla()
        Dim Abierta As Form = Nothing
        Using Ventana As New ZenriTor.JALRINIX.Formularios.Principal
            Dim Entrada As New DevComponents.DotNetBar.ButtonItem With {.Tag = "GENEMP"}
            Abrir(Sub() Ventana.ctrControles_ItemClick(Entrada, EventArgs.Empty),
                  Sub(Pantalla)
                      Abierta = Pantalla
                      Pantalla.Close()
                  End Sub)
        End Using
        Assert.NotNull(Abierta)
        Assert.IsType(Of ZenriTor.JALRINIX.Formularios.Generales.Empresa)(Abierta)
        Assert.Equal("GENEMP", DirectCast(Abierta, ZenriTor.Core.Forms.Templates.CatalogForm).ClaveAutorizada)

        ' La clave sola, como la pasan las demás pantallas: GENIMP abre Impuestos.
        Abierta = Nothing
        Abrir("GENIMP", Nothing, Sub(Pantalla)
                                     Abierta = Pantalla
                                     Pantalla.Close()
                                 End Sub)
        Assert.IsType(Of ZenriTor.JALRINIX.Formularios.Generales.Impuestos)(Abierta)
    End Sub

    ''' <summary>
    ''' NPCOMENTARIOS: la captura recibe el texto de Referencias.Objeto y, aceptada, EjecutaAplicación
    ''' devuelve el texto corregido (objComentarios); cancelada, devuelve el texto que recibió.
    ''' </summary>
    <Fact>
    Public Sub LosComentariosDevuelvenElTextoAceptado()
        Dim Mostrado As String = Nothing
        Dim Aceptado = Abrir("NPCOMENTARIOS", New Aplicaciones.Referencias With {.Objeto = "Pago a 30 días"},
                             Sub(Ventana)
                                 Dim Caja = Ventana.Controls.Find("ctrComentarios", True).Single()
                                 Mostrado = Caja.Text
                                 Caja.Text = "Pago a 45 días"
                                 DirectCast(Ventana.Controls.Find("ctrGuardar", True).Single(), Button).PerformClick()
                             End Sub)
        Assert.Equal("Pago a 30 días", Mostrado)
        Assert.Equal("Pago a 45 días", Aceptado)

        Dim Cancelado = Abrir("NPCOMENTARIOS", New Aplicaciones.Referencias With {.Objeto = "Contado"},
                              Sub(Ventana) DirectCast(Ventana.Controls.Find("ctrCancelar", True).Single(), Button).PerformClick())
        Assert.Equal("Contado", Cancelado)
    End Sub

End Class
