Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

Public Class VentasDocumentosFormularioTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
    End Sub

    Private Shared Sub Esperar(Condición As Func(Of Boolean), Optional Segundos As Integer = 10)
        Dim Límite = Date.Now.AddSeconds(Segundos)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Function Campo(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Do
            Dim F = Tipo.GetField("_" & Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If F Is Nothing Then F = Tipo.GetField(Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If F IsNot Nothing Then Return F.GetValue(Pantalla)
            Tipo = Tipo.BaseType
        Loop Until Tipo Is Nothing
        Return Nothing
    End Function

    ''' <summary>La ventana principal del programa (My.Forms.Principal), desde cuyo menú se abre la pantalla.</summary>
    Private Shared Function VentanaPrincipal() As Form
        Dim Proyecto = GetType(Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject")
        Dim Formas = Proyecto.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return CType(Formas.GetType().GetProperty("Principal").GetValue(Formas), Form)
    End Function

    <Fact>
    Public Sub Explorar()
        Dim Avisos As New List(Of String)
        Using Reloj As New Timer With {.Interval = 300}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana.Modal Then
                                               Avisos.Add(Ventana.GetType().Name & ": " & Ventana.Text & " | " & String.Join(" / ", Ventana.Controls.Cast(Of Control).Select(Function(C) C.Text)))
                                               Ventana.Close()
                                           End If
                                       Next
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("VENDOC", "", VentanaPrincipal(), ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Añadir)
            Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Ventas.Documentos).SingleOrDefault()
            Console.WriteLine("Pantalla: " & (Pantalla IsNot Nothing))
            Esperar(Function() False, 4)
            Reloj.Stop()
            For Each Aviso In Avisos : Console.WriteLine("AVISO " & Aviso) : Next
            If Pantalla IsNot Nothing Then
                Dim Rejilla As DevComponents.AdvTree.AdvTree = Campo(Pantalla, "DetailDocuments")
                Console.WriteLine("Columnas: " & Rejilla.Columns.Count)
                Dim Tipo As ComboBox = Campo(Pantalla, "PageHeader")
                Console.WriteLine("Tipos: " & Tipo.Items.Count & " visible " & Pantalla.Visible & " accion " & Pantalla.FormularioAcción.ToString)
                Pantalla.Dispose()
            End If
        End Using
    End Sub

End Class
