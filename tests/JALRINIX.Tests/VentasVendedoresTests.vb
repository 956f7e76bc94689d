Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' La pantalla de vendedores (VENVEN) como la abre su entrada del menú, con el estado global que llenaría el arranque
''' tras la licencia (conexión, sucursal y usuario de trabajo) sobre la base de sql/crear-base.sh.
''' </summary>
<Collection("Vendedores")>
Public Class VentasVendedoresTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
    End Sub

    ''' <summary>
    ''' F2 (Agregar): el botón del código vacío da el código que sigue al último; sin nombre (o sólo espacios) no se puede
    ''' aceptar; con nombre, Aceptar graba el vendedor.
    ''' </summary>
    <Fact>
    Public Sub AlAgregarUnVendedorLaPantallaDaElCódigoYPideElNombreParaAceptar()
        Ejecutar("REPLACE INTO venven (vven_cod, vven_nom) VALUES ('T7VZ000041', 'VENDEDOR T7 ULTIMO')")
        Try
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Ventas.Vendedores)("VENVEN",
                Sub(Pantalla)
                    ' Por su lugar en la pantalla: el código, el nombre y el botón Aceptar.
                    Dim Código = Control(Pantalla, "ctrNombreSearchTextBox"), Nombre = Control(Pantalla, "ctrNotasTextBox")
                    Dim Aceptar = Control(Pantalla, "ctrAceptarControlesTextBoxX")
                    Dim Agregar As DevComponents.DotNetBar.ButtonItem = Campo(Pantalla, "ctrToolItemNew")
                    Esperar(Function() Agregar.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                    Agregar.PerformClick()
                    Esperar(Function() Código.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                    Assert.False(Nombre.Enabled)
                    Código.PerformButtonCustomClick()
                    Esperar(Function() Nombre.Enabled)
                    Assert.False(Código.Enabled)
                    ' La pantalla propone el código que sigue al último guardado (T7VZ000041, puesto por la prueba).
                    Assert.Equal("T7VZ000042", Código.Text)
                    Nombre.Text = "   "
                    Assert.False(Aceptar.Enabled)
                    Nombre.Text = "VENDEDOR T7"
                    Assert.True(Aceptar.Enabled)
                    Aceptar.PerformClick()
                    Esperar(Function() Ejecutar("SELECT vven_nom FROM venven WHERE vven_cod='T7VZ000042'") IsNot Nothing)
                End Sub)
            Assert.Equal("VENDEDOR T7", Ejecutar("SELECT vven_nom FROM venven WHERE vven_cod='T7VZ000042'"))
        Finally
            Ejecutar("DELETE FROM venven WHERE vven_cod IN ('T7VZ000041', 'T7VZ000042')")
        End Try
    End Sub

End Class
