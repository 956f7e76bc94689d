Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Forms.Templates

''' <summary>
''' Pantallas de Bancos y Compras (hoy la de movimientos de bancos, BANMOV), abiertas como lo haría EjecutaAplicación
''' (el nombre de Aplicaciones.vb y su clave), sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1),
''' con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class BancosYComprasFormulariosTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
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

    ' Atiende la pantalla (y su trabajo de fondo) hasta que se cumpla la condición o pasen 10 s.
    Private Shared Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Los controles por su nombre en el código (Name lo fijan a veces textos ocultos).
    Private Shared Function Control(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    ' Enter sobre un control, como llega a la pantalla (KeyPreview) cuando el control tiene el foco.
    Private Shared Sub Enter(Pantalla As Form, Control As Control)
        Pantalla.ActiveControl = Control
        Pantalla.GetType().GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Pantalla, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ' Graba por la pantalla de movimientos (BANMOV) un movimiento del tipo dado sobre la cuenta T7M.
    Private Shared Sub GrabarMovimiento(Tipo As Integer, Importe As Double, Concepto As String, Optional Rubro As String = Nothing)
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Bancos.Movimientos With {.ClaveAutorizada = "BANMOV", .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Agregando}
        Try
            Pantalla.Show()
            Dim Tipos As ComboBox = Control(Pantalla, "ctrTipo")
            Esperar(Function() Tipos.Enabled)
            Tipos.SelectedItem = Tipos.Items.Cast(Of Object).Single(Function(t) t.Código = Tipo)
            Enter(Pantalla, Tipos)
            ' Folio nuevo del tipo (primer botón del folio), luego la cuenta tecleada.
            Control(Pantalla, "ctrFolio").PerformButtonCustomClick()
            Dim Cuenta = Control(Pantalla, "ctrCuenta")
            Esperar(Function() Cuenta.Enabled)
            Cuenta.Text = "T7M"
            Cuenta.PerformButtonCustomClick()
            Dim Concepto_ = Control(Pantalla, "ctrConcepto")
            Esperar(Function() Concepto_.Enabled)
            Assert.Equal("CUENTA T7M", Control(Pantalla, "ctrNombreCuenta").Text)
            If Rubro IsNot Nothing Then
                Dim CajaRubro = Control(Pantalla, "ctrRubro")
                CajaRubro.Text = Rubro
                CajaRubro.PerformButtonCustomClick()
                Esperar(Function() CajaRubro.RegistroSeleccionado IsNot Nothing)
            End If
            Control(Pantalla, "ctrImporte").Value = Importe
            Dim Guardar = Control(Pantalla, "ctrGuardar")
            ' Sin concepto no se puede grabar.
            Assert.False(Guardar.Enabled)
            Concepto_.Text = Concepto
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            Esperar(Function() CLng(Ejecutar("SELECT COUNT(*) FROM bandoc WHERE bdoc_cta='T7M' AND bdoc_con=@p0", Concepto)) = 1)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LaPantallaDeMovimientosGrabaUnDepósitoYUnChequeYMueveElSaldo()
        Ejecutar("DELETE FROM bandoc WHERE bdoc_cta='T7M'")
        Ejecutar("REPLACE INTO bancta (bcta_cod,bcta_suc,bcta_ban,bcta_nom,bcta_fol,bcta_sal) VALUES ('T7M','01','072','CUENTA T7M','000100',1000)")
        Ejecutar("REPLACE INTO bancfgrub (bcr_cod,bcr_nom) VALUES ('T7M','RUBRO T7M')")
        Try
            GrabarMovimiento(1, 250, "DEPOSITO T7M")
            GrabarMovimiento(2, 100, "CHEQUE T7M", "T7M")
            Assert.Equal(1150D, CDec(Ejecutar("SELECT bcta_sal FROM bancta WHERE bcta_cod='T7M'")))
            Assert.Equal("T7M", Ejecutar("SELECT bdoc_rub FROM bandoc WHERE bdoc_cta='T7M' AND bdoc_tip=2"))
        Finally
            Ejecutar("DELETE FROM bandoc WHERE bdoc_cta='T7M'")
            Ejecutar("DELETE FROM bancta WHERE bcta_cod='T7M'")
        End Try
    End Sub

End Class
