Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Sección General (segunda sesión): las pantallas abiertas como las abre su entrada del menú
''' (Aplicaciones.EjecutaAplicación con su clave), detrás de la licencia, sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1): conexión, empresa, sucursal 01 y usuario ADMIN.
''' </summary>
Public Class GeneralesSeccionTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        With VariablesGlobales.EstructuraGlobal
            .Licencia = New Licencia.DatosLicencia With {.EsDemostrativo = True}
            .MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
            .CadenaDeSeguridad = "zenritor"
            .SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
            .UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
            .EmpresaDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro
            .EmpresaDeTrabajo.FillRecord()
        End With
    End Sub

    Private Shared Function Valor(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    Private Shared Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Function Campo(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Do
            Dim F = Tipo.GetField("_" & Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If F IsNot Nothing Then Return F.GetValue(Pantalla)
            Tipo = Tipo.BaseType
        Loop Until Tipo Is Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Abre la entrada del menú (modal): cuando aparece la pantalla de tipo T, un temporizador del mismo
    ''' hilo se detiene y hace lo que haría el usuario; si la pantalla sigue abierta después, se cierra
    ''' (los avisos que queden se cierran también). Devuelve lo que devolvió la pantalla (DialogResult).
    ''' </summary>
    Private Shared Function Abrir(Of T As Form)(Clave As String, Usuario As Action(Of T), Optional Acción As ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum = 0) As DialogResult
        Dim Resultado As DialogResult = DialogResult.None
        Dim Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(F) F.Visible)
                                       If Pantalla Is Nothing Then Return
                                       Reloj.Stop()
                                       AddHandler Pantalla.FormClosed, Sub() Resultado = Pantalla.DialogResult
                                       Try
                                           Usuario(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       End Try
                                       If Not Pantalla.IsDisposed AndAlso Pantalla.Visible Then
                                           For Each Aviso In Application.OpenForms.Cast(Of Form).Where(Function(F) F.Modal AndAlso F IsNot Pantalla).ToList()
                                               Aviso.Close()
                                           Next
                                           Pantalla.DialogResult = DialogResult.Abort
                                       End If
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación(Clave, CatálogoDatabaseAction:=Acción)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return Resultado
    End Function

    ''' <summary>
    ''' Impuestos (GENIMP): la pantalla muestra las diez tasas de genimp, pasa a edición (la entrada del
    ''' menú la abre en Update) y la tasa cambiada se graba; la pantalla se cierra con Sí.
    ''' </summary>
    <Fact>
    Public Sub UnaTasaDeImpuestoSeMuestraEditaYGraba()
        Dim Antes = CDec(Valor("SELECT gimp_fac FROM genimp WHERE gimp_cod=3"))
        Try
            Dim Mostrada As Double = -1
            Dim Resultado = Abrir(Of ZenriTor.JALRINIX.Formularios.Generales.Impuestos)("GENIMP",
                Sub(Pantalla)
                    Dim Tasa2 As DevComponents.Editors.DoubleInput = Campo(Pantalla, "ctrImpuesto2")
                    Dim Tasa4 As DevComponents.Editors.DoubleInput = Campo(Pantalla, "ctrImpuesto4")
                    Esperar(Function() Tasa4.Enabled)
                    Mostrada = Tasa2.Value
                    Tasa4.Value = 0.03
                    Application.DoEvents()
                    Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
                    Assert.True(Guardar.Enabled)
                    Guardar.PerformClick()
                    Esperar(Function() Not Pantalla.Visible)
                End Sub)
            Assert.Equal(0.16, Mostrada, 6)
            Assert.Equal(DialogResult.Yes, Resultado)
            Assert.Equal(0.03D, CDec(Valor("SELECT gimp_fac FROM genimp WHERE gimp_cod=3")))
        Finally
            Valor("UPDATE genimp SET gimp_fac=@p0 WHERE gimp_cod=3", Antes)
        End Try
    End Sub

    ''' <summary>Empresa (GENEMP): el nombre comercial cambiado en la pantalla se graba en genemp.</summary>
    <Fact>
    Public Sub LosDatosDeLaEmpresaSeGraban()
        Dim Antes = CStr(Valor("SELECT gemp_nom_com FROM genemp"))
        Dim Nuevo = "COMERCIAL " & (Date.Now.Ticks Mod 100000).ToString
        Try
            Dim Resultado = Abrir(Of ZenriTor.JALRINIX.Formularios.Generales.Empresa)("GENEMP",
                Sub(Pantalla)
                    Dim Nombre As Control = Campo(Pantalla, "ctrNombreFiscal")
                    Dim Comercial As Control = Campo(Pantalla, "ctrNombreComercial")
                    Esperar(Function() Nombre.Text.Length > 0 AndAlso Comercial.Enabled)
                    Comercial.Text = Nuevo
                    Application.DoEvents()
                    Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
                    Assert.True(Guardar.Enabled)
                    Guardar.PerformClick()
                    Esperar(Function() Not Pantalla.Visible)
                    Console.WriteLine("DBG visible=" & Pantalla.Visible & " dr=" & Pantalla.DialogResult.ToString & " db=" & CStr(Valor("SELECT gemp_nom_com FROM genemp")))
                End Sub)
            Assert.Equal(DialogResult.Yes, Resultado)
            Assert.Equal(Nuevo, CStr(Valor("SELECT gemp_nom_com FROM genemp")))
        Finally
            Valor("UPDATE genemp SET gemp_nom_com=@p0", Antes)
        End Try
    End Sub

    ''' <summary>
    ''' Tipos de cambio: ninguna entrada del menú abre la pantalla (el punto de venta la abre sin grabar,
    ''' DatabaseAcción Desconocida); abierta en Actualizar, como la graba su código, el tipo de cambio
    ''' escrito en la celda se graba en gentc.
    ''' </summary>
    <Fact>
    Public Sub UnTipoDeCambioSeGraba()
        Dim Antes = CDec(Valor("SELECT gtc_tc FROM gentc WHERE gtc_cod=2"))
        Try
            Using Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.TiposDeCambio With {
                .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Actualizar}
                Dim Resultado As DialogResult = DialogResult.None
                AddHandler Pantalla.FormClosed, Sub() Resultado = Pantalla.DialogResult
                Pantalla.Show()
                Dim Listado As DevComponents.AdvTree.AdvTree = Campo(Pantalla, "ctrListado")
                Esperar(Function() Listado.Nodes.Count = 2)
                Dim Dólar = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Single(Function(N) N.Text = "2")
                Assert.Equal("DOLARES", Dólar.Cells(1).Text)
                Dólar.Cells(2).Text = "19.75"
                CType(Campo(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
                Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            End Using
            Assert.Equal(19.75D, CDec(Valor("SELECT gtc_tc FROM gentc WHERE gtc_cod=2")))
            Assert.Equal("DOLARES", CStr(Valor("SELECT gtc_nom FROM gentc WHERE gtc_cod=2")))
        Finally
            Valor("UPDATE gentc SET gtc_tc=@p0 WHERE gtc_cod=2", Antes)
        End Try
    End Sub

    ''' <summary>
    ''' Derechos (bits N/C/R/U/D de los parámetros del usuario, ";CLAVE=|U|:;"): con Editar (U) negado en
    ''' GENIMP la pantalla muestra las tasas pero no deja editarlas ni grabar.
    ''' </summary>
    <Fact>
    Public Sub SinElDerechoDeEditarLasTasasNoSeEditan()
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Parámetros = ";GENIMP=" & Constantes.ParámetroEditar & ":;"
        Dim Editable As Boolean = True, GuardarActivo As Boolean = True, Mostrada As Double = -1
        Abrir(Of ZenriTor.JALRINIX.Formularios.Generales.Impuestos)("GENIMP",
            Sub(Pantalla)
                Dim Tasa2 As DevComponents.Editors.DoubleInput = Campo(Pantalla, "ctrImpuesto2")
                Esperar(Function() Tasa2.Value > 0)
                Mostrada = Tasa2.Value
                Editable = Tasa2.Enabled
                GuardarActivo = CType(Campo(Pantalla, "ctrGuardar"), Control).Enabled
            End Sub)
        Assert.Equal(0.16, Mostrada, 6)
        Assert.False(Editable)
        Assert.False(GuardarActivo)
    End Sub

End Class
