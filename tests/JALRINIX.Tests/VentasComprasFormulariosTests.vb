Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Pantallas de configuración de Ventas y Compras, por su propio código, sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que llenaría el arranque tras la
''' licencia (conexión, sucursal y usuario de trabajo).
''' </summary>
Public Class VentasComprasFormulariosTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Ejecutar("DELETE FROM comcfggir WHERE ccg_cod LIKE 'T7G%'")
    End Sub

    ' Como al teclear: el texto cambia marcado como modificado por el usuario.
    Private Shared Sub Escribir(Caja As Object, Texto As String)
        Caja.Modificado = True
        Caja.SelectAll()
        Caja.SelectedText = Texto
        Caja.Modificado = True
    End Sub

    <Fact>
    Public Sub LaPantallaDeGirosDeProveedorProponeElCódigoYGuardaElGiro()
        Ejecutar("INSERT INTO comcfggir (ccg_cod, ccg_nom) VALUES ('T7G01', 'GIRO T7 UNO')")
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Compras.Configuración.Giros With {
            .ClaveAutorizada = "COMCFGGIR", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar}
        Try
            Pantalla.Show()
            Dim Código = Control(Pantalla, "ctrCódigo"), Nombre = Control(Pantalla, "ctrNombre")
            Esperar(Function() Código.Enabled)
            Código.Text = ""
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Assert.Equal("T7G02", Código.Text)
            ' Sin nombre no se puede guardar.
            Escribir(Nombre, "   ")
            Assert.False(Control(Pantalla, "ctrGuardar").Enabled)
            Escribir(Nombre, "GIRO T7 DOS")
            Assert.True(Control(Pantalla, "ctrGuardar").Enabled)
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() "GIRO T7 DOS".Equals(Ejecutar("SELECT ccg_nom FROM comcfggir WHERE ccg_cod='T7G02'")))
            Assert.Equal("GIRO T7 DOS", Ejecutar("SELECT ccg_nom FROM comcfggir WHERE ccg_cod='T7G02'"))
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LaPantallaDelNombreDelClienteRechazaElNombreVacíoYArmaElNombre()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Ventas.ClientesNombre With {.ClaveAutorizada = "VENCLI"}
        Try
            Pantalla.Show()
            Dim Guardar = Control(Pantalla, "ctrGuardar")
            ' Persona física: sin nombre ni apellido paterno no se puede guardar.
            Assert.Equal(0, Control(Pantalla, "ctrTipoCliente").SelectedIndex)
            Escribir(Control(Pantalla, "ctrNombre"), "   ")
            Assert.False(Guardar.Enabled)
            Escribir(Control(Pantalla, "ctrNombre"), "JUAN")
            Assert.False(Guardar.Enabled)
            Escribir(Control(Pantalla, "ctrAP"), "PEREZ")
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            Assert.Equal("PEREZ JUAN", Pantalla.Nombre)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

End Class
