Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Historial del cliente (Formularios/Ventas/Historial) abierto como lo abre el programa: Punto de venta crea la
''' forma con el cliente actual (objRegistro) y la muestra modal (VENCLIHIS no tiene entrada en
''' Aplicaciones.FillAplicaciones, así que EjecutaAplicación no abre nada con esa clave). Cliente propio T10HI con
''' una factura (tipo 4, un renglón) y un pago (tipo 5, aplicado a la factura) en la sucursal de trabajo 01 y una
''' factura sin renglones en la sucursal propia HI, todos del día.
''' </summary>
Public Class HistorialTests
    Implements IDisposable

    Private Const Cliente As String = "T10HI"

    Public Sub New()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis, vcli_ciu) VALUES (@p0, 'CLIENTE T10HI', 'XAXX010101000', '01', '01', '616', 'MAZATLAN')", Cliente)
        For Each Tabla In {"venapl WHERE vapl_ref_cli", "venren WHERE vren_cli", "vendoc WHERE vdoc_cli", "vensal WHERE vsal_cli"}
            Ejecutar("DELETE FROM " & Tabla & "=@p0", Cliente)
        Next
        Ejecutar("REPLACE INTO gensuc (gsuc_cod, gsuc_nom) VALUES ('HI', 'SUCURSAL HI')")
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (5, 'PAGO', 'PAG', 2, 0)")
        Ejecutar("INSERT INTO vendoc (vdoc_suc, vdoc_tip, vdoc_fol, vdoc_cli, vdoc_fch, vdoc_sta, vdoc_sub, vdoc_dsc, vdoc_imp, vdoc_tot, vdoc_sal) VALUES ('01', 4, 'HI1', @p0, NOW(), 'A', 100, 0, 16, 116, 66), ('01', 5, 'HI2', @p0, NOW(), 'A', 50, 0, 0, 50, 0), ('HI', 4, 'HI3', @p0, NOW(), 'A', 10, 0, 0, 10, 10)", Cliente)
        Ejecutar("INSERT INTO venren (vren_suc, vren_tip, vren_fol, vren_cli, vren_ren, vren_can, vren_uni, vren_art, vren_des, vren_sub_uni, vren_imp_uni, vren_sub_tot, vren_dsc, vren_imp_tot, vren_tot) VALUES ('01', 4, 'HI1', @p0, 1, 2, 'PZA', 'T7S', 'ARTICULO HI', 50, 8, 100, 0, 16, 116)", Cliente)
        Ejecutar("INSERT INTO venapl (vapl_suc, vapl_tip, vapl_fol, vapl_ref_suc, vapl_ref_tip, vapl_ref_fol, vapl_ref_cli, vapl_imp, vapl_num_par, vapl_sal_ant) VALUES ('01', 5, 'HI2', '01', 4, 'HI1', @p0, 50, 1, 116)", Cliente)
        Ejecutar("INSERT INTO vensal (vsal_suc, vsal_cli, vsal_sal) VALUES ('01', @p0, 66), ('HI', @p0, 10)", Cliente)
    End Sub

    ''' <summary>La sucursal propia y lo suyo se borran (otras pruebas listan las sucursales).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar("DELETE FROM vendoc WHERE vdoc_suc='HI'; DELETE FROM vensal WHERE vsal_suc='HI'; DELETE FROM gensuc WHERE gsuc_cod='HI'")
    End Sub

    Private Shared Sub Esperar(Condición As Func(Of Boolean), Optional Segundos As Integer = 10)
        Dim Límite = Date.Now.AddSeconds(Segundos)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Un control de la pantalla por su nombre (los WithEvents guardan el suyo en _Nombre).</summary>
    Private Shared Function Campo(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Dim Banderas = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Do
            Dim F = If(Tipo.GetField("_" & Nombre, Banderas), Tipo.GetField(Nombre, Banderas))
            If F IsNot Nothing Then Return F.GetValue(Pantalla)
            Tipo = Tipo.BaseType
        Loop Until Tipo Is Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Abre el historial del cliente, con el interruptor de todas las sucursales como se pide, y carga los documentos
    ''' (Enter en la fecha final). Devuelve el nombre fiscal, el saldo, cada documento (clave|total) y sus renglones.
    ''' </summary>
    Private Shared Function Historial(TodasLasSucursales As Boolean) As (Nombre As String, Saldo As String, Nodos As List(Of String), Renglones As List(Of String))
        Dim Clientes As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Colección
        Clientes.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "vcli_cod='" & Cliente & "'"})
        Dim Nombre = "", Saldo = "", Nodos As New List(Of String), Renglones As New List(Of String)
        Dim Falla As Exception = Nothing
        Using Pantalla As New ZenriTor.JALRINIX.Formularios.Ventas.Historial With {.objRegistro = Clientes(0), .HelpId = "VENCLIHIS"},
              Reloj As New Timer With {.Interval = 300}
            AddHandler Reloj.Tick, Sub()
                                       Reloj.Stop()
                                       Try
                                           Nombre = CType(Campo(Pantalla, "ctrNombreFiscal"), Control).Text
                                           Saldo = CType(Campo(Pantalla, "ctrSaldo"), Control).Text
                                           CType(Campo(Pantalla, "ctrTodasLasSucursales"), DevComponents.DotNetBar.Controls.SwitchButton).Value = TodasLasSucursales
                                           ' Enter en la fecha final carga los documentos del periodo (hoy está dentro).
                                           Pantalla.ActiveControl = Campo(Pantalla, "ctrFechaFinal")
                                           Pantalla.GetType().GetMethod("Form_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Pantalla, {Pantalla, New KeyPressEventArgs(ChrW(13))})
                                           Dim Trabajo As ComponentModel.BackgroundWorker = Campo(Pantalla, "ctrBackgroundWorker")
                                           Dim Árbol As DevComponents.AdvTree.AdvTree = Campo(Pantalla, "TreeVista")
                                           Esperar(Function() Not Trabajo.IsBusy AndAlso Árbol.Nodes.Count > 0)
                                           For Each Nodo As DevComponents.AdvTree.Node In Árbol.Nodes
                                               Nodos.Add(Nodo.Text & "|" & Nodo.Cells(2).Text)
                                               For Each Hijo As DevComponents.AdvTree.Node In Nodo.Nodes
                                                   Renglones.Add(Hijo.Cells(1).Text)
                                               Next
                                           Next
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           ' Se cierra navegando desde la lista (desde otro control, cerrar vuelve a la lista).
                                           Pantalla.ActiveControl = Campo(Pantalla, "ctrTipo")
                                           Pantalla.Close()
                                       End Try
                                   End Sub
            Reloj.Start()
            Pantalla.ShowDialog()
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return (Nombre, Saldo, Nodos, Renglones)
    End Function

    <Fact>
    Public Sub ElHistorialMuestraElDocumentoYElPagoDelCliente()
        Dim Vista = Historial(True)
        Assert.Equal("CLIENTE T10HI", Vista.Nombre)
        ' El saldo es el de todas las sucursales: 66 en la 01 y 10 en la HI.
        Assert.Equal(FormatNumber(76, 2), Vista.Saldo)
        Assert.Equal({"01-FAC-HI1|" & FormatNumber(116), "01-PAG-HI2|" & FormatNumber(50), "HI-FAC-HI3|" & FormatNumber(10)}, Vista.Nodos)
        Assert.Equal({"ARTICULO HI"}, Vista.Renglones)
    End Sub

    <Fact>
    Public Sub SinTodasLasSucursalesSoloListaLaDeTrabajo()
        Assert.Equal({"01-FAC-HI1|" & FormatNumber(116), "01-PAG-HI2|" & FormatNumber(50)}, Historial(False).Nodos)
    End Sub

End Class
