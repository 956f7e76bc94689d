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

    ''' <summary>Abre VENDOC desde la ventana principal (modal) y corre Pasos sobre la pantalla; los avisos modales se cierran (y se anotan).</summary>
    Private Shared Sub ConLaPantalla(Pasos As Action(Of ZenriTor.JALRINIX.Formularios.Ventas.Documentos), Avisos As List(Of String))
        Dim Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 300}, Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              If Ventana.Modal AndAlso TypeOf Ventana IsNot ZenriTor.JALRINIX.Formularios.Ventas.Documentos Then
                                                  Avisos.Add(String.Join(" / ", Ventana.Controls.Cast(Of Control).Select(Function(C) C.Text)))
                                                  Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            AddHandler Reloj.Tick, Sub()
                                       Reloj.Stop()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Ventas.Documentos).Single()
                                       Try
                                           Pasos(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           ' Cerrar es un paso atrás en cada estado de captura: sin estado, la pantalla se cierra.
                                           Pantalla.FormularioAcción = ZenriTor.Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
                                           Pantalla.Close()
                                       End Try
                                   End Sub
            Cerrador.Start()
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("VENDOC", "", VentanaPrincipal(), ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Añadir)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
    End Sub

    <Fact>
    Public Sub DocumentoConRenglonesSeGrabaDesdeSuPantalla()
        Const Cliente As String = "T10VF"
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES (@p0, 'CLIENTE T10VF', 'XAXX010101000', '01', '01', '616')", Cliente)
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (7,'NOTA DE CARGO','CAR',1,0)")
        For Each Tabla In {"venren WHERE vren_cli", "vendoc WHERE vdoc_cli", "vensal WHERE vsal_cli"}
            Ejecutar("DELETE FROM " & Tabla & "=@p0", Cliente)
        Next
        Dim Avisos As New List(Of String)
        Console.WriteLine("SIG " & ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro.GetSiguienteCódigo(7))
        ConLaPantalla(Sub(Pantalla)
                          Dim Trabajo As ComponentModel.BackgroundWorker = Campo(Pantalla, "backgroundworkerSearch")
                          Esperar(Function() Not Trabajo.IsBusy AndAlso Avisos.Count > 0, 5)
                          Dim Tipo As ComboBox = Campo(Pantalla, "PageHeader")
                          Dim Tipos As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Movimientos.Colección
                          Tipos.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = 7"})
                          Tipo.DisplayMember = "Nombre"
                          Tipo.DataSource = Tipos
                          Tipo.SelectedIndex = 0
                          Dim Clientes As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Colección
                          Clientes.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "vcli_cod='" & Cliente & "'"})
                          Dim CajaCliente As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "zzCliente")
                          CajaCliente.RegistroSeleccionado = Clientes(0)
                          ' El segundo botón del folio pide el siguiente folio del tipo.
                          Dim Folio As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "txtPersonal")
                          Folio.PerformButtonCustom2Click()
                          Esperar(Function() Folio.Text.Length > 0)
                          Console.WriteLine("Folio " & Folio.Text)
                          Dim Rejilla As ZenriTor.Core.Forms.Controles.CaptureGrid = Campo(Pantalla, "DetailDocuments")
                          Dim Artículo As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = "T7S", .Costo = 10D, .FactorDeConversión = 1D}
                          Rejilla.AddNewRow(2, "PZA", "T7S", "ARTICULO T7S", 100, 16, 200, 0, 32, 0, 0, 232).Tag = Artículo
                          Rejilla.AddNewRow(1, "PZA", "T7S", "SERVICIO", 50, 8, 50, 0, 8, 5, 5.33, 47.67).Tag = Artículo
                          CType(Campo(Pantalla, "yySubTotal"), DevComponents.Editors.DoubleInput).Value = 250
                          CType(Campo(Pantalla, "xxTipoCambio"), DevComponents.Editors.DoubleInput).Tag = 40
                          CType(Campo(Pantalla, "yySuma1"), DevComponents.Editors.DoubleInput).Tag = 5
                          CType(Campo(Pantalla, "xxSuma1"), DevComponents.Editors.DoubleInput).Tag = 5.33
                          CType(Campo(Pantalla, "yyTotal"), DevComponents.Editors.DoubleInput).Value = 279.67
                          Pantalla.FormularioAcción = ZenriTor.Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Editando
                          CajaCliente.Text = Cliente
                          CajaCliente.RegistroSeleccionado = Clientes(0)
                          Dim Número = Folio.Text
                          Folio.Text = ""
                          Folio.Text = Número
                          Console.WriteLine("Grabar " & CType(Campo(Pantalla, "ctrToolItemSave"), DevComponents.DotNetBar.ButtonItem).Enabled)
                          AddHandler Trabajo.RunWorkerCompleted, Sub(o, ev) Console.WriteLine("DBG " & If(CallByName(ev.Result, "Excepción", CallType.Get), "").ToString())
                          CType(Campo(Pantalla, "btnEdit"), DevComponents.DotNetBar.ButtonX).PerformClick()
                          Esperar(Function() Not Trabajo.IsBusy)
                          Esperar(Function() False, 1)
                      End Sub, Avisos)
        For Each Aviso In Avisos : Console.WriteLine("AVISO " & Aviso) : Next
        Console.WriteLine(Ejecutar("SELECT CONCAT(vdoc_fol,' ',vdoc_sub,' ',vdoc_imp,' ',vdoc_tot,' ',vdoc_sal) FROM vendoc WHERE vdoc_cli=@p0", Cliente))
        Console.WriteLine(Ejecutar("SELECT COUNT(*) FROM venren WHERE vren_cli=@p0", Cliente))
        Console.WriteLine(Ejecutar("SELECT vsal_sal FROM vensal WHERE vsal_cli=@p0", Cliente))
    End Sub

    Private Shared Function Ejecutar(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

End Class
