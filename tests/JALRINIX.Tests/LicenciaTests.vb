Imports System.IO
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Las reglas de la licencia en que descansa el arranque (tarea 2 del splash): sin archivo o con un
''' archivo que no es licencia, Licencia.GetLicencia avisa el rechazo y devuelve la licencia vacía
''' (sin vigencia, demostrativa).
''' </summary>
Public Class LicenciaTests

    Private ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "jalrinix" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Carpeta)
        VariablesGlobales.EstructuraGlobal.NombreAplicación = Path.Combine(Carpeta, "ZenriTor.JALRINIX")
        VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad = "zenritor"
        VariablesGlobales.EstructuraGlobal.Licencia = Nothing
    End Sub

    ' GetLicencia muestra su aviso como diálogo modal: un temporizador del mismo hilo lo cierra,
    ' como lo haría el usuario, y cuenta los avisos cerrados.
    Private Shared Function Pedir(ByRef Avisos As Integer) As Licencia.DatosLicencia
        Dim Cerrados As Integer = 0
        Using Reloj As New Timer With {.Interval = 300}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana.Modal Then
                                               Cerrados += 1
                                               Ventana.Close()
                                           End If
                                       Next
                                   End Sub
            Reloj.Start()
            Dim Resultado = Licencia.GetLicencia()
            Reloj.Stop()
            Avisos = Cerrados
            Return Resultado
        End Using
    End Function

    Private Sub Rechazada(Resultado As Licencia.DatosLicencia, Avisos As Integer)
        Assert.True(Avisos >= 1)
        Assert.True(Resultado.EsDemostrativo)
        Assert.Equal(Nothing, Resultado.Vigencia)
        Assert.NotEqual(Constantes.NúmeroDeSerieDemostrativo, Resultado.NúmeroDeSerie)
    End Sub

    <Fact>
    Public Sub SinArchivoDeLicenciaSeRechaza()
        Dim Avisos As Integer
        Rechazada(Pedir(Avisos), Avisos)
        Assert.Empty(Directory.GetFiles(Carpeta))
    End Sub

    <Fact>
    Public Sub UnArchivoQueNoEsLicenciaSeRechazaYNoSeToca()
        Dim Archivo = VariablesGlobales.EstructuraGlobal.NombreAplicación & "oaw"
        File.WriteAllText(Archivo, "esto no es una licencia")
        Dim Avisos As Integer
        Rechazada(Pedir(Avisos), Avisos)
        Assert.Equal("esto no es una licencia", File.ReadAllText(Archivo))
    End Sub

End Class
