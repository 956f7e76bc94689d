Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ZenriTor.JALRINIX.Updater.Formularios

''' <summary>
''' Each test runs Principal's private update routine through reflection against new folders under
''' the temp path, so no form has to be shown.
''' </summary>
Public Class ActualizaciónTests

    ''' <summary>
    ''' FieldInfo.SetValue does not convert types, so _TiempoEspera must take the boxed Double 0.0
    ''' as it is, or the call throws.
    ''' </summary>
    Private Shared Function Preparar(origen As String, destino As String) As Principal
        Dim f As New Principal()
        Dim t = GetType(Principal)
        t.GetField("_CarpetaOrigen", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, origen)
        t.GetField("_CarpetaDestino", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, destino)
        t.GetField("_TiempoEspera", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 0.0)
        Return f
    End Function

    Private Shared Function Realiza(f As Principal) As Boolean
        ' The routine is called with no arguments, and CBool turns its boxed result into the pass
        ' or fail value the tests assert.
        Return CBool(GetType(Principal).GetMethod("RealizaActualización", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing))
    End Function

    <Fact>
    Public Sub CopiaElOrigenAlDestino()
        ' The "N" format gives 32 hex digits with no hyphens, so each run gets its own root
        ' folder.
        Dim raíz = Path.Combine(Path.GetTempPath(), "upd" & Guid.NewGuid().ToString("N"))
        Dim origen = Path.Combine(raíz, "origen"), destino = Path.Combine(raíz, "destino")
        Directory.CreateDirectory(Path.Combine(origen, "sub"))
        Directory.CreateDirectory(destino)
        File.WriteAllText(Path.Combine(origen, "a.txt"), "nuevo")
        File.WriteAllText(Path.Combine(origen, "sub", "b.txt"), "b")
        ' The destination already holds a.txt with other text, so the asserts check that it is
        ' overwritten and that subfolder sub is created.
        File.WriteAllText(Path.Combine(destino, "a.txt"), "viejo")

        Assert.True(Realiza(Preparar(origen, destino)))

        Assert.Equal("nuevo", File.ReadAllText(Path.Combine(destino, "a.txt")))
        Assert.Equal("b", File.ReadAllText(Path.Combine(destino, "sub", "b.txt")))
    End Sub

    <Fact>
    Public Sub UnaTareaDeIniciarConGuiónEnLaRutaSeRealiza()
        Dim raíz = Path.Combine(Path.GetTempPath(), "upd" & Guid.NewGuid().ToString("N"))
        Dim origen = Path.Combine(raíz, "origen"), destino = Path.Combine(raíz, "destino")
        Directory.CreateDirectory(origen)
        Directory.CreateDirectory(destino)
        ' The path to delete has a hyphen of its own, besides the one after DelFile, so this
        ' checks that the Iniciar.ini line keeps the whole path.
        Dim viejo = Path.Combine(raíz, "archivo-viejo.txt")
        File.WriteAllText(viejo, "viejo")
        File.WriteAllText(Path.Combine(origen, "Iniciar.ini"), "DelFile-" & viejo)

        Assert.True(Realiza(Preparar(origen, destino)))

        Assert.False(File.Exists(viejo))
    End Sub

End Class
