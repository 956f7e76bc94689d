#Region "Importaciones"
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Aplicaciones = ZenriTor.JALRINIX.Módulos.Aplicaciones
#End Region

Namespace Filtros.Ventas
''' <summary>
''' Filtro para la recepción de pagos
''' </summary>
''' <remarks></remarks>
Partial Public Class RecepciónDePagos
    Inherits Core.Forms.Templates.CatalogForm

#Region "Variables Globales"
    ''' <summary>
    ''' Objeto que contendrá los parámetros del filtro
    ''' </summary>
    ''' <remarks></remarks>
    Public objRetorno As New Aplicaciones.FiltrosReturn

    ''' <summary>
    ''' Colección con los tipos de movimiento disponibles
    ''' </summary>
    ''' <remarks></remarks>
    Dim objTipoMovimiento As New Database.Módulos.Ventas.Configuración.Movimientos.Colección
#End Region

#Region "Métodos Generales"
    ''' <summary>
    ''' Constructor de la clase
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub New()
        'Inicializa los componentes en el formulario
        InitializeComponent()

        'Accesar a el método que hará configuraciones específicas en los controles
        InicializaControles()

        ' The search-button icon is reduced to 12x12 to fit the text boxes.
        ctrDelRegistro.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Iconos_16x16_17, 12, 12)
        ctrDelFolio.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Iconos_16x16_17, 12, 12)
        ctrAlFolio.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Iconos_16x16_17, 12, 12)
    End Sub

    ''' <summary>
    ''' Accion del formulario al Cargar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The cursor is restored in RunWorkerCompleted once the load finishes.
        Cursor = Cursors.WaitCursor

        'Configuraciones Generales
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' A right is granted when its parameter is absent from the user's list of action
        ' parameters.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Añadir controles a la colección de controles a bloquear
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' Both containers are locked while the background load runs, so neither the fields nor
        ' Aceptar can be used before ctrTipo has items.
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        '---------------------------------------------------------------------------------
        'Todas las configuraciones que afectan el aspecto o la inicialización de los controles
        'se recomienda realizarlas en las Propiedades del Formulario, incluso los controles 
        'de la barra de herramientas y barra de estado
        '---------------------------------------------------------------------------------
        Me.ctrNombreDelRegistro.Text = Constantes.TextoVacío

        ' The default range runs from January 1 of the current year to today.
        Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        Me.ctrAlFecha.Value = Now

        'Añadir opciones de estatus
        Dim btnActivo As DevComponents.DotNetBar.ButtonItem = New DevComponents.DotNetBar.ButtonItem
        btnActivo.AutoCheckOnClick = True
        ' Keeps the drop-down open, so both statuses can be toggled in one visit.
        btnActivo.AutoCollapseOnClick = False
        btnActivo.Text = "Mostrar los registros " & Constantes.EstatusActivo & " de Procesos"
        btnActivo.Tag = Constantes.EstatusActivo & "|Activos"
        btnActivo.Checked = True
        ' Both items share one handler, which rebuilds the Tag and caption from every item on each
        ' toggle.
        AddHandler btnActivo.CheckedChanged, AddressOf ctrToolItemClose_CheckedChanged

        Dim btnCancelado As DevComponents.DotNetBar.ButtonItem = New DevComponents.DotNetBar.ButtonItem
        btnCancelado.AutoCheckOnClick = True
        btnCancelado.AutoCollapseOnClick = False
        btnCancelado.Text = "Mostrar los registros " & Constantes.EstatusCancelado & " de Procesos"
        btnCancelado.Tag = Constantes.EstatusCancelado & "|Cancelados"
        btnCancelado.Checked = False
        AddHandler btnCancelado.CheckedChanged, AddressOf ctrToolItemClose_CheckedChanged

        ' The order of the sub-items sets the order of the codes in the Tag and of the OR terms in
        ' the query.
        ctrEstatus.SubItems.Add(btnActivo)
        ctrEstatus.SubItems.Add(btnCancelado)
        ctrEstatus.Refresh()

        ' Runs the handler once with the default checks. This fills ctrEstatus.Tag and the caption
        ' before any user action. Without it the Tag is Nothing and Aceptar can never be enabled.
        ctrToolItemClose_CheckedChanged(btnActivo, EventArgs.Empty)

        'Habilitar el botón 
        ctrEstatus.Enabled = True

        'Mostrar el formulario
        Me.Show()

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Acción del formulario al terminar la carga (Shown)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        'Bloquear controles
        MyBase.BloquearControles(True)

        'Mostrar el progreso
        Me.ChangeProgresoControl(True, True)

        'Cambiar el texto de la etiqueta
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)

        ' Paints the lock and the progress state before the worker starts.
        Me.Refresh()

        'Crear los argumentos de trabajo
        Dim argumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}

        'Validar que el backgroundworker no esté en ejecución
        If Not ctrBackgroundWorker.IsBusy Then
            'Correr el proceso en segundo plano
            ctrBackgroundWorker.RunWorkerAsync(argumentos)
        End If
    End Sub

    ''' <summary>
    ''' Evento para controlar las teclas que acepta el formulario
    ''' </summary>
    ''' <param name="sender">Control que desencadena la acción</param>
    ''' <param name="e">Argumentos de la acción</param>
    ''' <remarks>
    ''' La tecla Enter avanza al siguiente control de captura.
    ''' </remarks>
    Private Sub Form_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'Validar si fue la tecla ENTER
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            'Evitar que la tecla dispare otro evento
            e.Handled = True

            'Validar si el control activo está en la colección de controles a los cuales no
            'se debe saltar TAB si estan habilitados. 
            '----------------------------------------------------------------------------------
            Select Case (Me.ActiveControl Is Me.ctrTipo)
                ' Enter moves forward only from the capture fields. From ctrAlFecha it wraps back
                ' to ctrTipo. On any other control Enter is swallowed and does nothing.
                Case True 'Es Combo de Tipo Movimiento, hay que ir al componente 
                    '------------------------------------------------------------
                    Me.ProcessTabKey(True)

                Case Else
                    Select Case (Me.ActiveControl Is Me.ctrDelRegistro)
                        Case True
                            Me.ProcessTabKey(True)

                        Case Else
                            Select Case (Me.ActiveControl Is Me.ctrDelFolio)
                                Case True
                                    Me.ProcessTabKey(True)

                                Case Else
                                    Select Case (Me.ActiveControl Is Me.ctrAlFolio)
                                        Case True
                                            Me.ProcessTabKey(True)

                                        Case Else
                                            Select Case (Me.ActiveControl Is Me.ctrDelFecha)
                                                Case True
                                                    Me.ProcessTabKey(True)

                                                Case Else
                                                    Select Case (Me.ActiveControl Is Me.ctrAlFecha)
                                                        Case True
                                                            'Es la última fecha, hay que regresar al tipo 
                                                            '-----------------------------------
                                                            Me.ctrTipo.Focus()
                                                    End Select
                                            End Select
                                    End Select
                            End Select
                    End Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Acciones de las teclas de función en el formulario
    ''' </summary>
    ''' <param name="sender">Control que desencadena la acción</param>
    ''' <param name="e">Argumentos de la acción</param>
    ''' <remarks></remarks>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Definir cuál fue la tecla presionada
        Select Case e.KeyCode
            ' F6 opens the lookup of the focused search box. It matches the ButtonCustom shortcut
            ' set in the designer. SuppressKeyPress keeps the key from reaching the text box.
            Case Keys.F6
                'Evitar que la tecla dispare otro evento
                e.Handled = True
                e.SuppressKeyPress = True

                Select Case (Me.ActiveControl Is Me.ctrDelRegistro)
                    Case True
                        'Función añadida para no perder el TAB 
                        '-----------------------------------------------------
                        ctrDelRegistro.PerformButtonCustomClick()

                    Case Else
                        Select Case (Me.ActiveControl Is Me.ctrDelFolio)
                            Case True
                                'Función añadida para no perder el TAB 
                                '-----------------------------------------------------
                                ctrDelFolio.PerformButtonCustomClick()

                            Case Else
                                Select Case (Me.ActiveControl Is Me.ctrAlFolio)
                                    Case True
                                        'Función añadida para no perder el TAB 
                                        '-----------------------------------------------------
                                        ctrAlFolio.PerformButtonCustomClick()


                                End Select
                        End Select
                End Select


        End Select
    End Sub

    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
