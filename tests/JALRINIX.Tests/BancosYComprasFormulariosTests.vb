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

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
    End Sub

    ' Los controles por su nombre en el código (Name lo fijan a veces textos ocultos).
    Private Shared Function Control(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    ' Los textos de un aviso (los de sus controles).
    Private Shared Function Textos(Control As Control) As String
        Return String.Join(" ", {Control.Text}.Concat(Control.Controls.Cast(Of Control).Select(Function(c) Textos(c))).Where(Function(t) t <> ""))
    End Function

    ' Acreedores (BANACR): los campos por su nombre en las piezas (campos de la clase).
    Private Shared Function CampoAcreedores(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Do Until Tipo.GetField(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public) IsNot Nothing
            Tipo = Tipo.BaseType
        Loop
        Return Tipo.GetField(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    ' Abre BANACR como su entrada del menú (modal), en la acción dada, y con el código listo para teclear corre Pasos;
    ' cada aviso modal se acepta (Sí) o se cierra. Devuelve cuántos avisos se aceptaron con Sí.
    Private Shared Function ConAcreedores(Acción As CatalogForm.DatabaseAcciónEnum, Pasos As Action(Of Form)) As Integer
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Dim Síes As Integer = 0
        Dim Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 300}, Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              If Ventana.Modal AndAlso TypeOf Ventana IsNot ZenriTor.JALRINIX.Formularios.Bancos.Acreedores Then
                                                  Dim Sí = BotonesDe(Ventana).FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                                  If Sí IsNot Nothing Then Síes += 1 : Sí.PerformClick() Else Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            AddHandler Reloj.Tick, Sub()
                                       ' Hasta que la pantalla esté abierta (su construcción puede tardar más que un tic).
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Bancos.Acreedores).SingleOrDefault()
                                       If Pantalla Is Nothing OrElse Not Pantalla.Visible Then Exit Sub
                                       Reloj.Stop()
                                       Try
                                           Esperar(Function() CType(CampoAcreedores(Pantalla, "_ctrCódigo"), Control).Enabled)
                                           Pasos(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           ' Sin acción de base de datos (y sin trabajo de fondo en curso) la pantalla se cierra sin volver a la búsqueda.
                                           Esperar(Function() Not CType(CampoAcreedores(Pantalla, "_ctrBackgroundWorker"), ComponentModel.BackgroundWorker).IsBusy)
                                           Pantalla.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ninguna
                                           Pantalla.Close()
                                       End Try
                                   End Sub
            Cerrador.Start()
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("BANACR", CatálogoDatabaseAction:=Acción)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return Síes
    End Function

    ' Teclea un código en el cuadro (código o rubro) y pulsa su botón.
    Private Shared Sub BuscarEnAcreedores(Pantalla As Form, Cuadro As String, Texto As String)
        Dim Caja As ZenriTor.Core.Forms.Controles.SearchTextBoxX = CampoAcreedores(Pantalla, Cuadro)
        Caja.Text = Texto
        Caja.PerformButtonCustomClick()
    End Sub

    ' Código tecleado y rubro T7A elegidos: espera a que el nombre se pueda editar.
    Private Shared Sub CódigoYRubro(Pantalla As Form, Código As String)
        Dim CajaNombre As Control = CampoAcreedores(Pantalla, "_ctrNombre")
        BuscarEnAcreedores(Pantalla, "_ctrCódigo", Código)
        Esperar(Function() CajaNombre.Enabled)
        BuscarEnAcreedores(Pantalla, "_ctrRubro", "T7A")
        Esperar(Function() CType(CampoAcreedores(Pantalla, "_ctrRubro"), ZenriTor.Core.Forms.Controles.SearchTextBoxX).RegistroSeleccionado IsNot Nothing)
    End Sub

    ' Captura un acreedor nuevo (código tecleado, rubro T7A, nombre, calle) y lo guarda.
    Private Shared Sub CapturarAcreedor(Pantalla As Form, Código As String, Nombre As String)
        CódigoYRubro(Pantalla, Código)
        CType(CampoAcreedores(Pantalla, "_ctrNombre"), Control).Text = Nombre
        CType(CampoAcreedores(Pantalla, "_ctrCalle"), Control).Text = "CALLE 1"
        Dim Guardar As DevComponents.DotNetBar.ButtonX = CampoAcreedores(Pantalla, "_ctrGuardar")
        Assert.True(Guardar.Enabled)
        Guardar.PerformClick()
        Esperar(Function() CLng(Ejecutar("SELECT COUNT(*) FROM banacr WHERE bacr_cod=@p0", Código)) = 1)
        Esperar(Function() CType(CampoAcreedores(Pantalla, "_ctrCódigo"), Control).Enabled)
    End Sub

    ''' <summary>
    ''' Acreedores (BANACR) desde su entrada del menú: dos acreedores se crean en Agregar, uno se halla por su código
    ''' en Modificar y se renombra, y el otro se halla en Eliminar y, aceptado el aviso (Sí), se borra.
    ''' </summary>
    <Fact>
    Public Sub DosAcreedoresSeCreanSeEditanYUnoSeElimina()
        Dim Clave = (Date.Now.Ticks Mod 100000000).ToString("00000000")
        Dim Uno = "A" & Clave, Dos = "B" & Clave
        Ejecutar("REPLACE INTO bancfgrub (bcr_cod,bcr_nom) VALUES ('T7A','RUBRO T7A')")
        Try
            ConAcreedores(CatalogForm.DatabaseAcciónEnum.Añadir,
                          Sub(Pantalla)
                              CapturarAcreedor(Pantalla, Uno, "ACREEDOR UNO")
                              CapturarAcreedor(Pantalla, Dos, "ACREEDOR DOS")
                              ' Modificar: el código tecleado se halla, sus datos se muestran y el nombre cambiado se guarda.
                              CType(CampoAcreedores(Pantalla, "_ctrToolItemEdit"), DevComponents.DotNetBar.ButtonItem).Checked = True
                              Application.DoEvents()
                              Dim Nombre As Control = CampoAcreedores(Pantalla, "_ctrNombre")
                              BuscarEnAcreedores(Pantalla, "_ctrCódigo", Uno)
                              Esperar(Function() Nombre.Enabled)
                              Assert.Equal("ACREEDOR UNO", Nombre.Text)
                              Assert.Equal("T7A", CType(CampoAcreedores(Pantalla, "_ctrRubro"), Control).Text)
                              Nombre.Text = "ACREEDOR UNO EDITADO"
                              CType(CampoAcreedores(Pantalla, "_ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                              Esperar(Function() CStr(Ejecutar("SELECT bacr_nom FROM banacr WHERE bacr_cod=@p0", Uno)) = "ACREEDOR UNO EDITADO")
                          End Sub)
            Assert.Equal("T7A", Ejecutar("SELECT bacr_rub FROM banacr WHERE bacr_cod=@p0", Uno))
            Assert.Equal("CALLE 1", Ejecutar("SELECT bacr_cal FROM banacr WHERE bacr_cod=@p0", Dos))
            Assert.Equal("ACREEDOR UNO EDITADO", Ejecutar("SELECT bacr_nom FROM banacr WHERE bacr_cod=@p0", Uno))
            ' Eliminar: el segundo se halla y, con el Sí del aviso, se borra; el primero queda.
            Dim Síes = ConAcreedores(CatalogForm.DatabaseAcciónEnum.Eliminar,
                                     Sub(Pantalla)
                                         BuscarEnAcreedores(Pantalla, "_ctrCódigo", Dos)
                                         Esperar(Function() CLng(Ejecutar("SELECT COUNT(*) FROM banacr WHERE bacr_cod=@p0", Dos)) = 0)
                                         Esperar(Function() Not CType(CampoAcreedores(Pantalla, "_ctrBackgroundWorker"), ComponentModel.BackgroundWorker).IsBusy)
                                     End Sub)
            Assert.Equal(1, Síes)
            Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM banacr WHERE bacr_cod=@p0", Dos)))
            Assert.Equal(1L, CLng(Ejecutar("SELECT COUNT(*) FROM banacr WHERE bacr_cod=@p0", Uno)))
        Finally
            Ejecutar("DELETE FROM banacr WHERE bacr_cod IN (@p0,@p1)", Uno, Dos)
        End Try
    End Sub

    ''' <summary>Acreedores (BANACR): con el nombre en blanco Guardar queda apagado (no se puede guardar).</summary>
    <Fact>
    Public Sub UnAcreedorSinNombreNoSeGuarda()
        Dim Código = "C" & (Date.Now.Ticks Mod 100000000).ToString("00000000")
        Ejecutar("REPLACE INTO bancfgrub (bcr_cod,bcr_nom) VALUES ('T7A','RUBRO T7A')")
        Dim Habilitado As Boolean = True
        ConAcreedores(CatalogForm.DatabaseAcciónEnum.Añadir,
                      Sub(Pantalla)
                          CódigoYRubro(Pantalla, Código)
                          CType(CampoAcreedores(Pantalla, "_ctrNombre"), Control).Text = "   "
                          Dim Guardar As DevComponents.DotNetBar.ButtonX = CampoAcreedores(Pantalla, "_ctrGuardar")
                          Habilitado = Guardar.Enabled
                      End Sub)
        Assert.False(Habilitado)
        Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM banacr WHERE bacr_cod=@p0", Código)))
    End Sub

    ''' <summary>
    ''' Acreedores (BANACR): al modificar un acreedor de la colonia CENTRO se escribe un código postal de varias colonias
    ''' (23040) y la lista de colonias se cierra sin elegir: la colonia anterior no se queda con el código postal nuevo,
    ''' que vuelve a 0.
    ''' </summary>
    <Fact>
    Public Sub SinElegirColoniaDelNuevoCódigoPostalElAcreedorNoGuardaLaAnterior()
        Dim Código = "D" & (Date.Now.Ticks Mod 100000000).ToString("00000000")
        ' ZenriTor.Core busca los códigos postales en el sustituto de stubs/servers.sh (127.0.0.1:8084), que pide un usuario.
        VariablesGlobales.EstructuraGlobal.CódigoPostal.Usuario = "jalrinix"
        CType(GetType(ZenriTor.Core.Funciones.CódigosPostales).Assembly.GetType("ZenriTor.Core.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)("CodigosPostalesService") = "http://127.0.0.1:8084/"
        Ejecutar("REPLACE INTO bancfgrub (bcr_cod,bcr_nom) VALUES ('T7A','RUBRO T7A')")
        Ejecutar("INSERT INTO banacr (bacr_cod,bacr_rub,bacr_nom,bacr_col,bacr_cp,bacr_ciu) VALUES (@p0,'T7A','ACREEDOR COLONIA','CENTRO','23000','LA PAZ')", Código)
        Dim Colonia As String = Nothing, Postal As Integer = -1
        Try
            ConAcreedores(CatalogForm.DatabaseAcciónEnum.Modificar,
                          Sub(Pantalla)
                              Dim Nombre As Control = CampoAcreedores(Pantalla, "_ctrNombre")
                              Dim CódigoPostal As ZenriTor.Core.Forms.Controles.CódigoPostalControl = CampoAcreedores(Pantalla, "ctrNumericCódigoPostal")
                              BuscarEnAcreedores(Pantalla, "_ctrCódigo", Código)
                              Esperar(Function() Nombre.Enabled)
                              Assert.Equal("CENTRO", CType(CampoAcreedores(Pantalla, "ctrTextBoxColonia"), Control).Text)
                              CódigoPostal.Value = 23040
                              CódigoPostal.IniciaValidación()
                              Esperar(Function() Nombre.Enabled)
                              Colonia = CType(CampoAcreedores(Pantalla, "ctrTextBoxColonia"), Control).Text
                              Postal = CódigoPostal.Value
                          End Sub)
        Finally
            Ejecutar("DELETE FROM banacr WHERE bacr_cod=@p0", Código)
        End Try
        Assert.Equal("", Colonia)
        Assert.Equal(0, Postal)
    End Sub

    ''' <summary>En Cuentas (BANCTA): Agregar, la clave dada y el banco 012; devuelve el nombre, ya encendido.</summary>
    Private Shared Function AgregarCuentaDelBanco012(Pantalla As Form, Código As String) As Control
        Dim Agregar As DevComponents.DotNetBar.ButtonItem = CampoAcreedores(Pantalla, "_ctrToolItemNew")
        Dim Cuadro As ZenriTor.Core.Forms.Controles.SearchTextBoxX = CampoAcreedores(Pantalla, "_ctrMoneda")
        Dim Banco As ZenriTor.Core.Forms.Controles.SearchTextBoxX = CampoAcreedores(Pantalla, "_ctrNumeroCliente")
        Dim Nombre As Control = CampoAcreedores(Pantalla, "_ctrEstadoText")
        Esperar(Function() Agregar.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
        Agregar.PerformClick()
        Esperar(Function() Cuadro.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
        Cuadro.Text = Código
        Cuadro.PerformButtonCustomClick()
        Esperar(Function() Nombre.Enabled)
        Banco.Text = "012"
        Banco.PerformButtonCustomClick()
        Esperar(Function() Banco.RegistroSeleccionado IsNot Nothing)
        Return Nombre
    End Function

    ''' <summary>
    ''' Cuentas (BANCTA) como la abre su entrada del menú: F2 (Agregar), el código tecleado está libre, el banco se halla por
    ''' su clave, con nombre y calle Guardar se enciende y graba la cuenta en bancta (con la sucursal de trabajo).
    ''' </summary>
    <Fact>
    Public Sub UnaCuentaSeCreaEnSuPantalla()
        Dim Código = "K" & (Date.Now.Ticks Mod 100000000).ToString("00000000")
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Dim GuardarApagadoSinNombre As Boolean = False
        Try
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Bancos.Cuentas)("BANCTA",
                Sub(Pantalla)
                    Dim Nombre = AgregarCuentaDelBanco012(Pantalla, Código)
                    Dim Guardar As DevComponents.DotNetBar.ButtonX = CampoAcreedores(Pantalla, "_ctrBotónCancelar")
                    GuardarApagadoSinNombre = Not Guardar.Enabled
                    Nombre.Text = "CUENTA DE PRUEBA"
                    CType(CampoAcreedores(Pantalla, "_ctrMunicipioDelegacion"), Control).Text = "CALLE 2"
                    Assert.True(Guardar.Enabled)
                    Guardar.PerformClick()
                    Esperar(Function() CLng(Ejecutar("SELECT COUNT(*) FROM bancta WHERE bcta_cod=@p0", Código)) = 1)
                    Esperar(Function() Not CType(CampoAcreedores(Pantalla, "_ctrBackgroundWorker"), ComponentModel.BackgroundWorker).IsBusy)
                End Sub)
            Assert.True(GuardarApagadoSinNombre)
            Assert.Equal("CUENTA DE PRUEBA", Ejecutar("SELECT bcta_nom FROM bancta WHERE bcta_cod=@p0", Código))
            Assert.Equal("012", Ejecutar("SELECT bcta_ban FROM bancta WHERE bcta_cod=@p0", Código))
            Assert.Equal("01", Ejecutar("SELECT bcta_suc FROM bancta WHERE bcta_cod=@p0", Código))
            Assert.Equal("CALLE 2", Ejecutar("SELECT bcta_cal FROM bancta WHERE bcta_cod=@p0", Código))
        Finally
            Ejecutar("DELETE FROM bancta WHERE bcta_cod=@p0", Código)
        End Try
    End Sub

    ''' <summary>
    ''' Cuentas (BANCTA): si otra estación graba la misma clave mientras se captura, Guardar falla con el aviso del error y
    ''' la pantalla sigue abierta en Agregar con lo capturado.
    ''' </summary>
    <Fact>
    Public Sub UnaCuentaQueNoSeGuardaSigueEnSuPantalla()
        Dim Código = "K" & (Date.Now.Ticks Mod 100000000).ToString("00000000")
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Dim Avisos As New List(Of String)
        Try
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Bancos.Cuentas)("BANCTA",
                Sub(Pantalla)
                    Dim Nombre = AgregarCuentaDelBanco012(Pantalla, Código)
                    Nombre.Text = "CUENTA DE PRUEBA"
                    CType(CampoAcreedores(Pantalla, "_ctrMunicipioDelegacion"), Control).Text = "CALLE 2"
                    Ejecutar("INSERT INTO bancta (bcta_cod,bcta_suc,bcta_ban,bcta_nom) VALUES (@p0,'01','012','OTRA ESTACIÓN')", Código)
                    CType(CampoAcreedores(Pantalla, "_ctrBotónCancelar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                    Esperar(Function() Avisos.Count > 0 AndAlso Not CType(CampoAcreedores(Pantalla, "_ctrBackgroundWorker"), ComponentModel.BackgroundWorker).IsBusy)
                    Application.DoEvents()
                    Assert.Equal(1, Avisos.Count)
                    Assert.Equal(CatalogForm.DatabaseAcciónEnum.Añadir, Pantalla.DatabaseAcción)
                    Assert.Equal(DialogResult.None, Pantalla.DialogResult)
                    Assert.Equal("CUENTA DE PRUEBA", Nombre.Text)
                End Sub, Avisos)
        Finally
            Ejecutar("DELETE FROM bancta WHERE bcta_cod=@p0", Código)
        End Try
    End Sub

    Private Shared Function BotonesDe(Contenedor As Control) As IEnumerable(Of Button)
        Return Contenedor.Controls.OfType(Of Button).Concat(Contenedor.Controls.Cast(Of Control).SelectMany(Function(C) BotonesDe(C)))
    End Function

    ''' <summary>
    ''' COMDOC desde su entrada del menú (modal): tras la carga se captura el encabezado (tipo COMPRA, folio,
    ''' proveedor, fecha y totales) y Guardar de la barra lo graba por el trabajo de fondo: comdoc con subtotal,
    ''' impuesto, total y saldo (= total). Los avisos modales de la carga se cierran; la pantalla se cierra (no se desecha:
    ''' desecharla dentro de su bucle modal dejaba a Mono recreando su menú sin fin) y vuelve por EjecutaAplicación.
    ''' </summary>
    <Fact>
    Public Sub LosDocumentosDeComprasGuardanElEncabezadoConSusTotales()
        ' Sin folios de compras tipo 1, el documento se graba con el folio tecleado (y deja el siguiente en folios).
        Ejecutar("DELETE FROM comdoc WHERE cdoc_pro='T7CD'")
        Ejecutar("DELETE FROM compro WHERE cpro_cod='T7CD'")
        Ejecutar("DELETE FROM folios WHERE fol_mod='COMPRAS' AND fol_mov=1 AND fol_sig LIKE 'T7CD%'")
        Dim Proveedor As New ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro With {.Código = "T7CD", .NombreFiscal = "PROVEEDOR T7CD", .RFC = "XAXX010101000", .DíasDeCrédito = 30}
        Assert.Equal(1, Proveedor.AddRecord())
        Dim Tipos As New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Movimientos.Colección
        Tipos.FillRecords()
        Dim Compra = Tipos.Single(Function(t) t.Código = 1)
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Dim Proyecto = GetType(Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject")
        Dim Formas = Proyecto.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Dim Principal = CType(Formas.GetType().GetProperty("Principal").GetValue(Formas), Form)
        Dim Falla As Exception = Nothing
        Dim Avisos As New List(Of String)
        Dim Listo As Boolean = False
        Using Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              Dim Pantalla = TryCast(Ventana, ZenriTor.JALRINIX.Formularios.Compras.Documentos)
                                              If Pantalla IsNot Nothing AndAlso Not Listo AndAlso Pantalla.Visible AndAlso Not Control(Pantalla, "ctrBackgroundWorker").IsBusy Then
                                                  Listo = True
                                                  Cerrador.Stop()
                                                  Try
                                                      Dim Tipo = Control(Pantalla, "ctrComboTipo")
                                                      Tipo.Items.Add(Compra)
                                                      Tipo.SelectedItem = Compra
                                                      Control(Pantalla, "ctrTextFolio").Text = "T7CD1"
                                                      Control(Pantalla, "ctrTextProveedoresNo").RegistroSeleccionado = Proveedor
                                                      Control(Pantalla, "ctrDateFecha").Value = New Date(2026, 12, 1)
                                                      Control(Pantalla, "ctrNumberSubtotal").Value = 100.0
                                                      Control(Pantalla, "ctrNumberImpuesto").Value = 16.0
                                                      Control(Pantalla, "ctrNumberTotal").Value = 116.0
                                                      Dim Guardar = Control(Pantalla, "ctrToolItemSave")
                                                      Guardar.Enabled = True
                                                      Guardar.RaiseClick()
                                                      Esperar(Function() Not Control(Pantalla, "ctrBackgroundWorker").IsBusy)
                                                  Catch ex As Exception
                                                      Falla = ex
                                                  End Try
                                                  Pantalla.Close()
                                                  Cerrador.Start()
                                              ElseIf Pantalla IsNot Nothing AndAlso Listo AndAlso Not Control(Pantalla, "ctrBackgroundWorker").IsBusy Then
                                                  ' Cerrar (no desechar) hasta que la pantalla lo acepte: cada cierre retrocede un paso.
                                                  Pantalla.Close()
                                              ElseIf Pantalla Is Nothing AndAlso Ventana.Modal Then
                                                  Avisos.Add(Textos(Ventana))
                                                  Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            Cerrador.Start()
            Aplicaciones.EjecutaAplicación("COMDOC", "", Principal, CatalogForm.DatabaseAcciónEnum.Agregar)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message & " | avisos: " & String.Join(" / ", Avisos), Falla)
        Assert.True(Listo, "avisos: " & String.Join(" / ", Avisos))
        Assert.Equal("T7CD", Ejecutar("SELECT cdoc_pro FROM comdoc WHERE cdoc_suc='01' AND cdoc_tip=1 AND cdoc_fol='T7CD1'"))
        Assert.Equal(116D, CDec(Ejecutar("SELECT cdoc_tot FROM comdoc WHERE cdoc_fol='T7CD1'")))
        Assert.Equal(16D, CDec(Ejecutar("SELECT cdoc_imp FROM comdoc WHERE cdoc_fol='T7CD1'")))
        Assert.Equal(100D, CDec(Ejecutar("SELECT cdoc_sub FROM comdoc WHERE cdoc_fol='T7CD1'")))
        Assert.Equal(116D, CDec(Ejecutar("SELECT cdoc_sal FROM comdoc WHERE cdoc_fol='T7CD1'")))
        Ejecutar("DELETE FROM folios WHERE fol_mod='COMPRAS' AND fol_mov=1 AND fol_sig LIKE 'T7CD%'")
    End Sub

    ''' <summary>
    ''' COMDOC desde su entrada del menú con los parámetros que piden los archivos del SAT: Guardar una factura (tipo 4)
    ''' abre SolicitarDocumentosSAT; soltar el XML carga también el PDF del mismo nombre que está a su lado y enciende
    ''' Aceptar. Cancelar deja la factura sin guardar.
    ''' </summary>
    <Fact>
    Public Sub ElXMLDeUnaFacturaDeCompraTraeElPDFDeSuMismoNombre()
        Dim Antes = Ejecutar("SELECT ccp_sol_doc FROM comcfgpar")
        Ejecutar("UPDATE comcfgpar SET ccp_sol_doc=1")
        Ejecutar("DELETE FROM compro WHERE cpro_cod='T7SD'")
        Dim Carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "T7SD-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Carpeta)
        IO.File.WriteAllText(IO.Path.Combine(Carpeta, "FACTURA T7SD.xml"), "<cfdi:Comprobante " & New String(" "c, 200) & "/>")
        IO.File.WriteAllText(IO.Path.Combine(Carpeta, "FACTURA T7SD.pdf"), "%PDF-1.4 " & New String("x"c, 200))
        Dim Proveedor As New ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro With {.Código = "T7SD", .NombreFiscal = "PROVEEDOR T7SD", .RFC = "XAXX010101000", .DíasDeCrédito = 30}
        Assert.Equal(1, Proveedor.AddRecord())
        Dim Tipos As New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Movimientos.Colección
        Tipos.FillRecords()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Dim Falla As Exception = Nothing, Guardado = False, PDF As String = Nothing, Aceptar As Boolean = False
        Using Reloj As New Timer With {.Interval = 250}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           Dim Pantalla = TryCast(Ventana, ZenriTor.JALRINIX.Formularios.Compras.Documentos)
                                           Dim Diálogo = TryCast(Ventana, ZenriTor.JALRINIX.Formularios.Especiales.SolicitarDocumentosSAT)
                                           Try
                                               If Diálogo IsNot Nothing AndAlso Diálogo.Visible AndAlso PDF Is Nothing Then
                                                   ' Lo que hace soltar el archivo en el recuadro del XML.
                                                   Control(Diálogo, "ctrXMLDragDropControl").CargarArchivo(IO.Path.Combine(Carpeta, "FACTURA T7SD.xml"))
                                                   PDF = Control(Diálogo, "ctrPDFDragDropControl").InformaciónArchivo.Archivo
                                                   Aceptar = Control(Diálogo, "ctrAceptar").Enabled
                                                   Control(Diálogo, "ctrCancelar").PerformClick()
                                               ElseIf Pantalla IsNot Nothing AndAlso Pantalla.Visible AndAlso Not Control(Pantalla, "ctrBackgroundWorker").IsBusy Then
                                                   If Guardado Then Pantalla.Close() : Continue For
                                                   Guardado = True
                                                   Dim Factura = Tipos.Single(Function(t) t.Código = 4)
                                                   Control(Pantalla, "ctrComboTipo").Items.Add(Factura)
                                                   Control(Pantalla, "ctrComboTipo").SelectedItem = Factura
                                                   Control(Pantalla, "ctrTextFolio").Text = "T7SD1"
                                                   Control(Pantalla, "ctrTextProveedoresNo").RegistroSeleccionado = Proveedor
                                                   Control(Pantalla, "ctrNumberTotal").Value = 116.0
                                                   Control(Pantalla, "ctrToolItemSave").Enabled = True
                                                   ' Después del Tick: el diálogo es modal y Mono no repite un Tick que no ha terminado.
                                                   Pantalla.BeginInvoke(Sub() Control(Pantalla, "ctrToolItemSave").RaiseClick())
                                               ElseIf Pantalla Is Nothing AndAlso Diálogo Is Nothing AndAlso Ventana.Modal Then
                                                   Ventana.Close()
                                               End If
                                           Catch ex As Exception
                                               If Falla Is Nothing Then Falla = ex
                                               If Diálogo IsNot Nothing Then Diálogo.DialogResult = DialogResult.Cancel
                                           End Try
                                       Next
                                   End Sub
            Reloj.Start()
            Try
                Aplicaciones.EjecutaAplicación("COMDOC", "", Menú.Principal(), ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar)
            Finally
                Ejecutar("UPDATE comcfgpar SET ccp_sol_doc=@p0", Antes)
                IO.Directory.Delete(Carpeta, True)
            End Try
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Assert.Equal(IO.Path.Combine(Carpeta, "FACTURA T7SD.pdf"), PDF)
        Assert.True(Aceptar)
        Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM comdoc WHERE cdoc_pro='T7SD'")))
    End Sub

End Class
