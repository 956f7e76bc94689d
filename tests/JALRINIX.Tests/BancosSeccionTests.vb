Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos
Imports ZenriTor.Core.Forms.Templates

''' <summary>
''' Sección Bancos: el filtro auxiliar de bancos (Filtros/Bancos/Auxiliar) abierto como lo abre el
''' reporte (EjecutaAplicación REPFILTRO con el módulo de bancos y el tipo Auxiliar), sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class BancosSeccionTests

    Private ReadOnly Cuenta As String = "X" & (Date.Now.Ticks Mod 100000000).ToString("00000000")

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Ejecutar("DELETE FROM bandoc WHERE bdoc_cta LIKE 'X%' AND bdoc_con LIKE 'T33 %'")
        Ejecutar("DELETE FROM bancta WHERE bcta_cod LIKE 'X%' AND bcta_nom='CUENTA T33'")
        Ejecutar("DELETE FROM bancfgrub WHERE bcr_cod LIKE 'R%' AND bcr_nom='RUBRO T33'")
        Ejecutar("INSERT INTO bancta (bcta_cod,bcta_suc,bcta_ban,bcta_nom,bcta_fol,bcta_sal) VALUES (@p0,'01','072','CUENTA T33','D-1',0)", Cuenta)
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

    Private Shared Function Tabla(Sql As String, ParamArray Parámetros() As Object) As DataTable
        Dim Resultado As New DataTable
        Using Adaptador As New MySqlDataAdapter(Sql, Cadena)
            For i = 0 To Parámetros.Length - 1
                Adaptador.SelectCommand.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Adaptador.Fill(Resultado)
        End Using
        Return Resultado
    End Function

    Private Shared Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Function Control(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    ' Graba por la clase de datos un documento de bancos (1 depósito, 2 cheque) de la cuenta, con su fecha.
    Private Function Documento(Tipo As Integer, Folio As String, Importe As Decimal, Fecha As Date) As Documentos.Registro
        Dim Tipos As New Configuración.Movimientos.Colección
        Tipos.FillRecords()
        Dim Registro As New Documentos.Registro With {.Folio = Folio, .Fecha = Fecha, .Estatus = Constantes.EstatusActivo,
                                                      .Importe = Importe, .Concepto = "T33 " & Folio}
        Registro.Tipo = Tipos.Single(Function(t) t.Código = Tipo)
        Registro.Cuenta.Código = Cuenta
        Registro.AddRecord()
        Return Registro
    End Function

    ' Abre el filtro auxiliar como lo pide el reporte de bancos (REPFILTRO, módulo Bancos, tipo Auxiliar), teclea la
    ' cuenta (la búsqueda de fondo la halla), pone el periodo y acepta. Devuelve lo que el filtro entrega.
    Private Function FiltrarAuxiliar(Desde As Date, Hasta As Date) As FiltrosReturn
        Dim Falla As Exception = Nothing
        Dim Resultado As Object = Nothing
        Using Reloj As New Timer With {.Interval = 300}
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Filtros.Bancos.Auxiliar).SingleOrDefault()
                                       If Pantalla Is Nothing OrElse Not Pantalla.Visible Then Exit Sub
                                       Reloj.Stop()
                                       Try
                                           Dim Caja As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Control(Pantalla, "ctrDelRegistro")
                                           Dim Aceptar As DevComponents.DotNetBar.ButtonX = Control(Pantalla, "ctrAceptar")
                                           Assert.False(Aceptar.Enabled)
                                           Caja.Text = Cuenta
                                           Caja.PerformButtonCustomClick()
                                           Esperar(Function() Caja.RegistroSeleccionado IsNot Nothing)
                                           Assert.Equal("CUENTA T33", Caja.RegistroSeleccionado.Nombre)
                                           Control(Pantalla, "ctrDelFecha").Value = Desde
                                           Control(Pantalla, "ctrAlFecha").Value = Hasta
                                           Assert.True(Aceptar.Enabled)
                                           Aceptar.PerformClick()
                                       Catch ex As Exception
                                           Falla = ex
                                           Pantalla.Close()
                                       End Try
                                   End Sub
            Reloj.Start()
            Resultado = Aplicaciones.EjecutaAplicación("REPFILTRO", Referencias:=New Referencias With {
                                                       .Objeto = Constantes.MóduloBancos,
                                                       .ObjetoAdicional = Enumeraciones.TipoReportesYConsultasBancosEnum.Auxiliar})
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return CType(Resultado, FiltrosReturn)
    End Function

    ' Lo que haría el reporte con lo que el filtro entrega: el saldo inicial (ConsultaInicial) y los documentos del
    ' periodo (ConsultaSql con sus Parámetros, como Reportes.IniciaReporte) con el saldo acumulado de cada renglón
    ' según el tipo de su movimiento (suma o resta al saldo).
    Private Shared Function Auxiliar(Filtro As FiltrosReturn, ByRef Inicial As Decimal) As List(Of Tuple(Of String, Decimal))
        Dim Valor = Ejecutar(Filtro.ConsultaInicial)
        Inicial = If(IsDBNull(Valor), 0D, CDec(Valor))
        Dim Tipos As New Configuración.Movimientos.Colección
        Tipos.FillRecords()
        Dim Saldo = Inicial
        Dim Renglones As New List(Of Tuple(Of String, Decimal))
        For Each Renglón As DataRow In Tabla(ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Filtro.ConsultaSql, Filtro.Parámetros)).Rows
            Dim Tipo = Tipos.Single(Function(t) t.Código = CInt(Renglón("Documento_Tipo")))
            Saldo += If(Tipo.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo, -1D, 1D) * CDec(Renglón("Documento_Importe"))
            Renglones.Add(Tuple.Create(CStr(Renglón("Documento_Folio")), Saldo))
        Next
        Return Renglones
    End Function

    ''' <summary>
    ''' El auxiliar de la cuenta: un depósito anterior al periodo es el saldo inicial; en el periodo se listan por fecha
    ''' un depósito y un cheque, y el saldo acumulado del último renglón es el saldo de la cuenta (inicial + depósito − cheque).
    ''' </summary>
    <Fact>
    Public Sub ElAuxiliarListaLosMovimientosEnOrdenConSuSaldoAcumulado()
        Dim Hoy = Date.Today
        Try
            Documento(1, "D-1", 1000D, Hoy.AddDays(-40))
            ' El cheque toma su folio del contador de la sucursal (folios): se lee del documento grabado.
            Dim Cheque = Documento(2, "C-1", 100D, Hoy.AddDays(-2)).Folio
            Documento(1, "D-2", 250D, Hoy.AddDays(-5))
            Dim Filtro = FiltrarAuxiliar(Hoy.AddDays(-10), Hoy)
            Assert.Equal(Hoy.AddDays(-10).ToString("yyyy-MM-dd"), Filtro.FechaInicial)
            Dim Inicial As Decimal
            Dim Renglones = Auxiliar(Filtro, Inicial)
            Assert.Equal(1000D, Inicial)
            Assert.Equal({"D-2", Cheque}, Renglones.Select(Function(r) r.Item1).ToArray())
            Assert.Equal({1250D, 1150D}, Renglones.Select(Function(r) r.Item2).ToArray())
            Assert.Equal(1150D, CDec(Ejecutar("SELECT bcta_sal FROM bancta WHERE bcta_cod=@p0", Cuenta)))
        Finally
            Ejecutar("DELETE FROM bandoc WHERE bdoc_cta=@p0", Cuenta)
            Ejecutar("DELETE FROM bancta WHERE bcta_cod=@p0", Cuenta)
        End Try
    End Sub

    ''' <summary>
    ''' Un cheque cancelado no entra ni en el saldo inicial ni en la lista; un movimiento del mismo día que el inicio del
    ''' periodo va en la lista, no en el saldo inicial.
    ''' </summary>
    <Fact>
    Public Sub ElAuxiliarDejaFueraLoCanceladoYElDíaInicialVaEnLaLista()
        Dim Hoy = Date.Today
        Try
            Documento(1, "D-1", 500D, Hoy.AddDays(-20))
            Documento(2, "C-1", 70D, Hoy.AddDays(-15)).CancelRecord()
            Dim Cheque = Documento(2, "C-2", 30D, Hoy.AddDays(-3).AddHours(9)).Folio
            Documento(2, "C-3", 45D, Hoy.AddDays(-1)).CancelRecord()
            Dim Filtro = FiltrarAuxiliar(Hoy.AddDays(-3), Hoy)
            Dim Inicial As Decimal
            Dim Renglones = Auxiliar(Filtro, Inicial)
            Assert.Equal(500D, Inicial)
            Assert.Equal({Cheque}, Renglones.Select(Function(r) r.Item1).ToArray())
            Assert.Equal(470D, Renglones.Last().Item2)
            Assert.Equal(470D, CDec(Ejecutar("SELECT bcta_sal FROM bancta WHERE bcta_cod=@p0", Cuenta)))
        Finally
            Ejecutar("DELETE FROM bandoc WHERE bdoc_cta=@p0", Cuenta)
            Ejecutar("DELETE FROM bancta WHERE bcta_cod=@p0", Cuenta)
        End Try
    End Sub

    ''' <summary>
    ''' Documentos de bancos (BANDOC) desde su entrada del menú (EjecutaAplicación, modal, en la acción de su entrada), como lo
    ''' haría el usuario: la lista de tipos trae DEPOSITO y CHEQUE; se elige el tipo (el depósito, que la lista abierta ya
    ''' muestra, con Enter), se teclea la cuenta y se busca, se pide el siguiente folio, se captura importe, rubro y concepto y
    ''' se guarda; la ventana vuelve a pedir el tipo. Un depósito de 250 y un cheque de 100 quedan grabados y el saldo de la
    ''' cuenta es 1000 + 250 − 100.
    ''' </summary>
    <Fact>
    Public Sub UnDepósitoYUnChequeSeGrabanEnDocumentosDeBancos()
        Dim Rubro = "R" & Cuenta.Substring(1)
        Ejecutar("UPDATE bancta SET bcta_sal=1000 WHERE bcta_cod=@p0", Cuenta)
        Ejecutar("INSERT INTO bancfgrub (bcr_cod,bcr_nom) VALUES (@p0,'RUBRO T33')", Rubro)
        If VariablesGlobales.EstructuraGlobal.Configuración Is Nothing Then VariablesGlobales.EstructuraGlobal.Configuración = New ZenriTor.JALRINIX.Database.Módulos.Comunes.Configuración.Registro
        Dim Tipos As New List(Of String)
        Dim Avisos As New List(Of String)
        Try
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Bancos.Documentos)("BANDOC",
                Sub(Pantalla)
                    Dim Tipo As ComboBox = Control(Pantalla, "ctrClavesDocumento")
                    Dim CajaCuenta As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Control(Pantalla, "Ctr_Txt_ConceptoOperación")
                    Dim Folio As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Control(Pantalla, "Ctr_Txt_Cuenta")
                    Dim CajaRubro As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Control(Pantalla, "ctrTxtBeneficiario")
                    Dim Guardar As DevComponents.DotNetBar.ButtonX = Control(Pantalla, "ctrBotónGuardar")
                    For Each Clase In {"DEPOSITO", "CHEQUE"}
                        ' Tipo (tras la carga o tras grabar el anterior).
                        Esperar(Function() Tipo.Enabled AndAlso Tipo.Items.Count > 0 AndAlso Not Control(Pantalla, "ctrBackgroundWorker").IsBusy)
                        If Tipos.Count = 0 Then Tipos.AddRange(Tipo.Items.Cast(Of Object).Select(Function(t) CStr(t.Nombre)))
                        Assert.False(CajaCuenta.Enabled)
                        If Clase = "DEPOSITO" Then
                            ' La lista se abre sola al tomar el foco; Enter toma el primer tipo, que ya muestra.
                            Assert.Equal(Clase, Tipo.Text)
                            Esperar(Function() Tipo.DroppedDown)
                            Process.Start("xdotool", "key Return").WaitForExit()
                            Esperar(Function() CajaCuenta.Enabled)
                        Else
                            Tipo.SelectedIndex = Tipo.Items.Cast(Of Object).ToList().FindIndex(Function(t) t.Nombre = Clase)
                        End If
                        Assert.True(CajaCuenta.Enabled)
                        CajaCuenta.Text = Cuenta
                        CajaCuenta.PerformButtonCustomClick()
                        ' Cuenta hallada: se pide el siguiente folio.
                        Esperar(Function() Folio.Enabled AndAlso Not Control(Pantalla, "ctrBackgroundWorker").IsBusy)
                        Assert.Equal("CUENTA T33", Control(Pantalla, "ctr_Txt_Folio").Text)
                        Folio.PerformButtonCustomClick()
                        ' Folio puesto: captura.
                        Esperar(Function() Folio.Text <> "" AndAlso CajaRubro.Enabled AndAlso Not Control(Pantalla, "ctrBackgroundWorker").IsBusy)
                        Assert.NotEqual("", Folio.Text)
                        Assert.False(Guardar.Enabled)
                        Control(Pantalla, "Ctr_Txt_Monto").Value = If(Clase = "CHEQUE", 100.0, 250.0)
                        Control(Pantalla, "Ctr_Txt_NumeroReferencia").Text = "BENEFICIARIO T33"
                        CajaRubro.Text = Rubro
                        CajaRubro.PerformButtonCustomClick()
                        ' Rubro hallado: con el concepto se puede guardar.
                        Esperar(Function() CajaRubro.RegistroSeleccionado IsNot Nothing AndAlso Not Control(Pantalla, "ctrBackgroundWorker").IsBusy)
                        Control(Pantalla, "ctr_Txt_Observaciones").Text = "T33 " & Clase
                        Assert.True(Guardar.Enabled)
                        Guardar.PerformClick()
                        Esperar(Function() CLng(Ejecutar("SELECT COUNT(*) FROM bandoc WHERE bdoc_cta=@p0 AND bdoc_con=@p1", Cuenta, "T33 " & Clase)) = 1)
                    Next
                    ' Grabado: la ventana vuelve a pedir el tipo.
                    Esperar(Function() Tipo.Enabled AndAlso Not Control(Pantalla, "ctrBackgroundWorker").IsBusy)
                    Assert.True(Tipo.Enabled)
                End Sub, Avisos)
            Assert.Empty(Avisos)
            Assert.Equal({"DEPOSITO", "CHEQUE"}, Tipos.Where(Function(t) t = "DEPOSITO" OrElse t = "CHEQUE").ToArray())
            Dim Grabados = Tabla("SELECT bdoc_tip, bdoc_imp, bdoc_con FROM bandoc WHERE bdoc_cta=@p0 ORDER BY bdoc_tip", Cuenta)
            Assert.Equal({"1|250|T33 DEPOSITO", "2|100|T33 CHEQUE"}, Grabados.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & CDec(r(1)).ToString("0") & "|" & r(2)).ToArray())
            Assert.Equal(1150D, CDec(Ejecutar("SELECT bcta_sal FROM bancta WHERE bcta_cod=@p0", Cuenta)))
        Finally
            Ejecutar("DELETE FROM bandoc WHERE bdoc_cta=@p0", Cuenta)
            Ejecutar("DELETE FROM bancta WHERE bcta_cod=@p0", Cuenta)
            Ejecutar("DELETE FROM bancfgrub WHERE bcr_cod=@p0", Rubro)
        End Try
    End Sub

    ''' <summary>
    ''' Parámetros de bancos (BANCFGPAR) desde su entrada del menú, para editar: la carga muestra la validación del saldo
    ''' guardada; con otra opción Guardar la graba en bancfgpar y cierra la ventana.
    ''' </summary>
    <Fact>
    Public Sub LosParámetrosDeBancosSeEditanEnSuPantalla()
        Dim Antes = CInt(Ejecutar("SELECT bcp_val_sal FROM bancfgpar"))
        Dim Nuevo = (Antes + 1) Mod 3
        Dim Mostrado As Integer = -1
        Dim Falla As Exception = Nothing
        Try
            Using Reloj As New Timer With {.Interval = 300}
                AddHandler Reloj.Tick, Sub()
                                           Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Bancos.Configuración.Parámetros).SingleOrDefault()
                                           If Pantalla Is Nothing OrElse Not Pantalla.Visible Then Exit Sub
                                           Dim Opción As ComboBox = Control(Pantalla, "ctrValidarSaldo")
                                           If Not Opción.Enabled Then Exit Sub
                                           Reloj.Stop()
                                           Try
                                               Mostrado = Opción.SelectedIndex
                                               Dim Guardar As DevComponents.DotNetBar.ButtonX = Control(Pantalla, "ctrGuardar")
                                               Opción.SelectedIndex = Nuevo
                                               Assert.True(Guardar.Enabled)
                                               Guardar.PerformClick()
                                           Catch ex As Exception
                                               Falla = ex
                                               Pantalla.Dispose()
                                           End Try
                                       End Sub
                Reloj.Start()
                Aplicaciones.EjecutaAplicación("BANCFGPAR", CatálogoDatabaseAction:=CatalogForm.DatabaseAcciónEnum.Editar)
            End Using
            If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
            Assert.Equal(Antes, Mostrado)
            Assert.Equal(Nuevo, CInt(Ejecutar("SELECT bcp_val_sal FROM bancfgpar")))
        Finally
            Ejecutar("UPDATE bancfgpar SET bcp_val_sal=@p0", Antes)
        End Try
    End Sub

    ''' <summary>
    ''' Tipos de movimiento de bancos (BANCFGMOV) desde su entrada del menú: la carga en segundo plano lista los tipos de
    ''' bancfgmov (DEPOSITO y CHEQUE del sembrado) en la lista de la pantalla.
    ''' </summary>
    <Fact>
    Public Sub LaPantallaDeTiposDeMovimientoListaLosTipos()
        Dim Textos As New List(Of String)
        Dim Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 300}
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Bancos.Configuración.Movimientos).SingleOrDefault()
                                       If Pantalla Is Nothing OrElse Not Pantalla.Visible OrElse Control(Pantalla, "ctrBackgroundWorker").IsBusy Then Exit Sub
                                       Dim Listado As ListView = Control(Pantalla, "ctrListado")
                                       If Listado.Items.Count = 0 Then Exit Sub
                                       Reloj.Stop()
                                       Try
                                           For Each Renglón As ListViewItem In Listado.Items
                                               Textos.Add(String.Join("|", Renglón.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text)))
                                           Next
                                       Catch ex As Exception
                                           Falla = ex
                                       End Try
                                       Pantalla.Dispose()
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("BANCFGMOV", CatálogoDatabaseAction:=CatalogForm.DatabaseAcciónEnum.Editar)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Assert.Contains(Textos, Function(t) t.Contains("DEPOSITO"))
        Assert.Contains(Textos, Function(t) t.Contains("CHEQUE"))
    End Sub

    ''' <summary>Cambiar un tipo en BANCFGMOV: cada cambio de un campo y Guardar leen propiedades de nombre oculto.</summary>
    <Fact(Skip:="Texto oculto: Control_TextChanged lee CallByName(sender, ag.hlm) y Guardar CallByName(sender, ag.hfw); el cambio de tipos se prueba por la clase de datos (BancosTests).")>
    Public Sub LaPantallaDeTiposDeMovimientoCambiaUnTipo()
    End Sub

End Class