#End Region

#Region "Métodos y Funciones "
    ''' <summary>
    ''' Acción que ejecuta el Proceso cuando se cambia de Registro el RecordControl
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    ''' <summary>
    ''' Acciones del proceso al presionar un Botón de la Barra de Acciones
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_ToolBarItemClick(ByVal TextoTarea As String) Handles MyBase.ToolBarItemActionChange


    End Sub

    ''' <summary>
    ''' Método que bloqueará o desbloqueará controles de acuerdo con las acciones que se van
    ''' realizando en el formulario
    ''' </summary>
    ''' <param name="bloqueoBarraAcciones">Estatus de bloqueo para la barra de acciones</param>
    ''' <param name="bloqueoCerrar">Estatus de bloqueo para el botón Cerrar</param>
    ''' <param name="puedeAgregar">Estatus del botón Crear del RecordControl</param>
    ''' <param name="puedeEditar">Estatus del botón Editar del RecordControl</param>
    ''' <param name="puedeEliminar">Estatus del botón Eliminar del RecordControl</param>
    ''' <param name="puedeBuscar">Estatus del botón Buscar del RecordControl</param>
    ''' <param name="puedeImprimir">Estatus del botón Imprimir del RecordControl</param>
    ''' <remarks></remarks>
    Private Sub BloquearControles(Optional ByVal bloqueoBarraAcciones As Boolean = True,
                                  Optional ByVal bloqueoCerrar As Boolean = True,
                                  Optional ByVal puedeAgregar As Boolean = True,
                                  Optional ByVal puedeEditar As Boolean = True,
                                  Optional ByVal puedeEliminar As Boolean = True,
                                  Optional ByVal puedeBuscar As Boolean = True,
                                  Optional ByVal puedeImprimir As Boolean = True)
        'Bloquear los botones de Guardar y Cerrar
        Me.ctrToolItemSave.Enabled = bloqueoBarraAcciones
        ' Aceptar follows Save and Cancelar follows Close, so both button pairs are always enabled
        ' together.
        Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = bloqueoCerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        'Modificar estatus de los botones de la barra de edición del registro (RecordBar)
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, puedeAgregar)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, puedeEditar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, puedeEliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, puedeBuscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, puedeImprimir)
    End Sub
