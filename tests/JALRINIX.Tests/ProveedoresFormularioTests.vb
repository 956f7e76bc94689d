Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports Acción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum

''' <summary>
''' Proveedores (Formularios/Compras/Proveedores) abierto como su entrada del menú (COMPRO), sobre la base
''' sembrada por sql/crear-base.sh, con el estado global que llenaría el arranque tras la licencia:
''' conexión, sucursal 01, usuario ADMIN. Cada prueba crea su propio rubro, tipo y giro.
''' </summary>
Public Class ProveedoresFormularioTests

    ''' <summary>
    ''' Ticks count 100-nanosecond steps, so Mod 10000000 keeps the sub-second part as a number from
    ''' 0 to 9999999. It is appended to the rubro (R), tipo (T), giro (G) and proveedor codes of
    ''' this instance. For example, ticks ending in 0001234 give "1234", which makes "R1234" and
    ''' "PA1234".
    ''' </summary>
    Private ReadOnly Sufijo As String = (Date.Now.Ticks Mod 10000000).ToString

    ''' <summary>
    ''' xUnit builds a new instance for each fact, so this runs before every test. It fills the
    ''' global state that the forms read, then seeds the three catalog rows that the searches in
    ''' Elegir must find.
    ''' </summary>
    Public Sub New()
        ' The application list is global and persists across instances, so it is filled only the
        ' first time.
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        ' Parámetros is empty here. UnProveedorNuevoSeGuardaConElSoloDerechoDeAgregar overwrites
        ' it on this same object, and the next constructor replaces the object with a fresh one.
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        ' Valor returns Nothing for these INSERTs and the result is ignored. A duplicate code
        ' would throw from ExecuteScalar and fail the test before it starts.
        Valor("INSERT INTO bancfgrub (bcr_cod,bcr_nom) VALUES (@p0,'RUBRO DE PRUEBA')", "R" & Sufijo)
        Valor("INSERT INTO comcfgtip (cct_cod,cct_nom) VALUES (@p0,'TIPO DE PRUEBA')", "T" & Sufijo)
        Valor("INSERT INTO comcfggir (ccg_cod,ccg_nom) VALUES (@p0,'GIRO DE PRUEBA')", "G" & Sufijo)
    End Sub

    ''' <summary>Borra los proveedores dados y el rubro, el tipo y el giro que agregó el constructor.</summary>
    Private Sub Limpiar(ParamArray Claves() As String)
        ' Proveedores go first because their rows carry the rubro, tipo and giro codes that are
        ' deleted next. Deleting a code that was never saved affects no rows.
        For Each Clave In Claves
            Valor("DELETE FROM compro WHERE cpro_cod=@p0", Clave)
        Next
        Valor("DELETE FROM bancfgrub WHERE bcr_cod=@p0", "R" & Sufijo)
        Valor("DELETE FROM comcfgtip WHERE cct_cod=@p0", "T" & Sufijo)
        Valor("DELETE FROM comcfggir WHERE ccg_cod=@p0", "G" & Sufijo)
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

    ''' <summary>
    ''' Finds a field by reflection, trying "_" &amp; Nombre first and then Nombre itself.
    ''' WithEvents controls in Visual Basic keep their value in an underscore-prefixed backing
    ''' field. GetField does not return private fields declared in base classes, so the loop climbs
    ''' BaseType until it reaches Object. The function returns Nothing if no class in the chain has
    ''' either name.
    ''' </summary>
    Private Shared Function Campo(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Do
            For Each Nombre2 In {"_" & Nombre, Nombre}
                Dim F = Tipo.GetField(Nombre2, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                If F IsNot Nothing Then Return F.GetValue(Pantalla)
            Next
            Tipo = Tipo.BaseType
        Loop Until Tipo Is Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Collects the direct Button children first, then recurses depth-first into every child
    ''' control. This finds a Yes button however deeply a dialog nests it. Only
    ''' System.Windows.Forms.Button instances, or subclasses of it, are returned.
    ''' </summary>
    Private Shared Function Botones(Contenedor As Control) As IEnumerable(Of Button)
        Return Contenedor.Controls.OfType(Of Button).Concat(Contenedor.Controls.Cast(Of Control).SelectMany(Function(C) Botones(C)))
    End Function

    ''' <summary>
    ''' COMPRO se abre modal (EjecutaAplicación no vuelve hasta cerrarla): el escenario corre desde un reloj dentro
    ''' de su ciclo de mensajes y al final la cierra sin acción pendiente.
    ''' </summary>
    Private Shared Sub Abrir(Modo As Acción, Escenario As Action(Of ZenriTor.JALRINIX.Formularios.Compras.Proveedores))
        ' An exception thrown inside the Tick handler would not reach this method through the
        ' modal loop. Falla carries it out instead, and Corrió records that the scenario really
        ' started.
        Dim Falla As Exception = Nothing, Corrió As Boolean = False
        Using Reloj As New Timer With {.Interval = 100}
            AddHandler Reloj.Tick, Sub()
                                       ' The timer is stopped first because the scenario pumps
                                       ' messages through DoEvents and Esperar, and a running
                                       ' timer would re-enter this handler.
                                       Reloj.Stop()
                                       ' Single requires exactly one open Proveedores form.
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Compras.Proveedores).Single()
                                       Try
                                           ' ctrCódigo becoming enabled is taken as the sign that
                                           ' the form finished loading and is ready for a code.
                                           Esperar(Function() CType(Campo(Pantalla, "ctrCódigo"), Control).Enabled)
                                           Corrió = True
                                           Escenario(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           ' Waiting for the worker to go idle keeps Close from
                                           ' running while background work still uses the form.
                                           ' Resetting DatabaseAcción before Close means closing
                                           ' starts no pending action.
                                           Esperar(Function() Not CType(Campo(Pantalla, "ctrBackgroundWorker"), ComponentModel.BackgroundWorker).IsBusy)
                                           Pantalla.DatabaseAcción = Acción.Ninguna
                                           Pantalla.Close()
                                       End Try
                                   End Sub
            Reloj.Start()
            ' The call does not return until the form closes. The timer's ticks are dispatched by
            ' the modal form's own message loop on this thread, which is how the scenario runs
            ' while the call is blocked.
            Aplicaciones.EjecutaAplicación("COMPRO", CatálogoDatabaseAction:=Modo)
        End Using
        ' The original exception becomes the inner exception, so the xUnit report keeps both its
        ' message and its stack.
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Assert.True(Corrió)
    End Sub

    ''' <summary>Escribe el código de una búsqueda y pulsa su botón; espera a que el trabajo de fondo la elija.</summary>
    Private Shared Sub Elegir(Pantalla As Object, Nombre As String, Código As String)
        ' Campo returns Object, and the assignment converts it implicitly to the search control's
        ' type.
        Dim Búsqueda As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, Nombre)
        Búsqueda.Text = Código
        Búsqueda.PerformButtonCustomClick()
        ' Both conditions are needed: the record is chosen from background work, and the form's
        ' updates after that work must also have finished.
        Esperar(Function() Búsqueda.RegistroSeleccionado IsNot Nothing AndAlso Not CType(Campo(Pantalla, "ctrBackgroundWorker"), ComponentModel.BackgroundWorker).IsBusy)
        ' Lets the form handle the messages posted by the selection before the next field is set.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A column name cannot be a parameter, so Columna is concatenated into the SQL text. Callers
    ''' pass only fixed column names. CStr of Nothing gives Nothing when no row matches.
    ''' </summary>
    Private Function Proveedor(Código As String, Columna As String) As String
        Return CStr(Valor("SELECT " & Columna & " FROM compro WHERE cpro_cod=@p0", Código))
    End Function

    ''' <summary>
    ''' Dos proveedores se dan de alta (sin nombre, Guardar no se enciende), uno se halla por su código y se edita,
    ''' el otro se halla y, con el Sí del aviso, se elimina; cada paso se ve en compro.
    ''' </summary>
    <Fact>
    Public Sub DosProveedoresSeCreanEditanHallanYUnoSeElimina()
        ' The PA and PB prefixes keep these codes apart from PC, PD and PE used by the other facts
        ' in this class.
        Dim Uno = "PA" & Sufijo, Dos = "PB" & Sufijo
        ' Finally runs Limpiar even when an assertion inside the scenario fails, which prevents
        ' the next run from colliding on the seeded codes.
        Try
            Abrir(Acción.Añadir, Sub(Pantalla)
            Dim Código As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "ctrCódigo")
            Dim Nombre As Control = Campo(Pantalla, "ctrNombreFiscal")
            Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
            For Each Clave In {Uno, Dos}
                ' Agregar: el código escrito está libre y la pantalla pasa a captura.
                Código.Text = Clave
                ' A free code is expected to switch the form to capture, which is observed as
                ' ctrNombreFiscal becoming enabled.
                Código.PerformButtonCustomClick()
                Esperar(Function() Nombre.Enabled)
                Assert.True(Nombre.Enabled)
                Elegir(Pantalla, "ctrRubro", "R" & Sufijo)
                Elegir(Pantalla, "ctrTipo", "T" & Sufijo)
                Elegir(Pantalla, "ctrGiro", "G" & Sufijo)
                ' Sin nombre (o sólo espacios) no se puede guardar.
                Nombre.Text = "   "
                Application.DoEvents()
                Assert.False(Guardar.Enabled)
                ' Clicking the disabled button on purpose, then counting rows, shows that no
                ' record was written by this attempt.
                Guardar.PerformClick()
                Application.DoEvents()
                ' COUNT(*) comes back as a numeric object, so it is compared through ToString with
                ' "0".
                Assert.Equal("0", Valor("SELECT COUNT(*) FROM compro WHERE cpro_cod=@p0", Clave).ToString)
                Nombre.Text = "PROVEEDOR " & Clave
                ' A 13-character RFC, above the 12-character minimum that
                ' UnRFCIncompletoNoSeGuarda exercises.
                CType(Campo(Pantalla, "ctrRFC"), Control).Text = "XAXX010101000"
                Application.DoEvents()
                Assert.True(Guardar.Enabled)
                Guardar.PerformClick()
                ' Waiting for both the saved row and a re-enabled ctrCódigo confirms the form is
                ' back to code entry before the loop adds the second proveedor.
                Esperar(Function() Valor("SELECT COUNT(*) FROM compro WHERE cpro_cod=@p0", Clave).ToString = "1" AndAlso Código.Enabled)
                Assert.Equal("PROVEEDOR " & Clave, Proveedor(Clave, "cpro_nom_fis"))
                Assert.Equal("R" & Sufijo, Proveedor(Clave, "cpro_rub"))
                Assert.Equal("G" & Sufijo, Proveedor(Clave, "cpro_gir"))
            Next

            ' Modificar: el código escrito se halla, se muestra y se edita.
            CType(Campo(Pantalla, "ctrToolItemEdit"), Object).Checked = True
            Application.DoEvents()
            Assert.Equal(Acción.Modificar, Pantalla.DatabaseAcción)
            Código.Text = Uno
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Assert.Equal("PROVEEDOR " & Uno, Nombre.Text)
            Assert.Equal("XAXX010101000", CType(Campo(Pantalla, "ctrRFC"), Control).Text)
            Nombre.Text = "PROVEEDOR EDITADO"
            Application.DoEvents()
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            Esperar(Function() Proveedor(Uno, "cpro_nom_fis") = "PROVEEDOR EDITADO")
            Assert.Equal("PROVEEDOR EDITADO", Proveedor(Uno, "cpro_nom_fis"))
            ' The tipo was not touched by the edit, so it must still hold the code chosen when the
            ' record was added.
            Assert.Equal("T" & Sufijo, Proveedor(Uno, "cpro_tip"))

            ' Eliminar: el código escrito se halla y, con el Sí del aviso, se borra.
            Esperar(Function() Código.Enabled)
            CType(Campo(Pantalla, "ctrToolItemDelete"), Object).Checked = True
            Application.DoEvents()
            Assert.Equal(Acción.Eliminar, Pantalla.DatabaseAcción)
            Dim Avisos As Integer = 0
            ' The delete asks for confirmation in a modal dialog. This second timer finds any
            ' modal form with a Yes button, presses it and counts the presses.
            Using Reloj As New Timer With {.Interval = 200}
                AddHandler Reloj.Tick, Sub()
                                           For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                               Dim Sí = Botones(Ventana).FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                               ' In a single-line If, every statement after Then
                                               ' joined by a colon is conditional, so the count and
                                               ' the click happen together or not at all.
                                               If Ventana.Modal AndAlso Sí IsNot Nothing Then Avisos += 1 : Sí.PerformClick()
                                           Next
                                       End Sub
                Reloj.Start()
                Código.Text = Dos
                Código.PerformButtonCustomClick()
                Esperar(Function() Valor("SELECT COUNT(*) FROM compro WHERE cpro_cod=@p0", Dos).ToString = "0")
                Reloj.Stop()
            End Using
            ' Exactly one confirmation is expected for one deleted proveedor.
            Assert.Equal(1, Avisos)
            Assert.Equal("0", Valor("SELECT COUNT(*) FROM compro WHERE cpro_cod=@p0", Dos).ToString)
            ' The edited proveedor must remain after the other one is deleted.
            Assert.Equal("1", Valor("SELECT COUNT(*) FROM compro WHERE cpro_cod=@p0", Uno).ToString)
                                     End Sub)
        Finally
            Limpiar(Uno, Dos)
        End Try
    End Sub

    ''' <summary>El RFC es opcional, pero escrito necesita al menos 12 caracteres: con 11 Guardar no se enciende.</summary>
    <Fact>
    Public Sub UnRFCIncompletoNoSeGuarda()
        ' The record is never saved in this test. Limpiar(Clave) then deletes nothing from compro,
        ' but it still removes the catalog rows.
        Dim Clave = "PC" & Sufijo
        Try
            Abrir(Acción.Añadir, Sub(Pantalla)
                                     Dim Código As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "ctrCódigo")
                                     Dim Nombre As Control = Campo(Pantalla, "ctrNombreFiscal"), RFC As Control = Campo(Pantalla, "ctrRFC")
                                     Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
                                     Código.Text = Clave
                                     Código.PerformButtonCustomClick()
                                     Esperar(Function() Nombre.Enabled)
                                     Elegir(Pantalla, "ctrRubro", "R" & Sufijo)
                                     Elegir(Pantalla, "ctrTipo", "T" & Sufijo)
                                     Elegir(Pantalla, "ctrGiro", "G" & Sufijo)
                                     Nombre.Text = "PROVEEDOR " & Clave
                                     ' "XAXX0101010" has 11 characters, one short of the minimum
                                     ' of 12, so Guardar must stay off.
                                     RFC.Text = "XAXX0101010"
                                     Application.DoEvents()
                                     Assert.False(Guardar.Enabled)
                                     ' "XAX010101000" has exactly 12 characters, the minimum, so
                                     ' Guardar must switch on.
                                     RFC.Text = "XAX010101000"
                                     Application.DoEvents()
                                     Assert.True(Guardar.Enabled)
                                 End Sub)
        Finally
            Limpiar(Clave)
        End Try
    End Sub

    ''' <summary>Al modificar un proveedor, su código postal 01000 se muestra con sus cinco cifras, como código postal.</summary>
    <Fact>
    Public Sub ElCódigoPostalDelProveedorSeMuestraComoCódigoPostal()
        Dim Clave = "PE" & Sufijo
        ' The proveedor is inserted directly with postal code '01000', whose leading zero would be
        ' lost if the value were shown as a number.
        Valor("INSERT INTO compro (cpro_cod,cpro_rub,cpro_nom_fis,cpro_cp,cpro_dia_cre,cpro_tip,cpro_gir) VALUES (@p0,@p1,'PROVEEDOR CP','01000',30,@p2,@p3)",
              Clave, "R" & Sufijo, "T" & Sufijo, "G" & Sufijo)
        ' The value is captured inside the scenario and asserted only after Abrir returns and the
        ' cleanup has run.
        Dim Postal As String = Nothing
        Try
            Abrir(Acción.Modificar, Sub(Pantalla)
                                        Dim Código As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "ctrCódigo")
                                        Dim Nombre As Control = Campo(Pantalla, "ctrNombreFiscal")
                                        Código.Text = Clave
                                        Código.PerformButtonCustomClick()
                                        Esperar(Function() Nombre.Enabled)
                                        Assert.Equal("PROVEEDOR CP", Nombre.Text)
                                        Postal = CType(Campo(Pantalla, "ctrCódigoPostal"), Control).Text
                                    End Sub)
        Finally
            Limpiar(Clave)
        End Try
        Assert.Equal("01000", Postal)
    End Sub

    ''' <summary>Un usuario que puede agregar proveedores pero no modificarlos puede guardar uno nuevo.</summary>
    <Fact>
    Public Sub UnProveedorNuevoSeGuardaConElSoloDerechoDeAgregar()
        Dim Clave = "PD" & Sufijo
        ' Gives ADMIN only the Constantes.ParámetroEditar right on COMPRO, written as
        ' ";COMPRO=<value>;".
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Parámetros = ";COMPRO=" & Constantes.ParámetroEditar & ";"
        Try
            Abrir(Acción.Añadir, Sub(Pantalla)
                                     Dim Código As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "ctrCódigo")
                                     Dim Nombre As Control = Campo(Pantalla, "ctrNombreFiscal")
                                     Código.Text = Clave
                                     Código.PerformButtonCustomClick()
                                     Esperar(Function() Nombre.Enabled)
                                     Elegir(Pantalla, "ctrRubro", "R" & Sufijo)
                                     Elegir(Pantalla, "ctrTipo", "T" & Sufijo)
                                     Elegir(Pantalla, "ctrGiro", "G" & Sufijo)
                                     Nombre.Text = "PROVEEDOR " & Clave
                                     Application.DoEvents()
                                     Assert.True(CType(Campo(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).Enabled)
                                 End Sub)
        Finally
            ' Nothing is saved here because Guardar is only checked, not clicked, so only the
            ' rubro, tipo and giro rows need removing.
            Limpiar()
        End Try
    End Sub

End Class
