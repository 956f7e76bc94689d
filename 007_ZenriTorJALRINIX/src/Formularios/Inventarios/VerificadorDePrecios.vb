Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Impuestos
Imports ZenriTor.JALRINIX.Módulos
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Clases

Namespace Formularios.Inventarios
Public Class VerificadorDePrecios 
    Inherits Core.Forms.Templates.CatalogForm

    Private WithEvents objImpuestos As Colección
    Private objEstiloCódigoAlterno As Object = Nothing

    Public Property Referencias As ZenriTor.JALRINIX.Módulos.Aplicaciones.Referencias = Nothing

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        '
        ' Inicializamos el color de fondo del formulario de
        ' acuerdo al estilo actual
        '
        InicializaControles()

        '
        ' Evita la comprobación de varios subprocesos
        '
        Control.CheckForIllegalCrossThreadCalls = False

        '
        ' Botón de la búsqueda avanzada
        '
        ctrArtículo.ButtonCustom.Image = Imágenes.Resize(My.Resources.Zoom, 12, 12)


        '
        ' Cargamos el estilo especial para el control de CódigoAlterno
        '
        objEstiloCódigoAlterno = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrArtículo), ModificacionesEstiloAtributos.EstiloFuente)

        '
        ' Aplicamos una modificación al elemento para los iconos transparentes de color específico
        '
        If Not objEstiloCódigoAlterno Is Nothing Then
            ' Recolors the search icon only when the style defines a font color. Otherwise the
            ' resized default image is kept.
            Me.ctrArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrArtículo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objEstiloCódigoAlterno, Color), True)
        End If

    End Sub


    Private Sub Formulario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '
        ' Inicializamos la clase para controlar los elementos
        ' base de los formularios herederos
        '
        Cursor = Cursors.WaitCursor

        '
        ' Obtenemos los parámetros especiales
        '
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        '
        ' Verificamos las acciones permitidas para cada operación
        '
        CanAddNew = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar))
        ' A parameter present in the user's action list turns the matching operation off, hence
        ' the Not.
        CanEdit = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar))
        CanDelete = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar))

        '
        ' Controles que deben bloqueares mientras se ejecuta una tarea con el
        ' BackgroundWorker. SpecialBackgroundWorker bloquea automáticamente el control de menú
        '
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        '
        ' Iniciamos el estado del formulario
        '
        FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
        ' Starts in Ninguna with the article box disabled until the taxes have loaded.
        Me.SetControlState()

        '
        ' Presentamos el catálogo ahora que se validaron los permisos
        '
        Show()
        Refresh()

    End Sub

    Private Sub Formulario_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        '
        ' Cargamos la información
        '
        BloquearControles(True)

        ' The screen stays locked until RunWorkerCompleted unlocks it, both on success and on
        ' failure.
        ChangeProgresoControl(True, True)
        '
        ' Mostrando un mensaje que le indica al usuario
        ' que espere mientras se cargan las listas
        '
        ChangeNotificación(Constantes.MensajeCargandoInformación)

        Refresh()

        '
        ' Construimos los argumentos que necesita el BackgroundWorker
        ' para saber cual rutina ejecutar
        '
        Dim objArgumentos As New BackgroundWorker.Argumentos With _
            {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}


        '
        ' Verificamos que el BackgroundWorker esté libre
        '
        If Not ctrBackgroundWorker.IsBusy Then

            '
            ' Iniciamos la operación en un subproceso aparte. Cuando el
            ' proceso haya finalizado el método Complete del proceso
            ' tendrá que liberar la pantalla nuevamente
            '

            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

        End If

    End Sub

    Private Sub Formulario_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '
        ' Atrapamos el enter para simular la tecla tab
        '
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Enter is always marked handled. Focus moves to the next control only from the
            ' article box.
            e.Handled = True
            If Me.ActiveControl Is ctrArtículo Then
                Me.ProcessTabKey(True)
            End If
        End If
    End Sub

    Private Sub Formulario_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        '
        ' Atrapa las teclas que funcionarán como atajos
        '
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                If Me.ActiveControl Is ctrArtículo Then
                    ' F6 triggers the search button only while the article box is active.
                    ctrArtículo.PerformButtonCustomClick()
                End If

        End Select
    End Sub

    Private Sub Formulario_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is refused while the worker runs, because its completion handler still updates
        ' the controls and may call Close.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Return
        End If

        '
        ' Verificamos los controles para saber si el usuario puede salir de éste formulario
        '
        If FormularioAcción <> Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna AndAlso (Not Me.ActiveControl Is ctrArtículo OrElse ctrArtículo.Text.Trim <> Constantes.Vacío) Then
            ' Leaving is allowed while the form is still in Ninguna (the taxes never loaded) or
            ' while the article box has focus and is empty. Any other
            ' close attempt resets the screen to Visualizar, clears the entry and cancels, so the
            ' first Salir clears and the second one closes.
            FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Visualizar
            SetControlState()
            ctrArtículo.Focus()
            e.Cancel = True
        End If

    End Sub

    Private Sub SetControlState()

        '
        ' Este evento de control de estado sólo funciona para el bloqueo/desbloqueo
        ' de los controles cuando ha cambiado la libertad de acción. 
        '
        Select Case FormularioAcción

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
                LockControls(False, True, False, False, False, False, False)
              

                '
                ' Estado para el componente Artículo
                '
                ctrArtículo.Enabled = False
                ctrNombre.Enabled = False


                '
                ' Valor inicial para los controles
                '
                ctrArtículo.Text = Constantes.Vacío
                ctrArtículo.RegistroSeleccionado = Nothing
                ctrNombre.Text = Constantes.Vacío
                ctrPrecioNeto.Text = FormatNumber(0)


                '
                ' No está modificado
                '
                Modificado = False

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Visualizar
                LockControls(False, True, False, False, False, False, False)
             

                '
                ' Estado para el componente Artículo
                '
                ctrArtículo.Enabled = True
                ctrNombre.Enabled = False


                '
                ' Valor inicial para los controles
                '
                ctrArtículo.Text = Constantes.Vacío
                ctrArtículo.RegistroSeleccionado = Nothing
                ctrNombre.Text = Constantes.Vacío
                ctrPrecioNeto.Text = FormatNumber(0)


        End Select

    End Sub

    Private Sub Formulario_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    '
    ' Cuando la acción actual genere un evento diferente
    ' del estándar 
    '
    Private Sub TracingChange(ByVal message As String) Handles Me.ToolBarItemActionChange

    End Sub

    '
    ' Cuando al iniciar alguna rutina, es necesario bloquear los
    ' controles del formulario o desbloquearlos
    '
    Private Sub LockControls(Optional ByVal locked As Boolean = True, Optional ByVal toolbar As Boolean = True, Optional ByVal statusbar As Boolean = True, Optional ByVal informationbar As Boolean = True, Optional ByVal title As Boolean = True, Optional ByVal workArea As Boolean = True, Optional ByVal workAreaClearText As Boolean = True)

    End Sub

    Private Sub EsperandoSelección(sender As Object) Handles ctrArtículo.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    Private Sub RegistroChanged(sender As Object, registro As Object) Handles ctrArtículo.RegistroChanged

        '
        ' Inicia el proceso de confirmación de existencia del artículo
        '
        If sender Is ctrArtículo Then
            If Not ctrArtículo.RegistroSeleccionado Is Nothing Then
                If ctrArtículo.RegistroSeleccionado.Código <> Constantes.Vacío Then
                    Dim objRecordSource As Database.Módulos.Inventarios.Artículos.Registro = ctrArtículo.RegistroSeleccionado
                    ' The code is written to the box before the name and price because the
                    ' TextChanged handler clears both labels. Reversing these lines would blank
                    ' the result just shown.
                    ctrArtículo.Text = objRecordSource.Código
                    ctrNombre.Text = objRecordSource.Nombre + " ( " + objRecordSource.UnidadDeVenta + " )"
                    Dim Precio As Decimal = objRecordSource.Precio
                    ' Price with tax = Precio × (1 + Factor / 100), e.g. 100.00 at a Factor of 16
                    ' gives 116.00. ImpuestoDeVenta is treated as a 1-based position into
                    ' objImpuestos, so it must lie between 1 and the number of tax rows.
                    ' objImpuestos must already have been loaded by the CargandoInformación
                    ' operation.
                    Precio = Precio * (1 + (objImpuestos(objRecordSource.ImpuestoDeVenta - 1).Factor / 100))
                    ctrPrecioNeto.Text = FormatNumber(Precio)
                    ctrArtículo.SelectAll()
                    ctrArtículo.Focus()
                    ChangeNotificación(Constantes.Vacío)
                    objRecordSource = Nothing
                End If
            End If
        End If
        ' sender is late-bound, so Cancel is resolved at run time and every sender reaching this
        ' handler must expose it. Cancel is set even when no record was applied.
        sender.Cancel = True
    End Sub

    Private Sub IniciarBúsqueda(sender As Object) Handles ctrArtículo.IniciarBúsqueda
        If sender Is ctrArtículo Then
            ctrArtículo.PerformButtonCustomClick()
        End If
    End Sub

    Private Sub ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrArtículo.ButtonCustomClick

        '
        ' Búsqueda de registros
        ' 
        If Not sender.Cancel Then

            ' An empty box opens the search dialog directly. Any text is looked up in the worker
            ' instead.
            If ctrArtículo.Text.Trim.Length = 0 Then
                '
                ' Buscamos los registros
                '
                Dim objResultado As Object = BuscarRegistro(Me, AplicacionesEnum.INVART, ModificadoresSqlEnum.Igual, "Código", 0, Constantes.Vacío, False)
                '
                ' Verificamos el resulado
                '
                If Not objResultado Is Nothing Then
                    ctrArtículo.RegistroSeleccionado = objResultado
                    ' Called explicitly so the name and price are filled from the record picked in
                    ' the dialog.
                    Me.RegistroChanged(ctrArtículo, objResultado)
                    Exit Sub
                End If

            Else

                '
                ' Bloqueamos los controles de la pantalla ya que se
                ' activará el BackgroundWorker y cargamos el registro
                ' de manera directa
                '
                BloquearControles(True)

                '
                ' Bloqueando el control de progreso
                '
                ChangeProgresoControl(True, True)

                '
                ' Mostrando un mensaje que le indica al usuario
                ' que espere mientras se cargan las listas
                '
                ChangeNotificación(Constantes.MensajeBuscandoInformación)

                Refresh()


                '
                ' Construimos los argumentos que necesita el BackgroundWorker
                ' para saber cual rutina ejecutar
                '
                Dim objArgumentos As BackgroundWorker.Argumentos = Nothing

                '
                ' Si seleccionó el control de artículo entonces enviamos un argumento
                '
                If sender Is ctrArtículo Then
                    objArgumentos = New BackgroundWorker.Argumentos With _
                        {.Operación = BackgroundWorker.OperacionesEnum.GetArtículo}
                End If


                ' Arguments stay Nothing when the sender is not the article box, and then no work
                ' is started.
                If Not objArgumentos Is Nothing Then

                    '
                    ' Verificamos que el BackgroundWorker esté libre
                    '
                    If Not ctrBackgroundWorker.IsBusy Then
                        '
                        ' Iniciamos la operación en un subproceso aparte. Cuando el
                        ' proceso haya finalizado el método Complete del proceso
                        ' tendrá que liberar la pantalla nuevamente
                        '
                        ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If

                End If

            End If

        End If
    End Sub

    Private Sub Controles_GotFocus(sender As Object, e As System.EventArgs) Handles ctrArtículo.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse _
 TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then

            ' Shows typed length against MaxLength, e.g. 5 characters in a box of 20 gives "5" &
            ' Constantes.Diagonal & "20".
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.Diagonal & FormatNumber(sender.MaxLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If

        End If
    End Sub

    Private Sub Controles_LostFocus(sender As Object, e As EventArgs) Handles ctrArtículo.LostFocus

        '
        ' Quitamos cualquier formato usado en la en las cajas de texto
        '
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If

    End Sub

    Private Sub Controles_TextChanged(sender As Object, e As EventArgs) Handles ctrArtículo.TextChanged
        ctrNombre.Text = Constantes.Vacío
        ' Any edit of the code clears the name and price, so a price is never shown next to a
        ' different code.
        ctrPrecioNeto.Text = FormatNumber(0)
    End Sub

    Private Sub ItemClick(sender As Object, e As EventArgs) Handles ctrCancelar.Click
        '
        ' Cerramos la ventana
        '
        If Not sender.Cancel Then
            If sender Is ctrCancelar Then
                ' Setting DialogResult on the form starts the close, which then passes through
                ' FormClosing.
                DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If
    End Sub

    '
    ' Manda al BackgroundWorker para que realice la obtención
    ' de los datos de manera asíncrona
    '
    Private Sub DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        '
        ' Obtenemos los argumentos del proceso
        '
        Dim objArgumentos As BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case objArgumentos.Operación

                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                    '
                    ' Cargamos la tabla de impuestos
                    '
                    objImpuestos = New Colección()
                    ' The tax rows are loaded without a filter. Their order fixes the positions
                    ' that ImpuestoDeVenta indexes at the price calculation.
                    objImpuestos.FillRecords(Nothing)


                Case BackgroundWorker.OperacionesEnum.GetArtículo

                    ' Defaults to 1 and is replaced by Referencias.Objeto only when that value is
                    ' numeric. It is passed as the second argument to FillRecords.
                    Dim intIndex As Integer = 1


                    If Not Me.Referencias Is Nothing Then

                        '
                        ' Verificamos que haya enviado una aplicación para abrir
                        '
                        If IsNumeric(Me.Referencias.Objeto) Then
                            ' Referencias is optional. When it is Nothing the default index is
                            ' kept.
                            intIndex = Me.Referencias.Objeto
                        End If
                    End If

                    objArgumentos.Resultado = New Database.Módulos.Inventarios.Artículos.Colección()
                    ' A row matches when the typed text equals the article code (iart_cod, as the
                    ' data class names it; the schema keeps no alternate code). The text is passed
                    ' through MySqlHelper.EscapeString before it goes inside the quoted literal.
                    objArgumentos.Resultado.FillRecords(New Core.Database.Parámetros With {.Where = "iart_cod='" & MySqlHelper.EscapeString(ctrArtículo.Text) & "'", .OrderBy = "iart_cod ASC"}, intIndex)
            End Select

            '
            ' Devolvemos el resultado de la operación
            '
            objArgumentos.OperaciónCorrecta = True
            ' The result is returned on both the success and the failure path. RunWorkerCompleted
            ' reads only e.Result, so every exception has to be caught here and stored in the
            ' arguments.
            e.Result = objArgumentos

        Catch ex As Exception

            '
            ' Ocurrió un error en tiempo de ejecución, se lo guardamos
            ' al proceso padre para procesar el error
            '
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos

        End Try

    End Sub

    '
    ' Completar el proceso de obtención de datos
    '
    Private Sub RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        '
        ' Obtenemos los argumentos de respuesta del proceso
        '
        Dim objArgumentos As BackgroundWorker.Argumentos = e.Result

        '
        ' Verificamos cuál es la operación que necesita ser
        ' completada por el evento cuando el hilo termine de
        ' realizar su trabajo
        '
        If objArgumentos.OperaciónCorrecta Then

            ' The screen is unlocked before the per-operation handling, so the paths below that
            ' set focus act on enabled controls.
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            '
            ' Verificamos cuál es la operación que necesita
            ' complementar su proceso
            '
            Select Case objArgumentos.Operación

                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                    '
                    ' Iniciamos el estado del formulario
                    '
                    FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
                    ' Ninguna clears the values and resets Modificado. Visualizar then enables the
                    ' article box. Both states are applied so the form ends up cleared and ready
                    ' for input.
                    SetControlState()

                    FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Visualizar
                    SetControlState()

                    Modificado = False

                    ctrArtículo.Focus()
                    ChangeNotificación(Constantes.Vacío)
                    Cursor = Cursors.Default
                    Exit Sub

                Case BackgroundWorker.OperacionesEnum.GetArtículo

                    If ctrArtículo.Text.Length > 0 Then

                        '
                        ' Verificamos el registro de la lista
                        '
                        If Not objArgumentos.Resultado Is Nothing AndAlso objArgumentos.Resultado.Count = 1 AndAlso objArgumentos.Resultado(0).Código = ctrArtículo.Text Then
                            '
                            ' Este es el artículo seleccionado
                            '
                            ctrArtículo.RegistroSeleccionado = objArgumentos.Resultado(0)
                            ' Applies the single exact match in the same way as a record picked
                            ' from the search dialog.
                            RegistroChanged(ctrArtículo, objArgumentos.Resultado(0))
                        Else

                            '
                            ' Iniciamos la búsqueda preliminar de los registros
                            ' de acuerdo al criterio "Empieza por" y validamos el
                            ' resultado de la búsqueda
                            '
                            ctrArtículo.BuscarRegistros(objArgumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})

                        End If

                    Else

                        '
                        ' No ha escrito ningun valor en la caja de texto de código alterno,
                        ' mostramos los registros encontrados de acuerdo al filtro aplicado
                        '
                        If Not objArgumentos.Resultado Is Nothing Then
                            ' With no typed text, every row returned is offered in the list.
                            ctrArtículo.BuscarRegistros(objArgumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                        End If

                    End If

            End Select

        Else

            '
            ' Hubo errores en tiempo de ejecución. Le mostramos el primero al
            ' usuario en un cuadro de diálogo
            '
            If objArgumentos.HasExcepción Then

                '
                ' Verificamos el tipo de excepción
                '
                If TypeOf objArgumentos.Excepción Is MySqlException Then

                    '
                    ' Esta excepción es de MySql, verificamos el
                    ' error e intentamos presentar un mensaje amigable al usuario
                    '
                    ChangeNotificación(Constantes.Vacío)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else

                    '
                    ' En caso de desconocer completamente el error, se le presenta 
                    ' el mensaje por default
                    '
                    ChangeNotificación(Constantes.Vacío)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

                End If
            End If
        End If

        ' A successful load leaves this method early through Exit Sub, so this point is reached
        ' for CargandoInformación only when loading the taxes failed. The screen then closes,
        ' because no price can be computed without the tax table.
        If objArgumentos.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then
            DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna
            Close()
        End If

    End Sub 

End Class
End Namespace