#End Region

#Region "Acciones de Usuario"
    ''' <summary>
    ''' Acción del botón de búsqueda de los controles de captura
    ''' </summary>
    ''' <param name="sender">Control que desencadena la acción</param>
    ''' <param name="e">Argumentos de la acción</param>
    ''' <remarks></remarks>
    Private Sub Control_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrDelRegistro.ButtonCustomClick,
                                                                                                ctrAlFolio.ButtonCustomClick,
                                                                                                ctrDelFolio.ButtonCustomClick
        ' sender is late-bound. Only the three search boxes listed in Handles reach this point,
        ' and each exposes ButtonCustom, Text and RegistroSeleccionado.
        If sender.ButtonCustom.Enabled Then
            Select Case True
                Case sender Is Me.ctrDelRegistro
                    'Buscar el cliente
                    Dim registroCliente As New Database.Módulos.Ventas.Clientes.Registro
                    ' The lookup can return Nothing or a record with an empty Código. In both
                    ' cases the field and the name label are left unchanged.
                    registroCliente = CType(Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.VENCLI, Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, "NombreFiscal", 0, Constantes.TextoVacío, False), Database.Módulos.Ventas.Clientes.Registro)

                    If registroCliente IsNot Nothing AndAlso registroCliente.Código <> Constantes.TextoVacío Then
                        sender.Text = registroCliente.Código
                        sender.RegistroSeleccionado = registroCliente
                        Me.ctrNombreDelRegistro.Text = registroCliente.NombreFiscal

                        'Pasar al siguiente control
                        Form_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(13)))
                        Return
                    End If

                Case sender Is Me.ctrDelFolio, sender Is Me.ctrAlFolio
                    'Buscar el documento
                    Dim registroDocumento As New Database.Módulos.Ventas.Documentos.Registro
                    ' Needs a movement type to be selected, because SelectedItem is read directly.
                    ' The load selects one at 1491, before the search fields are unlocked.
                    registroDocumento = CType(Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.VENDOC, Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, "Folio", CInt(Me.ctrTipo.SelectedItem.Código), Constantes.TextoVacío, False), Database.Módulos.Ventas.Documentos.Registro)

                    If registroDocumento IsNot Nothing AndAlso registroDocumento.Folio <> Constantes.TextoVacío Then
                        sender.Text = registroDocumento.Folio
                        sender.RegistroSeleccionado = registroDocumento

                        'Ajustar el rango de fechas a la fecha del documento
                        If sender Is Me.ctrDelFolio Then
                            ' Moves the date bounds outward only, never inward, so the chosen
                            ' document's date falls inside the BETWEEN filter.
                            If registroDocumento.Fecha < Me.ctrDelFecha.Value Then
                                Me.ctrDelFecha.Value = registroDocumento.Fecha
                            End If
                        ElseIf registroDocumento.Fecha > Me.ctrAlFecha.Value Then
                            Me.ctrAlFecha.Value = registroDocumento.Fecha
                        End If

                        ' Picking only the start folio from the lookup also fills the end folio
                        ' and widens the end date, so that document stays inside both ranges.
                        If sender Is Me.ctrDelFolio AndAlso Me.ctrAlFolio.Text = Constantes.TextoVacío Then
                            Me.ctrAlFolio.Text = registroDocumento.Folio
                            Me.ctrAlFolio.Tag = registroDocumento
                            Me.ctrAlFolio.Text = registroDocumento.Folio

                            If registroDocumento.Fecha > Me.ctrAlFecha.Value Then
                                Me.ctrAlFecha.Value = registroDocumento.Fecha
                            End If
                        End If

                        'Pasar al siguiente control
                        Form_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(13)))
                    End If
            End Select
        End If
    End Sub
