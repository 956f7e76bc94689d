Imports DevComponents.AdvTree
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Inventarios.Artículo
''' <summary>
''' Clase de captura y actualización para los componentes de paquetes del módulo
''' de inventarios de Punto de Venta
''' </summary>
''' <remarks>Prioridad 0: Máxima</remarks>
Public Class Paquete

#Region "Declaraciones"

    ''' <summary>
    ''' With the default empty value, no name is shown in the status bar.
    ''' </summary>
    Public NombreReferencia As String = ZenriTor.JALRINIX.Módulos.Constantes.CampoVacío
    Private objEstiloAtributo As Object = Nothing
    ''' <summary>
    ''' Registro que se actualiza o recupera
    ''' </summary>
    ''' <remarks></remarks>
    Public WithEvents objRegistro As Database.Módulos.Inventarios.Artículos.Registro
    ''' <summary>
    ''' Colección que almacena los componentes del artículo
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents objColección As Kits.Colección
    Private WithEvents objConfiguraciónInventarios As Database.Módulos.Inventarios.Configuración.Parámetros.Registro

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Inicializa el formulario y la imagen del botón de búsqueda
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
        InicializaControles()
        ' The search icon is shrunk to 12 by 12 pixels, and it is recolored with the style's
        ' SymbolColor only when the style defines one.
        ctrArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.ICONO_BUSCAR_PNG, 12, 12)
        objEstiloAtributo = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrArtículo), "SymbolColor")
        If objEstiloAtributo IsNot Nothing Then
            ctrArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrArtículo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objEstiloAtributo, Color), True)
        End If
    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Evento que se ejecuta cuando termina la carga del formulario de catálogo. 
    ''' Aquí se inicia la carga de la información a visualizar.
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub Paquete_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' A parameter present in the action list removes the right. CanAddNew is True only when
        ' ParámetroAgregar is absent, and the same rule applies to edit and delete.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        '!!!! DEFINIR LOS CONTROLES QUE DESEA ACTIVAR Y DESACTIVAR EN EL FORMULARIO !!!!!
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        If NombreReferencia <> Constantes.CampoVacío Then
            'Presenta el nombre en la barra de estados
            If NombreReferencia.Length > 20 Then
                ' Long names are cut to 20 characters plus "...". For example, a 25-character name
                ' shows its first 20 characters followed by "...".
                ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 20) & "..."
            Else
                ctrStatusBarRegistro.Text = NombreReferencia
            End If
            ctrStatusBarRegistro.Visible = True
            ctrStatusBar.RecalcLayout()
        End If

        ' This replaces the designer folder with one keyed by ClaveAutorizada, so each authorized
        ' key keeps its own grid settings.
        ctrCaptureGrid.CarpetaRegEdit = "Reglas\Inventarios\" & ClaveAutorizada

        'Inicializa las columnas del grid del componendo
        Dim objColumnas As New List(Of CaptureGrid.Columna)
        ' Column order must match the value arrays given to AddNewRow, and these Texto names are
        ' what GetColumnaValue and SetColumnaValue look up.
        objColumnas.Add(New CaptureGrid.Columna With {.Texto = "Cantidad", .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Texto_Derecha, .Formato = "#,##0"})
        objColumnas.Add(New CaptureGrid.Columna With {.Texto = "Unidad", .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Texto_Izquierda, .Formato = Constantes.CampoVacío})
        ' Duplicate detection is keyed on the item code column.
        objColumnas.Add(New CaptureGrid.Columna With {.Texto = "Código", .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Texto_Izquierda, .Formato = Constantes.CampoVacío, .ChecarDuplicados = True})
        objColumnas.Add(New CaptureGrid.Columna With {.Texto = "Nombre del artículo", .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Texto_Izquierda, .Formato = Constantes.CampoVacío})
        ctrCaptureGrid.InicializaColumnas(objColumnas)
        ctrAyuda.Visible = False
        FormularioAcción = FormularioAcciónEnum.Ninguna
        LimpiarControlesSegúnInterfaceUsuario()

        ' Forcing the form visible here lets it paint before the Shown handler locks the controls
        ' and starts loading.
        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta al mostrar el formulario
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub Paquete_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Controls stay locked until RunWorkerCompleted unlocks them.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()
        Dim objArgumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
        If Not ctrBackgroundWorker.IsBusy() Then
            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
        End If
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta al oprimir una tecla
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub Paquete_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _
        MyBase.KeyPress

        ' Enter is swallowed on every control. Only in the quantity and item fields does it move
        ' focus to the next control.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrCantidad
                    ProcessTabKey(True)
                Case ActiveControl Is ctrArtículo
                    ProcessTabKey(True)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta al oprimir una tecla
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub Paquete_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _
        MyBase.KeyDown
        Select Case e.KeyCode
            ' F6 is swallowed everywhere, and it starts the item search only when the item box has
            ' focus.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If ActiveControl Is ctrArtículo Then
                    ctrArtículo.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Realiza acciones previas al cerrado del formulario
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub Paquete_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, because RunWorkerCompleted still updates this
        ' form's controls.
        If ctrBackgroundWorker.IsBusy() = True Then
            e.Cancel = True
            Exit Sub
        End If
        ' Closing while the item box has focus does not close the form. It clears the capture
        ' fields and returns focus to the quantity field.
        If ActiveControl Is ctrArtículo Then
            FormularioAcción = FormularioAcciónEnum.Capturaondo
            LimpiarControlesSegúnInterfaceUsuario()
            ctrCantidad.Focus()
            e.Cancel = True
            Exit Sub
        Else
            If Modificado Then
                ' Only Yes lets the form close. The default button is the second one, No.
                If Mensajes.ShowNotSaveMessage(Me, "Existen cambios sin guardar. ¿Desea cerrar el formulario?", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "Aviso", True, Nothing, 0).Resultado <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        ' Column layout is saved only when the close actually goes ahead.
        ctrCaptureGrid.SaveColumnas()
    End Sub

#End Region

#Region "Eventos generados por la clase de catalogo"

    ''' <summary>
    ''' Evento que se ejecuta al cambiar la acción del componente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Paquete_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    ''' <summary>
    ''' Evento que se ejecuta al cambiar la acción sobre el formulario
    ''' </summary>
    ''' <param name="Action">Acción seleccionada</param>
    ''' <remarks></remarks>
    Private Sub Paquete_ToolBarItemActionChange(ByVal Action As String) Handles Me.ToolBarItemActionChange

    End Sub

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Desactiva o Activa opciones de la barra de herramientas, la barra de botones y habilita o deshabilita los controles de captura
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AplicarInterfaceUsuario(Optional ByVal BarraHerramientas As Boolean = True, Optional ByVal BotonesGrabar As Boolean = True,
           Optional ByVal BotonesNegocio As Boolean = True, Optional ByVal Controles As Boolean = True,
           Optional ByVal BotonesVisualizar As Boolean = True, Optional ByVal Búsqueda As Boolean = True,
           Optional ByVal BotonesImprimir As Boolean = True)

    End Sub

    ''' <summary>
    ''' Habilita, limpia o llena los controles de captura según la acción actual del formulario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LimpiarControlesSegúnInterfaceUsuario()
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Ninguna
                AplicarInterfaceUsuario(False, True, False, False, False, False, False)
                ctrCantidad.Enabled = False
                ctrArtículo.Enabled = False
                ctrCaptureGrid.Enabled = False
                ctrCantidad.Value = 1
                ctrArtículo.Text = Constantes.CampoVacío
                ctrArtículo.RegistroSeleccionado = Nothing
                ctrCaptureGrid.Nodes.Clear()
                Modificado = False
            Case FormularioAcciónEnum.Capturaondo
                AplicarInterfaceUsuario(False, True, False, False, False, False, False)
                ctrCantidad.Enabled = True
                ctrArtículo.Enabled = True
                ctrCaptureGrid.Enabled = True
                ctrCantidad.Value = 1
                ctrArtículo.Text = Constantes.CampoVacío
                ctrArtículo.RegistroSeleccionado = Nothing
            Case FormularioAcciónEnum.Todos
                If objColección IsNot Nothing Then
                    For Each objComponente As Kits.Registro In objColección
                        ctrCaptureGrid.AddNewRow({objComponente.Cantidad, objComponente.Componente.UnidadDeVenta, objComponente.Componente.Código, objComponente.Componente.Nombre})
                        objComponente = Nothing
                    Next
                    If ctrCaptureGrid.Nodes.Count > 0 Then
                        ctrCaptureGrid.SelectedNode = ctrCaptureGrid.Nodes(0)
                    End If
                End If
                Modificado = False
        End Select
    End Sub

