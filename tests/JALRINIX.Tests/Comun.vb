Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Lo que comparten las clases de pruebas: la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1), sus consultas
''' con valores como parámetros (@p0, @p1…), la espera que atiende las pantallas y la búsqueda de sus controles.
''' </summary>
Friend Module Comun

    ''' <summary>La base sembrada; JALRINIX_CONEXION cambia la cadena.</summary>
    Friend ReadOnly Cadena As String = If(Environment.GetEnvironmentVariable("JALRINIX_CONEXION"),
                                          "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None")

    ''' <summary>Ejecuta la sentencia y devuelve el primer dato de su resultado.</summary>
    Friend Function Ejecutar(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    Friend Function Valor(Sql As String, ParamArray Parámetros() As Object) As Object
        Return Ejecutar(Sql, Parámetros)
    End Function

    ''' <summary>Atiende las pantallas (y su trabajo de fondo) hasta que se cumpla la condición o pasen 10 s.</summary>
    Friend Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Friend Function Control(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.Controls.Find(Nombre, True).Single()
    End Function

    ''' <summary>El control por el nombre de su campo en el código (el Name lo fijan a veces textos ocultos).</summary>
    Friend Function Campo(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Do
            Dim F = Tipo.GetField("_" & Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If F IsNot Nothing Then Return F.GetValue(Pantalla)
            Tipo = Tipo.BaseType
        Loop Until Tipo Is Nothing
        Return Nothing
    End Function

End Module

''' <summary>Abre una clave como su entrada del menú y corre Pasos sobre su pantalla, como lo haría el usuario.</summary>
Friend Module Menú

    ''' <summary>
    ''' La ventana principal, dueña de las pantallas que abre el menú, con su menú de aplicaciones lleno como lo deja el paso 1
    ''' del arranque (Principal.Inicio) tras registrar las aplicaciones.
    ''' </summary>
    Friend Function Principal() As ZenriTor.JALRINIX.Formularios.Principal
        Dim Proyecto = GetType(ZenriTor.JALRINIX.Módulos.Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject")
        Dim Formas = Proyecto.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Dim Ventana = CType(Formas.GetType().GetProperty("Principal").GetValue(Formas), ZenriTor.JALRINIX.Formularios.Principal)
        If ZenriTor.JALRINIX.Módulos.VariablesGlobales.Aplicaciones.Count > 0 AndAlso Ventana.ctrMenúParámetros.Items.Count = 0 Then
            GetType(ZenriTor.JALRINIX.Formularios.Principal).GetMethod("LlenaMenúAplicaciones", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ventana, Nothing)
        End If
        Return Ventana
    End Function

    ''' <summary>
    ''' Abre la clave con EjecutaAplicación en la acción que da su entrada (o pulsa Opción, la del menú de la ventana principal) y
    ''' corre Pasos sobre la primera pantalla de tipo T que se muestre; los avisos modales de otro tipo se cierran (Sí si lo tienen)
    ''' y su texto se guarda en Avisos. Al acabar la pantalla se cierra.
    ''' </summary>
    Friend Sub EnLaPantalla(Of T As Form)(Clave As String, Pasos As Action(Of T), Optional Avisos As List(Of String) = Nothing,
                                          Optional Opción As DevComponents.DotNetBar.ButtonItem = Nothing)
        Dim Falla As Exception = Nothing, Hecho = False, Límite = Date.Now.AddSeconds(30)
        Using Reloj As New Timer With {.Interval = 250}, Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              If TypeOf Ventana IsNot T AndAlso Ventana.Modal AndAlso Ventana.Visible Then
                                                  If Avisos IsNot Nothing Then Avisos.Add(Textos(Ventana))
                                                  Dim Sí = Botones(Ventana).FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                                  If Sí IsNot Nothing Then Sí.PerformClick() Else Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            AddHandler Reloj.Tick, Sub()
                                       If Hecho Then Return
                                       Dim Pantalla = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(V) V.Visible)
                                       If Pantalla Is Nothing Then
                                           If Date.Now > Límite Then Hecho = True : Falla = New TimeoutException(GetType(T).Name & " no se mostró")
                                           Return
                                       End If
                                       Hecho = True
                                       Try
                                           Pasos(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           Pantalla.Dispose()
                                       End Try
                                   End Sub
            Cerrador.Start()
            Reloj.Start()
            If Opción IsNot Nothing Then Opción.PerformClick() Else ZenriTor.JALRINIX.Módulos.Aplicaciones.EjecutaAplicación(Clave, "", Principal())
            Esperar(Function() Hecho)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
    End Sub

    Friend Function Textos(Contenedor As Control) As String
        Return Contenedor.Text & " " & String.Join(" ", Contenedor.Controls.Cast(Of Control).Select(Function(C) Textos(C)))
    End Function

    Friend Function Botones(Contenedor As Control) As IEnumerable(Of Button)
        Return Contenedor.Controls.OfType(Of Button).Concat(Contenedor.Controls.Cast(Of Control).SelectMany(Function(C) Botones(C)))
    End Function

    ''' <summary>Lo que hace una tecla pulsada en el control activo de la pantalla: KeyDown y, si la tecla da un carácter, KeyPress.</summary>
    Friend Sub Tecla(Pantalla As Form, Control As Control, Tecla As Keys)
        Pantalla.ActiveControl = Control
        Dim Evento As New KeyEventArgs(Tecla)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Control, {Evento})
        If Pantalla.KeyPreview AndAlso Not Evento.Handled Then GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Pantalla, {Evento})
        If Tecla = Keys.Enter Then GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Pantalla, {New KeyPressEventArgs(ChrW(13))})
    End Sub

End Module