#End Region

#Region "Controles"


    Private Sub Control_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
                                    Handles ctrDelRegistro.TextChanged,
                                            ctrDelFolio.TextChanged,
                                            ctrAlFolio.TextChanged,
                                            ctrDelFecha.ValueChanged,
                                            ctrAlFecha.ValueChanged,
                                            ctrTipo.SelectedIndexChanged
        'Ejecutar el proceso si la propiedad Lock() del objeto es verdadera
        If sender.Lock Then
            'Activa la variable Modificado del formulario
            Me.Modificado = True

            'Actualizar los caracteres disponibles en la barra de estado
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse
            TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                ' The counter shows the current length against MaxLength, for example "3" then
                ' CaracteresDe then "10".
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.CaracteresDe & FormatNumber(sender.MaxLength, 0)
            End If

            'Modificar el texto de la barra de estado
            Me.ChangeNotificación(Constantes.MensajeListo)

            'Limpiar los datos relacionados con el control modificado
            Select Case True
                Case sender Is Me.ctrDelRegistro
                    ' Typing in the client box drops the name from the last lookup. A typed code
                    ' is then never paired with another client's name at 1308.
                    Me.ctrDelRegistro.Tag = Constantes.TextoVacío
                    Me.ctrNombreDelRegistro.Text = Constantes.TextoVacío

                Case sender Is Me.ctrTipo
                Case sender Is Me.ctrDelFolio
                    Me.ctrDelFolio.Tag = Nothing
                Case sender Is Me.ctrAlFolio
                    Me.ctrAlFolio.Tag = Nothing
                Case sender Is Me.ctrDelFecha
                    ' The end date cannot be set before the start date, because its minimum
                    ' follows the start.
                    ctrAlFecha.MinDate = ctrDelFecha.Value
            End Select

            'Mostrar el botón Aceptar
            Me.ctrAceptar.Enabled = If(Me.ctrEstatus.Tag IsNot Nothing AndAlso Me.ctrEstatus.Tag <> Constantes.TextoVacío, True, False)
        End If
    End Sub
#End Region

