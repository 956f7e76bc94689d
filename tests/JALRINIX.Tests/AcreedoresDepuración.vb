Imports Xunit
Public Class AcreedoresDepuración
    Private Shared Function Textos(C As Control) As IEnumerable(Of String)
        Return {C.GetType().Name & ":" & C.Text & ":" & C.Enabled}.Concat(C.Controls.Cast(Of Control).SelectMany(Function(x) Textos(x)))
    End Function
    <Fact>
    Public Sub Depurar()
        ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión("Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None")
        ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If ZenriTor.JALRINIX.Módulos.VariablesGlobales.Aplicaciones.Count = 0 Then ZenriTor.JALRINIX.Módulos.Aplicaciones.FillAplicaciones()
        Dim n = 0
        Dim Reloj As New Timer With {.Interval = 2000}
        AddHandler Reloj.Tick, Sub()
                                   n += 1
                                   For Each V As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       Console.WriteLine(n & " " & V.Modal & " " & V.GetType().FullName & " | " & String.Join(" | ", Textos(V).Take(40)))
                                       If n > 25 Then V.Close()
                                   Next
                               End Sub
        Reloj.Start()
        Try
            Call New BancosYComprasFormulariosTests().UnaCuentaSeCreaEnSuPantalla()
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try
        Reloj.Stop()
    End Sub
End Class
