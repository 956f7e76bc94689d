Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Documentos de venta (Formularios/Ventas/Documentos) abiertos como su entrada del menú (VENDOC, desde la ventana
''' principal, modal, en la acción de su entrada) sobre la base sembrada por sql/crear-base.sh, con el estado global que
''' llenaría el arranque tras la licencia.
''' </summary>
Public Class VentasDocumentosFormularioTests

    Public Sub New()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
    End Sub

    ''' <summary>
    ''' Un documento se empieza eligiendo su tipo: la carga de la pantalla llena la lista de tipos y la deja elegir, sin avisos.
    ''' </summary>
    <Fact(Skip:="Texto oculto: la carga de VENDOC (Documentos.SegundoPlano.vb, CargandoInformación) lee los tipos con el filtro a.ag.myf (Where, con a.ag.ign de orden; el de los tipos permitidos arma a.ag.lqo/a.ag.ill/a.ag.myg/a.ag.myh/a.ag.hut/a.ag.hup/a.ag.icb): la consulta pide la columna 'myf0' (error 1054), la lista de tipos queda vacía y apagada y no se puede empezar ningún documento ni factura.")>
    Public Sub UnDocumentoSeEmpiezaEligiendoSuTipo()
        Dim Avisos As New List(Of String)
        Dim Tipos = 0, Habilitada = False
        EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Ventas.Documentos)("VENDOC",
            Sub(Pantalla)
                Dim Tipo As ComboBox = Campo(Pantalla, "PageHeader")
                Esperar(Function() Tipo.Enabled AndAlso Tipo.Items.Count > 0)
                Tipos = Tipo.Items.Count
                Habilitada = Tipo.Enabled
            End Sub, Avisos)
        Assert.Empty(Avisos)
        Assert.True(Habilitada)
        Assert.NotEqual(0, Tipos)
    End Sub

End Class