#Region "Control Métodos"
    Private Sub ctrToolItemClose_CheckedChanged(sender As Object, e As EventArgs)
        Dim statusSel As String = Constantes.TextoVacío
        Dim status2 As String = Constantes.TextoVacío

        For Each item As DevComponents.DotNetBar.ButtonItem In ctrEstatus.SubItems
            If item.Checked Then
                If status2 = Constantes.TextoVacío Then
                    ' Each status Tag has the form "code|label", as built at 864 and 872. Index 0
                    ' goes into ctrEstatus.Tag for the query and index 1 into the button caption.
                    ' A Tag without "|" would throw here.
                    statusSel = item.Tag.ToString.Split("|"c)(0)
                    status2 = item.Tag.ToString.Split("|"c)(1)
                Else
                    statusSel &= Constantes.SeparadorDeElementos & item.Tag.ToString.Split("|"c)(0)
                    status2 &= Constantes.SeparadorDeElementos & item.Tag.ToString.Split("|"c)(1)
                End If
            End If
        Next

        ctrEstatus.Tag = statusSel

        If status2 = Constantes.TextoVacío Then
            status2 = Constantes.TextoSeparadorN
        End If

        ctrEstatus.Text = "Estatus: " & status2 & " "

        ' Sends the status change through the common handler. Aceptar is then re-evaluated
        ' whenever a status is checked or unchecked.
        Control_TextChanged(ctrEstatus, EventArgs.Empty)
    End Sub
#End Region