#End Region

#Region "Controles"

    ''' <summary>
    ''' Se ejecuta cuando el componente dispara el evento esperando selección
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrArtículo_EsperandoSelección(ByVal sender As Object) Handles ctrArtículo.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Se ejecuta cuando cambia el registro encontrado
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="Registro">Opcional. Objeto con los datos del registro encontrado por la búsqueda.</param>
    ''' <remarks></remarks>
    Private Sub ctrArtículo_RegistroChanged(ByVal sender As Object, ByVal Registro As Object) _
        Handles ctrArtículo.RegistroChanged
        Dim objComponenteSeleccionado As Database.Módulos.Inventarios.Artículos.Registro

        If sender Is ctrArtículo Then
            If ctrArtículo.RegistroSeleccionado IsNot Nothing AndAlso ctrArtículo.RegistroSeleccionado.Código <> Constantes.CampoVacío Then
                objComponenteSeleccionado = CType(ctrArtículo.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro)
                ' A package cannot list itself as a component.
                If objComponenteSeleccionado.Código = objRegistro.Código Then
                    ctrArtículo.Text = Constantes.CampoVacío
                    ctrArtículo.Focus()
                    ChangeNotificación("Listo")
                    Cursor = Cursors.Default
                    Mensajes.ShowArtículoRedundante(Nothing, 0)
                    ctrArtículo.CausesValidation = True
                    Exit Sub
                End If
                ' Only items with stock control may be components of a package.
                If objComponenteSeleccionado.ControlDeExistencias = False Then
                    ctrArtículo.Text = Constantes.CampoVacío
                    ctrArtículo.Focus()
                    ChangeNotificación("Listo")
                    Cursor = Cursors.Default
                    Mensajes.ShowArtículoSinControlDeExistenciasParaPaquete(Nothing, 0)
                    ctrArtículo.CausesValidation = True
                    Exit Sub
                End If

                ' Values follow the column order: quantity, unit, code, then name.
                Dim objNuevoNodo As Node = ctrCaptureGrid.AddNewRow({ctrCantidad.Value, objComponenteSeleccionado.UnidadDeVenta, objComponenteSeleccionado.Código, objComponenteSeleccionado.Nombre})
                If Not objNuevoNodo Is Nothing Then
                    ctrCaptureGrid.SelectedNode = objNuevoNodo
                    ctrCaptureGrid.SelectedNode.EnsureVisible()
                End If
                ' After a row is added, the inputs are cleared and focus returns to the quantity
                ' field for the next item.
                FormularioAcción = FormularioAcciónEnum.Capturaondo
                LimpiarControlesSegúnInterfaceUsuario()
                ctrCantidad.Focus()
                objComponenteSeleccionado = Nothing
            Else
                ctrArtículo.Text = Constantes.CampoVacío
                ctrArtículo.Focus()
                ChangeNotificación("Listo")
                Cursor = Cursors.Default
            End If
        End If

        ' HasChanged is resolved late-bound at run time, so the sender must expose it. This line
        ' also runs when the sender is not ctrArtículo.
        sender.HasChanged = True
        Control_HasChanged(sender, EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Evento que se ejecuta al cambiar el estado de modificación
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrCaptureGrid_ContenidoChanged(ByVal sender As Object) _
        Handles ctrCaptureGrid.ContenidoChanged
        Modificado = True
        ' Once the last row is removed, the form goes back to capture mode with empty inputs.
        If ctrCaptureGrid.Nodes.Count = 0 Then
            FormularioAcción = FormularioAcciónEnum.Capturaondo
            LimpiarControlesSegúnInterfaceUsuario()
            ctrCantidad.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta cuando el controlX recibe el enfoque
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrCaptureGrid_GotFocus(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ctrCaptureGrid.GotFocus
        ctrAyuda.Visible = True
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta cuando el controlX pierde el enfoque
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrCaptureGrid_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ctrCaptureGrid.LostFocus
        ctrAyuda.Visible = False
    End Sub

    Private Sub ctrCaptureGrid_RegistroDuplicado(ByRef Nodo As Node, ByRef Redundante As Boolean) Handles ctrCaptureGrid.RegistroDuplicado
        ctrCaptureGrid.SelectedNode = Nodo
        ' A repeated code adds to the existing row instead of creating a new one. For example, 2
        ' already in the grid plus 3 entered gives 5. The node is selected first because these two
        ' calls take no node argument.
        ctrCaptureGrid.SetColumnaValue("Cantidad", CDbl(ctrCaptureGrid.GetColumnaValue("Cantidad")) + ctrCantidad.Value)
        ctrCaptureGrid.SelectedNode.EnsureVisible()
        ' This is reported back to the grid through the ByRef flag.
        Redundante = True
        Modificado = True
        FormularioAcción = FormularioAcciónEnum.Capturaondo
        LimpiarControlesSegúnInterfaceUsuario()
    End Sub

#End Region

#Region "Componentes especiales"

    ''' <summary>
    ''' Ejecuta una búsqueda sobre un artículo en especifico
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrSearch_IniciarBúsqueda(ByVal sender As Object) _
        Handles ctrArtículo.IniciarBúsqueda
        If sender Is ctrArtículo Then
            ctrArtículo.PerformButtonCustomClick()
        End If
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta al hacer click en el componente de búsqueda
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrSearch_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ctrArtículo.ButtonCustomClick
        Dim objArgumentos As BackgroundWorker.Argumentos

        ' The search path is taken only while the search button is visible. ButtonCustom is read
        ' late-bound from the sender.
        If Not sender.ButtonCustom.Visible Then Exit Sub
        ' Empty text opens the search dialog on the UI thread. Any other text is looked up in the
        ' background.
        If ctrArtículo.Text.Trim().Length = 0 Then
            Dim objEncontrado As Object = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.INVART, Core.Database.Enumeraciones.ModificadoresSqlEnum.Todos, "Búsqueda de artículos", 0, Constantes.CampoVacío, False)
            If objEncontrado IsNot Nothing Then
                ctrArtículo.RegistroSeleccionado = objEncontrado
                ctrArtículo_RegistroChanged(ctrArtículo, objEncontrado)
                Control_HasChanged(sender, EventArgs.Empty)
                Exit Sub
            End If
        Else
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Refresh()
            objArgumentos = Nothing
            If sender Is ctrArtículo Then
                objArgumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetArtículo}
            End If
            ' objArgumentos stays Nothing unless the sender is ctrArtículo, so no work is started
            ' for other senders.
            If objArgumentos IsNot Nothing AndAlso Not ctrBackgroundWorker.IsBusy() Then
                ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
            End If
        End If
    End Sub

#End Region

#Region "Acciones de base de datos y respuesta del WorkerBackground"

    ''' <summary>
    ''' Evento que se ejecuta al entrar a un componente que recibe el foco
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrSearchTextBoxController_GotFocus(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ctrCantidad.GotFocus, ctrArtículo.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ' For example, 5 characters typed in a box with MaxLength 20 shows "5 de 20".
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            If ctrStatusBarCaracteresDisponibles.Visible = False Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Evento que se ejecuta al salir de un componente que tiene el foco
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrSearchTextBoxController_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ctrArtículo.LostFocus, ctrCantidad.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible = True Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub Control_HasChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Changes raised by hidden controls do not mark the form as modified.
        If Not sender.Visible Then Exit Sub
        Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
        End If
        ChangeNotificación("Listo")
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta al hacer click sobre los botones de aceptar o cancelar
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrBotones_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ctrGuardar.Click, ctrCancelar.Click
        Dim objArgumentos As BackgroundWorker.Argumentos

        ' The F10 shortcut also reaches this handler, and a disabled button does nothing.
        If Not sender.Enabled Then Exit Sub
        If sender Is ctrGuardar Then
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeGrabandoInformación)
            Refresh()
            ' The collection is rebuilt from the grid on every save, so the grid is the only
            ' source of what gets stored.
            objColección = New Database.Módulos.Inventarios.Kits.Colección

            For Each Nodo As Node In ctrCaptureGrid.Nodes
                ' Renglón is the 1-based grid position, so the third row is saved as 3. The
                ' component carries only its Código. An empty grid produces an empty collection.
                Dim objComponente As New Kits.Registro With {.Artículo = objRegistro.Código,
                                                             .Renglón = CType(Nodo.Index + 1, Short),
                                                             .Cantidad = CType(ctrCaptureGrid.GetColumnaValue(Nodo, "Cantidad"), Double),
                                                             .Componente = New Database.Módulos.Inventarios.Artículos.Registro() With {
                                                                 .Código = ctrCaptureGrid.GetColumnaValue(Nodo, "Código")}}
                objComponente.InicializaRegistro()
                objColección.Add(objComponente)
            Next

            objArgumentos = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}
            If Not ctrBackgroundWorker.IsBusy() Then
                ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
            End If
        ElseIf sender Is ctrCancelar Then
            ' Setting DialogResult closes the modal form, and the close still goes through
            ' FormClosing and its unsaved-changes prompt.
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Realiza un proceso de carga de datos en el componente BackgroundWorker
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _
      ctrBackgroundWorker.DoWork
        Dim objArgumentos As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)

        Try
            Select Case objArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' These fields are filled on the worker thread and read later by
                    ' RunWorkerCompleted on the UI thread.
                    objConfiguraciónInventarios = New Database.Módulos.Inventarios.Configuración.Parámetros.Registro()
                    objColección = New Database.Módulos.Inventarios.Kits.Colección
                    objConfiguraciónInventarios.FillRecord(Nothing)
                    ' The package code is escaped because it is placed inside single quotes in the
                    ' WHERE text. Ordering by Renglón returns rows in the order they were saved,
                    ' matching Renglón = index + 1 on save.
                    objColección.FillRecords(New Parámetros() With {.Where = "(Artículo = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(objRegistro.Código) & "')",
                                                                    .OrderBy = "Renglón"})
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    objColección.UpdateRecords(objRegistro.Código)
                    ' The cost is recalculated only after UpdateRecords returns in the same worker
                    ' call. If the update throws, this line is skipped and objRegistro.Costo keeps
                    ' its old value.
                    objRegistro.Costo = Database.Módulos.Inventarios.Artículos.Registro.RecalcularCostoPaquetes(objRegistro.Código, Constantes.CampoVacío)
                Case BackgroundWorker.OperacionesEnum.GetArtículo
                    ' The typed text is compared with both Código and CódigoBarras, so a barcode
                    ' also finds the item. It is escaped because it sits inside single quotes.
                    Dim strCódigoBuscado As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrArtículo.Text)
                    objArgumentos.Resultado = New Database.Módulos.Inventarios.Artículos.Colección()
                    objArgumentos.Resultado.GetArtículo(New Parámetros() With {.Where = "(Código = '" & strCódigoBuscado & "' OR CódigoBarras = '" & strCódigoBuscado & "')",
                                                                               .OrderBy = "Código"})
            End Select

            objArgumentos.OperaciónCorrecta = True
            ' A result is always set, even on failure, so the completed handler always receives an
            ' Argumentos and never a raw error.
            e.Result = objArgumentos
        Catch ex As Exception
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

    ''' <summary>
    ''' Se ejecuta al terminar el proceso BackGroundWorker. Presenta la información en pantalla
    ''' </summary>
    ''' <param name="sender">Opcional. Referencia al objeto que provocó el evento.</param>
    ''' <param name="e">Opcional. Información de los parámetros enviados por el evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _
      ctrBackgroundWorker.RunWorkerCompleted
        ' This cast holds because DoWork catches every exception and always returns its
        ' Argumentos.
        Dim objArgumentos As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

        If objArgumentos.OperaciónCorrecta Then
            ' Any successful operation other than an item lookup clears the modified flag.
            If objArgumentos.Operación <> BackgroundWorker.OperacionesEnum.GetArtículo Then Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case objArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' This replaces the designer value of True with the inventory setting.
                    ' Duplicates are checked on the Código column.
                    ctrCaptureGrid.PermitirDuplicados = objConfiguraciónInventarios.PermitirDuplicados
                    FormularioAcción = FormularioAcciónEnum.Todos
                    LimpiarControlesSegúnInterfaceUsuario()
                    ' Capture is enabled only when the user may edit and the record is being
                    ' edited. Otherwise the inputs and grid stay disabled from the Ninguna state
                    ' set in Load, so the loaded components are read-only.
                    If CanEdit Then

                        If DatabaseAcción = DatabaseAcciónEnum.Edición Then
                            FormularioAcción = FormularioAcciónEnum.Capturaondo
                            LimpiarControlesSegúnInterfaceUsuario()
                            Modificado = False
                            ctrCantidad.Focus()
                        End If
                    End If
                    ChangeNotificación("Listo")
                    Cursor = Cursors.Default
                    Exit Sub
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' A successful save closes the dialog with Yes, which is how the caller learns
                    ' the components were stored.
                    DialogResult = Windows.Forms.DialogResult.Yes
                    Exit Sub
                Case BackgroundWorker.OperacionesEnum.GetArtículo
                    If ctrArtículo.Text.Length > 0 Then
                        ' An item is picked directly only when exactly one row comes back and its
                        ' Código equals the typed text. For example, a scanned barcode that
                        ' matches one item still opens the pick list, because its Código differs
                        ' from the text.
                        If objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Count = 1 AndAlso objArgumentos.Resultado(0).Código = ctrArtículo.Text Then
                            ctrArtículo.RegistroSeleccionado = objArgumentos.Resultado(0)
                            ctrArtículo_RegistroChanged(ctrArtículo, objArgumentos.Resultado(0))
                        Else
                            ctrArtículo.MostrarBusquedaDeRegistros(objArgumentos.Resultado,
                                                                   New String() {"Código", "Nombre"},
                                                                   New Integer() {100, 300})
                        End If
                    Else
                        If Not objArgumentos.Resultado Is Nothing Then
                            ctrArtículo.MostrarBusquedaDeRegistros(objArgumentos.Resultado,
                                                                   New String() {"Código", "Nombre"},
                                                                   New Integer() {100, 300})
                        End If
                    End If
            End Select
        Else
            If objArgumentos.HasExcepción Then
                ' MySQL errors use the detailed error message. Other exceptions unlock the form and
                ' show a plain message.
                If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación("Listo")
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Aviso", True, Nothing, 0)
                Else
                    ChangeNotificación("Listo")
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    MessageBox.Show(Me, Constantes.MensajeErrorInesperado & vbCrLf & objArgumentos.Excepción.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        ' When the operation value is 0, the form switches to Lista and closes itself. The load
        ' and save success paths exit earlier and never reach this check. The item lookup path and
        ' every failure path do reach it.
        If objArgumentos.Operación = 0 Then
            DatabaseAcción = DatabaseAcciónEnum.Lista
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
