Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes.Reportes
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports System.ComponentModel
Imports ZenriTor.Core.Funciones.Enumeraciones

Namespace Formularios.Reportes
Public Class Configurar

#Region "Declarations and Properties"
    ''' <summary>
    ''' Representa el objeto que funciona como bisagra o puente para pasar 
    ''' los datos configurados a la clase que realmente los persistirá.
    ''' </summary>
    ''' <remarks></remarks>
    Public objRegistro As Registro

    ''' <summary>
    ''' Representa el <b>módulo</b> que requirió el acceso a esta ventana.
    ''' </summary>
    ''' <remarks>El contenido de esta variable, en tiempo de ejecución, es determinantes
    ''' para la presentación tanto visual como comportamiento de los controles del 
    ''' formulario.</remarks>
    Public Módulo As String = "N/A"

#End Region

    Public Sub New()
        InitializeComponent()
        MyBase.InicializaControles()
    End Sub

#Region "Form functionality methods"

    Private Sub Configurar_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        ' Special actions and add/edit/delete rights are all read for the same ClaveAutorizada.
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ' These panels are what BloquearControles and DesbloquearControles lock during loading and
        ' saving.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)


        Dim tipoEnum As Type = Nothing
        ' Módulo must be set before Load, since it decides which enumeration feeds ctrTipo. The
        ' default "N/A" matches no case.
        Select Case Módulo
            Case Constantes.MóduloBancos
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasBancosEnum)
            Case Constantes.MóduloInventarios
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasInventariosEnum)
            Case Constantes.MóduloCompras
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasComprasEnum)
            Case Constantes.MóduloVentas
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasVentasEnum)
            Case Constantes.MóduloPuntoDeVenta
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasPuntoDeVentaEnum)
            Case Constantes.MóduloCooperativas
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasCooperativasEnum)
            Case Constantes.MóduloRestaurantes
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasRestaurantesEnum)
            Case Constantes.MóduloGerenciales
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasGerencialesEnum)
            Case Constantes.MóduloDashboards
                tipoEnum = GetType(Enumeraciones.TipoReportesYConsultasDashboardsEnum)
        End Select

        For Each item In GetItems(tipoEnum)
            ' The display text is the upper-cased enum name with this prefix removed.
            ctrTipo.Items.Add(New ComboBoxItem(item.Valor, item.Nombre.ToUpper.Replace("ENUMERRORESREGISTROCAMBIOSPRECIO_", "")))
        Next

        FormularioAcción = FormularioAcciónEnum.Ninguno
        Me.AdecuaInterfazUsuario()

        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Configurar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The fields stay locked while the record is loaded into them.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)
        Me.Refresh()

        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Crear
                FormularioAcción = FormularioAcciónEnum.Ninguno
                Me.AdecuaInterfazUsuario()
            Case DatabaseAcciónEnum.Actualizar
                ' Actualizar uses the Borrando branch, the one that copies objRegistro into the
                ' controls, so objRegistro must be assigned before the form is shown.
                FormularioAcción = FormularioAcciónEnum.Borrando
                Me.AdecuaInterfazUsuario()
        End Select

        DesbloquearControles(True)
        ChangeProgresoControl(False, True)
        ' Notifying... pues estamos listos para trabajar
        FormularioAcción = FormularioAcciónEnum.EsperandoInteracciónUsuario
        Me.AdecuaInterfazUsuario()

        ChangeNotificación(MensajeCargaTerminada)
        Me.Cursor = Cursors.Default

        ctrNombre.SelectAll()
        ctrNombre.Focus()
    End Sub

    Private Sub Configurar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Mapear las teclas Return y Esc... que cierre la ventana y simule las acciones de ENTER
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Marking the key handled stops the Enter from also reaching the focused control.
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrNombre
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTipo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDescripción
                    ' Enter in the description wraps focus back to the name instead of leaving the
                    ' field group.
                    ctrNombre.Focus()
            End Select
        End If
    End Sub

    Private Sub Configurar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, because RunWorkerCompleted still updates this
        ' form and sets its DialogResult.
        If ctrBackgroundWorker.IsBusy Then
            ' Mientras la tarea está trabajando no se permite cerrar el formulario
            e.Cancel = True
        Else
            ' Se verifica que la tarea haya terminado para poder cerrar el formulario

            ' Si hubo cambios preguntamos si se desea salir o no
            If Modificado Then
                ' Any answer other than Yes keeps the form open. This also applies after Cancelar,
                ' which sets DialogResult.Cancel and so passes through here.
                If ShowNotSaveMessage(Me, "¿Salir sin guardar los cambios hechos?").Resultado <> DialogResult.Yes Then
                    ' Cancelamos la salida del formulario
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub AdecuaInterfazUsuario()
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Ninguno
                Me.HabilitaItemsBarraDeHerramientas(False, True, False, False, False, False, False)
                ctrNombre.Enabled = False
                ctrTipo.Enabled = False
                ctrDescripción.Enabled = False

                ' This placeholder is the same text that Control_ValueChanged rejects, so Guardar
                ' stays off until a real name is typed.
                ctrNombre.Text = "N/A"
                If ctrTipo.Items.Count > 0 Then
                    ctrTipo.SelectedIndex = 0
                End If
                ctrDescripción.Text = "N/A"

                ' This recomputes CanSave and the Guardar button for the values just written.
                Control_ValueChanged(ctrNombre, EventArgs.Empty)

                ' Filling the controls raises TextChanged, so the flag is reset after them, not
                ' before.
                Modificado = False
            Case FormularioAcciónEnum.EsperandoInteracciónUsuario
                ' The arguments are positional: the first is estadoGuardar and the second is
                ' estadoCancelar, not the order listed in the summary.
                Me.HabilitaItemsBarraDeHerramientas(CanEdit, True, False, False, False, False, False)
                ctrNombre.Enabled = True
                ' The type can only be picked while creating; an existing record keeps its type.
                ctrTipo.Enabled = DatabaseAcción = DatabaseAcciónEnum.Crear
                ctrDescripción.Enabled = True

                Control_ValueChanged(ctrNombre, EventArgs.Empty)

                Modificado = False
            Case FormularioAcciónEnum.Borrando
                Me.HabilitaItemsBarraDeHerramientas(False, True, False, False, False, False, False)
                ctrNombre.Enabled = False
                ctrTipo.Enabled = False
                ctrDescripción.Enabled = False

                Dim objeto As Registro = objRegistro
                ctrNombre.Text = objeto.Nombre
                If ctrTipo.Items.Count > 0 Then
                    ctrTipo.SelectedIndex = 0
                End If

                Dim counter As Integer = 0
                For Each item In ctrTipo.Items
                    ' If no item matches objeto.Tipo, the first item selected above remains
                    ' selected.
                    If item.Symbol = objeto.Tipo Then
                        ctrTipo.SelectedIndex = counter
                        Exit For
                    End If
                    counter += 1
                Next

                ctrDescripción.Text = objeto.Descripción

                ' Only the local reference is dropped; objRegistro still holds the record for
                ' saving.
                objeto = Nothing
                Control_ValueChanged(ctrNombre, EventArgs.Empty)

                Modificado = False
        End Select
    End Sub

    Private Sub Configurar_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub Configurar_ToolBarItemActionChange(texto As String) Handles Me.ToolBarItemActionChange

    End Sub


    ''' <summary>
    ''' Establece el estado en que un control de barra de herramientas, de acuerdo
    ''' a los requerimientos en privilegios y modo a la que ha sido configurado este
    ''' formulario.
    ''' </summary>
    ''' <param name="estadoAgregar">Establece el estado activo o no de la opción <b>Agregar</b> un nuevo registro.</param>
    ''' <param name="estadoEditar">Establece el estado activo o no de la opción <b>Editar</b> un registro existente.</param>
    ''' <param name="estadoEliminar">Establece el estado activo o no de la opción <b>Eliminar</b> un registro existente.</param>
    ''' <param name="estadoBuscar">Establece el estado activo o no de la opción <b>Buscar</b> registros existentes.</param>
    ''' <param name="estadoGuardar">Establece el estado activo o no de la opción <b>Guardar</b> el registro.</param>
    ''' <param name="estadoCancelar">Establece el estado activo o no de la opción <b>Cancelar</b> una acción en el registro.</param>
    ''' <param name="estadoImprimir">Establece el estado activo o no de la opción <b>Imprimir</b> el registro.</param>
    ''' <remarks>Esta operación afecta las opciones visibles en el menú superior así como las opciones de la
    ''' barra de herramientas.</remarks>
    Private Overloads Sub HabilitaItemsBarraDeHerramientas(Optional ByVal estadoGuardar As Boolean = True, _
                                                           Optional ByVal estadoCancelar As Boolean = True, _
                                                  Optional ByVal estadoAgregar As Boolean = True, _
                                                  Optional ByVal estadoEditar As Boolean = True, _
                                                  Optional ByVal estadoEliminar As Boolean = True, _
                                                  Optional ByVal estadoBuscar As Boolean = True, _
                                                  Optional ByVal estadoImprimir As Boolean = True)
        ' Barra de título
        ' Botón Guardar
        ctrToolItemSave.Enabled = estadoGuardar
        ' The bottom button mirrors the toolbar item so both always share one state.
        ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ' Botón Cerrar
        ctrToolItemClose.Enabled = estadoCancelar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' Botón Nuevo Registro
        ' Botón Editar Registro
        ' Botón Borrar Registro
        ' Botón Buscar Registro
        ' Botón Imprimir Registro
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, estadoAgregar)
        ' Items hidden in the designer stay disabled whatever is passed, so on this form only Save
        ' and Close respond to the arguments.
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, estadoEditar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, estadoEliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, estadoBuscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, estadoImprimir)

    End Sub

#End Region

#Region "Comportamiento de controles del formulario"
    ' Establece el comportamiento activo de los controles cuando el control
    ' de control obtiene o pierde el foco.
    Private Sub Control_GotFocus(sender As Object, e As EventArgs) Handles ctrNombre.GotFocus, ctrTipo.GotFocus, _
                                                                               ctrDescripción.GotFocus
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ' Shows used against allowed characters, e.g. 12 typed in ctrNombre gives "12 … 50",
            ' with MensajeCaracteresDe in between.
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " " & MensajeCaracteresDe & " " & FormatNumber(sender.MaxLength, 0)
            If ctrStatusBarCaracteresDisponibles.Visible = False Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ' The status bar does not reflow by itself after a panel changes visibility.
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles ctrNombre.LostFocus, ctrTipo.LostFocus, _
                                                                                ctrDescripción.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub Control_ValueChanged(sender As Object, e As EventArgs) Handles ctrNombre.TextChanged, ctrTipo.SelectedIndexChanged, _
                                                                               ctrDescripción.TextChanged
        If sender.ReadOnly Then
            Exit Sub
        End If

        ' Marcamos que hubo cambios en el modelo de datos
        Modificado = True

        ' Verificar si tiene controles de captura
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " " & MensajeCaracteresDe & " " & FormatNumber(sender.MaxLength, 0)
        End If

        ChangeNotificación(MensajeCargaTerminada)
        ' Aún cuando haya cambios en la estructura de la página evaluamos si todos los datos necesarios han sido capturados
        ' para saber si podemos o no ejecutar la opción de guardar (recalculando el estado de modificación del formulario).

        ' Lo anterior debido a que pudiera modificar y regresando los datos a la nada, la bandera de modificación hubiera
        ' quedado arriba, si esto fuera así podríamos guardar el registro cuando en realidad los cambios fueron inexistentes.

        ' Habilita el botón de Guardar
        CanSave = FormularioAcción = FormularioAcciónEnum.EsperandoInteracciónUsuario
        ' Incluye otra condición para considerar guardar
        CanSave = CanSave AndAlso ctrNombre.Text.Trim <> "N/A"
        ' GuardarEvent reads SelectedItem.Symbol for a new record, so saving needs an item
        ' selected.
        CanSave = CanSave AndAlso ctrTipo.SelectedItem IsNot Nothing
        ctrGuardar.Enabled = CanSave
    End Sub

#End Region

#Region "Comportamiento de eventos generadores de interacción en la interface"
    Private Sub GuardarEvent(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        ' Ignore clicks from a disabled button, so saving runs only when CanSave allowed it.
        If Not sender.Enabled Then
            Exit Sub
        End If

        ' Ejecutar la acción de Guardar el elemento
        Select Case True
            Case sender Is ctrGuardar
                ' Marcamos que se está procesando la petición
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)
                Me.Refresh()

                ' La gestión de base de datos se ejecuta en un hilo independiente
                If objRegistro Is Nothing Then
                    ' Módulo and Tipo are set only when the record is new. On update the stored
                    ' module and type are kept, which matches ctrTipo being disabled outside
                    ' Crear.
                    objRegistro = New Registro()
                    objRegistro.Módulo = Módulo
                    objRegistro.Tipo = ctrTipo.SelectedItem.Symbol
                End If
                With objRegistro
                    .Nombre = ctrNombre.Text
                    .Descripción = ctrDescripción.Text
                End With

                ' Trabajamos con el hilo que graba información
                Dim args As New Argumentos With {.Operación = OperacionesEnum.GrabandoInformación}

                ' While a save is running, a second request is dropped and the controls stay
                ' locked until the running job ends.
                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(args)
                End If

            Case sender Is ctrCancelar
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Every exception is caught and returned inside Argumentos, so RunWorkerCompleted reads the
    ''' outcome from e.Result, not from e.Error. Keep this method free of control access.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim args As Argumentos = e.Argument

        Try
            ' Seleccionar la acción a ejecutar de acuerdo a la ejecución del hilo.
            Select Case args.Operación
                Case OperacionesEnum.Ninguna

                Case OperacionesEnum.GrabandoInformación
                    ' Ejecutaremos una opción diferente para guardar o actualizar registros...
                    ' De acuerdo a las operaciones en las que se ha involucrado el formulario se pude añadir o editar
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Crear
                            ' DatabaseAcción picks insert or update. Any other value writes
                            ' nothing but is still reported as a success below.
                            objRegistro.AddRecord()
                        Case DatabaseAcciónEnum.Actualizar
                            objRegistro.UpdateRecord()
                    End Select

            End Select

            ' This line is also reached for Ninguna, which counts as a successful run.
            args.OperaciónCorrecta = True
            e.Result = args
        Catch ex As Exception
            args.Excepción = ex
            args.HasExcepción = True
            args.OperaciónCorrecta = False
            e.Result = args
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Capturar los valores obtenidos durante la ejecución del hilo independiente
        Dim args As Argumentos = e.Result

        If args.OperaciónCorrecta Then
            ' Se estableció el estado sin cambios (respecto a si se guardó la información o no)
            Modificado = False

            ' Termino la tarea o tareas
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            ' Esto es porque fue explícito mandar a guardar. Sino pregunta si desea guardar y si lo desea
            ' manda a ejecutar la operación de nuevo
            Select Case args.Operación
                Case OperacionesEnum.Ninguna

                Case OperacionesEnum.GrabandoInformación
                    ' Acción Realizada
                    ChangeNotificación(MensajeCargaTerminada)

                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Me.Cursor = Cursors.Default

                    ' Estableciendo los dos indicadores de control
                    Modificado = False
                    ' Modificado is cleared first so that FormClosing does not ask about unsaved
                    ' changes; setting DialogResult to Yes then closes the dialog and tells the
                    ' caller the record was saved.
                    Me.DialogResult = DialogResult.Yes

            End Select
        Else
            ' Se verifica si hubo una excepción
            If args.HasExcepción Then
                ' Se verifica el tipo de excepción
                If (TypeOf args.Excepción Is MySqlException) = True Then
                    ' Acción Realizada
                    ChangeNotificación(MensajeCargaTerminada)

                    ' Se finalizan las llamadas
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ' Se indica al sistema que se puede usar el Mouse
                    Me.Cursor = Cursors.Default

                    ' A MySqlException is shown with its details; any other failure restores the
                    ' interface, is shown with its message and leaves the dialog open.
                    ShowErrorMessage(CType(args.Excepción, MySqlException), Me, MensajeErrorInesperado)
                Else
                    ' Acción Realizada
                    ChangeNotificación(MensajeCargaTerminada)

                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Me.Cursor = Cursors.Default

                    ShowErrorMessage(args.Excepción, Me, MensajeErrorInesperado)
                End If
            End If
        End If

        ' Ninguna means there was nothing to save; the action is reset and the form closes.
        If args.Operación = OperacionesEnum.Ninguna Then
            DatabaseAcción = DatabaseAcciónEnum.NoAction
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