#Region "Acciones de la Barra de Estado (StatusBar)"
    ''' <summary>
    ''' Evento responsable de manejar el enfoque de los controles en la barra de estado
    ''' </summary>
    ''' <param name="sender">Control que desencadena la acción</param>
    ''' <param name="e">Argumentos de la acción</param>
    ''' <remarks></remarks>
    Private Sub Control_GotFocus(sender As Object, e As EventArgs) Handles ctrEstatus.GotFocus,
                                                                           ctrDelRegistro.GotFocus,
                                                                           ctrAlFecha.GotFocus,
                                                                           ctrDelFecha.GotFocus,
                                                                           ctrAlFolio.GotFocus,
                                                                           ctrDelFolio.GotFocus,
                                                                           ctrTipo.GotFocus
        'Validar que el objeto activo sea un TextBoxX (TextBox de Devcomponents)
        If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX) OrElse
        (TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then
            'Mostrar la información en la barra de estado de los caracteres
            Me.ctrStatusBarCaracteresDisponibles.Text =
            FormatNumber(sender.Text.Length, 0) & Constantes.CaracteresDe & FormatNumber(sender.MaxLength, 0)

            'Validar que la etiqueta se encuentre visible
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then Me.ctrStatusBarCaracteresDisponibles.Visible = True : Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Evento responsable de manejar la pérdida del enfoque de los controles en la barra de estado
    ''' </summary>
    ''' <param name="sender">Control que desencadena la acción</param>
    ''' <param name="e">Argumentos de la acción</param>
    ''' <remarks></remarks>
    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles ctrEstatus.LostFocus,
                                                                            ctrDelRegistro.LostFocus,
                                                                            ctrAlFecha.LostFocus,
                                                                            ctrDelFecha.LostFocus,
                                                                            ctrAlFolio.LostFocus,
                                                                            ctrDelFolio.LostFocus,
                                                                            ctrTipo.LostFocus
        'Ocultar la barra de caracteres disponibles
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If

        '----------------------------------------
        'Completar con ceros los folios capturados
        '----------------------------------------
        If sender Is Me.ctrDelFolio AndAlso Me.ctrDelFolio.Text.Trim <> Constantes.TextoVacío Then
            ' Left-pads the folio with zeros to MaxLength. For example "123" with MaxLength 10
            ' becomes "0000000123". This lets the text comparisons >= and <= in the query order
            ' folios like numbers.
            Me.ctrDelFolio.Text = Microsoft.VisualBasic.Right(New String("0"c, Me.ctrDelFolio.MaxLength) & Me.ctrDelFolio.Text.Trim, Me.ctrDelFolio.MaxLength)

            ' A single start folio also becomes the end folio, so the range covers that one
            ' document.
            If Me.ctrAlFolio.Text = Constantes.TextoVacío Then
                Me.ctrAlFolio.Text = Me.ctrDelFolio.Text
            End If
        ElseIf sender Is Me.ctrAlFolio AndAlso Me.ctrAlFolio.Text.Trim <> Constantes.TextoVacío Then
            ' Uses the same zero padding as the start folio, so both bounds have the same width.
            Me.ctrAlFolio.Text = Microsoft.VisualBasic.Right(New String("0"c, Me.ctrAlFolio.MaxLength) & Me.ctrAlFolio.Text.Trim, Me.ctrAlFolio.MaxLength)
        End If
    End Sub
#End Region

#Region "Acciones del Cuadro de Botones"
    ''' <summary>
    ''' Acción de los botones del formulario
    ''' </summary>
    ''' <param name="sender">Control que desencadena la acción</param>
    ''' <param name="e">Argumentos de la acción</param>
    ''' <remarks></remarks>
    Private Sub ctrButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCancelar.Click,
                                                                                      ctrAceptar.Click,
                                                                                      ctrAño.Click,
                                                                                      ctrMes.Click,
                                                                                      ctrSemana.Click,
                                                                                      ctrDía.Click

        'Ejecutar la acción si la propiedad Lock() del objeto es verdadera
        If sender.Lock Then
            'Definir cuál objeto llamó a los eventos
            Select Case True
                Case sender Is Me.ctrAceptar
                    'Activar el manejador de eventos para mostrar el progreso
                    MyBase.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)

                    'Cambiar el mensaje de progreso
                    Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)

                    'Actualizar el componente
                    Me.Refresh()

                    'Cambiar el estado del cursor
                    Me.Cursor = Cursors.WaitCursor

                    'Aquí procede el código para ejecutar la(s) acción(es) del formulario
                    ' --------------------------------------------------------------------
                    Dim textoSql As String = Constantes.TextoVacío

                    ' With no looked-up name, the caller gets the raw code. After a lookup it gets
                    ' "code-name" for both bounds.
                    If Me.ctrNombreDelRegistro.Text = Constantes.TextoVacío Then
                        objRetorno.RegistroInicial = Me.ctrDelRegistro.Text
                        objRetorno.RegistroFinal = Me.ctrDelRegistro.Text
                    Else
                        objRetorno.RegistroInicial = Me.ctrDelRegistro.Text & "-" & Me.ctrNombreDelRegistro.Text
                        objRetorno.RegistroFinal = Me.ctrDelRegistro.Text & "-" & Me.ctrNombreDelRegistro.Text
                    End If

                    If Me.ctrDelRegistro.Text.Trim <> Constantes.TextoVacío Then
                        textoSql = "(`Ventas_Documentos`.`Referencia` LIKE """ & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrDelRegistro.Text).Replace("%", "\%").Replace("_", "\_") & "-%"")"
                    End If

                    ' In these patterns "/" is the culture's date separator and not a literal
                    ' slash. The time part of Now is dropped, so only calendar days reach the
                    ' filter.
                    objRetorno.FechaInicial = Me.ctrDelFecha.Value.ToString("yyyy/MM/dd")
                    objRetorno.FechaFinal = Me.ctrAlFecha.Value.ToString("yyyy/MM/dd")

                    'Fecha Inicial y Fecha Final
                    '--------------------------------------------------------

                    If textoSql = Constantes.TextoVacío Then
                        ' The date range is always present, so textoSql is never empty after this
                        ' step. Every later condition is joined with AND.
                        textoSql = "(`Ventas_Documentos`.`Fecha` BETWEEN """ & Format(Me.ctrDelFecha.Value, "yyyy/MM/dd") & """ AND """ & Format(Me.ctrAlFecha.Value, "yyyy/MM/dd") & """)"
                    Else
                        textoSql &= " AND (`Ventas_Documentos`.`Fecha` BETWEEN """ & Format(Me.ctrDelFecha.Value, "yyyy/MM/dd") & """ AND """ & Format(Me.ctrAlFecha.Value, "yyyy/MM/dd") & """)"
                    End If

                    'Folio
                    '--------------------------------------------------------
                    If Me.ctrDelFolio.Text.Trim <> Constantes.TextoVacío Then
                        If textoSql = Constantes.TextoVacío Then
                            textoSql = "(`Ventas_Documentos`.`Folio` >= """ & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrDelFolio.Text) & """)"
                        Else
                            textoSql &= " AND (`Ventas_Documentos`.`Folio` >= """ & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrDelFolio.Text) & """)"
                        End If
                    End If

                    If Me.ctrAlFolio.Text.Trim <> Constantes.TextoVacío Then
                        If textoSql = Constantes.TextoVacío Then
                            textoSql = "(`Ventas_Documentos`.`Folio` <= """ & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrAlFolio.Text) & """)"
                        Else
                            textoSql &= " AND (`Ventas_Documentos`.`Folio` <= """ & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrAlFolio.Text) & "-"")"
                        End If
                    End If

                    'Estatus
                    '--------------------------------------------------------
                    Dim txtStatus As String = Constantes.TextoVacío
                    For Each strStatus As String In Me.ctrEstatus.Tag.ToString.Split(","c)
                        strStatus = strStatus.Trim
                        If txtStatus = Constantes.TextoVacío Then
                            txtStatus = "((`Ventas_Documentos`.`Estatus` = """ & strStatus & """)"
                        Else
                            txtStatus &= " OR (`Ventas_Documentos`.`Estatus` = """ & strStatus & """)"
                        End If
                    Next

                    If txtStatus <> Constantes.TextoVacío Then
                        ' txtStatus opens with "((", so this closing parenthesis balances it. With
                        ' two statuses the result is ((Estatus = "x") OR (Estatus = "y")).
                        txtStatus &= Constantes.Paréntesis
                        If textoSql = Constantes.TextoVacío Then
                            textoSql = txtStatus
                        Else
                            textoSql &= Constantes.ConectorY & txtStatus
                        End If
                    End If

                    ' Every query is limited to the working branch and to the selected movement
                    ' type, which is compared unquoted as a number. All other conditions are ANDed
                    ' inside one extra pair of parentheses.
                    Me.objRetorno.Parámetros.Where = "(`Ventas_Documentos`.`Sucursal` = """ & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & """ AND `Ventas_Documentos`.`Tipo` = " & Me.ctrTipo.SelectedItem.Código & Constantes.Paréntesis

                    If textoSql <> Constantes.TextoVacío Then Me.objRetorno.Parámetros.Where &= " AND (" & textoSql & Constantes.Paréntesis

                    'Definir el orden
                    '--------------------------------------------------------
                    Me.objRetorno.Parámetros.OrderBy = "`Ventas_Documentos`.`Fecha`, `Ventas_Documentos`.`Folio`"

                    'Definir la sentencia de retorno
                    '--------------------------------------------------------
                    Me.objRetorno.ConsultaSql = Database.Módulos.Ventas.Aplicaciones.Registro.GetSentenciaSelectForReports(Nothing)

                    ' --------------------------------------------------------------------

                    'Regresar el estatus de modificado
                    Me.Modificado = False

                    'Liberar los controles del formulario
                    '--------------------------------------------------------------
                    Me.DesbloquearControles(True)

                    'Ocultar el progreso
                    '--------------------------------------------------------------
                    Me.ChangeProgresoControl(False, True)

                    'Actualizar el mensaje de la barra de estado
                    '--------------------------------------------------------------
                    Me.ChangeNotificación(Constantes.MensajeListo)

                    'Actualizar el cursor
                    '--------------------------------------------------------------
                    Me.Cursor = Cursors.Default
                    ' The caller must check for Yes and not OK. Setting DialogResult closes the
                    ' form when it is shown modally.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes

                Case sender Is Me.ctrCancelar
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Case sender Is Me.ctrDía
                    ' The range becomes today only, from today to today.
                    Me.ctrDelFecha.Value = Now
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrSemana
                    Dim xdate As Date = Now

                    ' Steps back to the Monday of the current week. On a Monday there are no
                    ' steps, on a Wednesday it goes back two days, and on a Sunday it goes back
                    ' six.
                    Do Until xdate.DayOfWeek = DayOfWeek.Monday
                        xdate = xdate.AddDays(-1)
                    Loop

                    Me.ctrDelFecha.Value = xdate
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrMes
                    ' The range runs from the first day of the current month to today.
                    Me.ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                    Me.ctrAlFecha.Value = Now
                Case sender Is Me.ctrAño
                    Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                    Me.ctrAlFecha.Value = Now
            End Select
        End If
    End Sub
#End Region

#Region "Métodos Procesos en Segundo Plano"
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' The argument must be the BackgroundWorker.Argumentos built in Form_Shown.
        Dim argumentos As BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' This runs on the worker thread and only fills the collection. Binding to
                    ' ctrTipo waits for RunWorkerCompleted on the UI thread. Only movement types
                    ' of department "VEN" are loaded, sorted by name.
                    objTipoMovimiento.FillRecords(
                        New Core.Database.Parámetros With {
                            .Where = "(`Administración_Tipos_de_Movimientos`.`Departamento` = ""VEN"")",
                            .OrderBy = "`Administración_Tipos_de_Movimientos`.`Nombre` ASC"
                        }
                    )
            End Select

            'Pasar el resultado correcto
            argumentos.OperaciónCorrecta = True
            ' Result is set on both the success and the failure path. RunWorkerCompleted therefore
            ' always receives an Argumentos object.
            e.Result = argumentos
        Catch ex As Exception
            'Pasar la excepción como resultado
            argumentos.Excepción = ex
            argumentos.HasExcepción = True
            argumentos.OperaciónCorrecta = False
            e.Result = argumentos
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' The Result set in DoWork is read back as the same Argumentos type.
        Dim argumentos As BackgroundWorker.Argumentos = e.Result

        'Probar si la acción se realizó correctamente
        If argumentos.OperaciónCorrecta Then
            'Poner la bandera de modificado en falso
            Me.Modificado = False

            'Activa el manejador de eventos para ver el progreso
            Me.ChangeProgresoControl(False, True)

            'Desbloquear el formulario
            Me.DesbloquearControles(True)

            'Revisar el tipo de proceso a realizar
            Select Case argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' Replaces the designer's DisplayMember "Text" before the DataSource is bound,
                    ' so the list shows Nombre and uses Código as its value.
                    Me.ctrTipo.DisplayMember = "Nombre"
                    Me.ctrTipo.ValueMember = "Código"
                    Me.ctrTipo.DataSource = objTipoMovimiento

                    Dim index = 0
                    Dim indexSelected = 0

                    For Each registro In Me.ctrTipo.Items
                        ' Preselects the type whose Código is 5. If no item has that code, the
                        ' first item stays selected.
                        If registro.Código = 5 Then
                            indexSelected = index
                            Exit For
                        End If

                        index += 1
                    Next

                    Me.ctrTipo.SelectedIndex = indexSelected

                    'Ir al Cliente
                    '-----------------------------------------------
                    Me.ctrDelRegistro.Focus()

                    'Cambiar el mensaje de progreso
                    Me.ChangeNotificación(Constantes.MensajeListo)

                    'Restablecer el cursor
                    '---------------------------------------------------------
                    Me.Cursor = Cursors.Default
                    ' Skips the close at 1539, which is kept for failed loads.
                    Return

            End Select
        ElseIf argumentos.HasExcepción Then
            ' MySQL errors and any other exception unlock the form and show a message before
            ' it closes at 1543.
            If TypeOf argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                'Verificación de errores de mysql

                'Cambiar el mensaje de progreso
                Me.ChangeNotificación(Constantes.MensajeListo)

                'Ocultar el progreso
                Me.ChangeProgresoControl(False, True)

                'Liberar los controles del formulario
                '--------------------------------------------------------------
                Me.DesbloquearControles(True)

                'Actualizar el cursor
                Me.Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(CType(argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
            Else
                'Cambiar el mensaje de progreso
                Me.ChangeNotificación(Constantes.MensajeListo)

                'Ocultar el progreso
                Me.ChangeProgresoControl(False, True)

                'Liberar los controles del formulario
                '--------------------------------------------------------------
                Me.DesbloquearControles(True)

                'Actualizar el cursor
                Me.Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(argumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
            End If
        End If

        ' Only a failed load reaches this point, because the successful load path returns at 1503.
        ' A load error therefore always closes the form, after its error message has been shown.
        Select Case argumentos.Operación
            Case BackgroundWorker.OperacionesEnum.CargandoInformación
                'Salir del formulario
                Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.None
                Me.Close()
        End Select
    End Sub
#End Region
End Class
End Namespace
