Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases

Namespace Formularios.Consultas
''' <summary>
''' Dialog that captures the name, type, paging option and description of a saved report or query
''' and writes it to the database on the background worker.
''' </summary>
Public Class Configurar

    ''' <summary>
    ''' Set by the caller before showing the form. When it is Nothing, a new Registro is built at
    ''' save time.
    ''' </summary>
    Public objRegistro As Registro
    ''' <summary>
    ''' Set by the caller to one of the module constants. It selects which report types are listed.
    ''' </summary>
    Public Módulo As String
    ''' <summary>
    ''' Database action in force before a failed save switched it to Buscar.
    ''' </summary>
    Private DatabaseAcciónPrevia As Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Buscar

#Region " Constructores y destructores "

    ''' <summary>
    ''' Módulo gets its initial value before InitializeComponent, so it is never unset while the
    ''' controls are built.
    ''' </summary>
    Public Sub New()

        ' InicializaCariables
        Me.Módulo = Constantes.MensajeValorInicial

        ' Llamada necesaria para el diseñador.
        Me.InitializeComponent()

        ' Agregaaquí cualquier inicialización después de la llamada a InitializeComponent().
        Me.InicializaControles()

        AddHandler Me.ToolBarItemActionChange, AddressOf Configurar_ToolBarItemActionChange

    End Sub

#End Region

#Region " Eventos de la forma "

    Private Sub Configurar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Cambiar el icono del mouse
        Me.Cursor = Cursors.WaitCursor

        ' Asignar las acciones especiales
        Me.AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Obtener la configuración de la forma
        Me.CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' A permission is granted when the listed parameter is absent. The presence of
        ' ParámetroEditar, for example, sets CanEdit to False.
        Me.CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' Agregar controles a la lista de bloqueo
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Cargar el origen de datos
        Dim Tipo As Type = Nothing
        ' Módulo must equal one of these four constants before Load runs, or Tipo stays Nothing
        ' when it is passed to GetItems.
        Select Case Me.Módulo
            Case Constantes.MóduloBancos
                Tipo = GetType(Enumeraciones.TipoReportesYConsultasBancosEnum)
            Case Constantes.MóduloInventarios
                Tipo = GetType(Enumeraciones.TipoReportesYConsultasInventariosEnum)
            Case Constantes.MóduloCompras
                Tipo = GetType(Enumeraciones.TipoReportesYConsultasComprasEnum)
            Case Constantes.MóduloVentas
                Tipo = GetType(Enumeraciones.TipoReportesYConsultasVentasEnum)
        End Select
        For Each Item As Core.Funciones.Enumeraciones.ItemStruct In Core.Funciones.Enumeraciones.GetItems(Tipo)
            ' Items with value 99 are never offered. In the inventory module, value 10 is skipped
            ' as well.
            If (Me.Módulo = Constantes.MóduloInventarios AndAlso Item.Valor = 10) Or Item.Valor = 99 Then Continue For
            ' The item value is the number as text, for example "3". The "SO" replacement is
            ' case-sensitive and runs after ToUpper, so it matches every "SO" in the upper-cased
            ' name.
            Me.ctrTipo.Items.Add(New DevComponents.DotNetBar.ComboBoxItem(CStr(Item.Valor), Item.Nombre.ToUpper.Replace("SO", "Completo")))
        Next

        ' Cambiar la acción de la forma
        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Muestra

        ' Cargar formularios
        Me.CargaFormularios()

        ' Mostrar la forma
        Me.Show()

        ' Actualizar la forma
        Me.Refresh()

    End Sub

    Private Sub Configurar_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Bloquear los controles
        Me.BloquearControles(True)

        ' Hacer visible la barra de progreso
        Me.ChangeProgresoControl(True)

        ' Cambiar el mensaje en la barra de estado
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)

        ' Actualizar la forma
        Me.Refresh()

        ' Mostrar la información
        Select Case Me.DatabaseAcción
            ' When adding, the Muestra branch resets every control to its default before the
            ' switch to Nuevo enables editing.
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Muestra
                Me.CargaFormularios()

            ' When updating, the Eliminar branch is the one that copies objRegistro into the
            ' controls, so objRegistro must be set before the form is shown. The switch to Nuevo
            ' that follows keeps the loaded values and only enables editing.
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Actualizar
                Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Eliminar
                Me.CargaFormularios()
        End Select

        ' Desbloquear los controles
        Me.DesbloquearControles(True)

        ' Hacer invisible la barra de progreso
        Me.ChangeProgresoControl(False)

        ' Cambiar la acción del formulario
        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Nuevo

        ' Cargar formularios
        Me.CargaFormularios()

        ' Cambiar el mensaje en la barra de estado
        Me.ChangeNotificación(Constantes.MensajeListoParaCapturarDatos)

        ' Cambiar el icono del mouse
        Me.Cursor = Cursors.Default

        ' Hacer el foco
        Me.ctrNombre.SelectAll()
        Me.ctrNombre.Focus()

    End Sub

    Private Sub Configurar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Si se presiona la tecla enter entonces pasar de control
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            ' Marcar la tecla como procesada
            e.Handled = True

            ' Evaluar el foco
            Select Case True
                Case Me.ActiveControl Is Me.ctrNombre
                    Me.ProcessTabKey(True)

                Case Me.ActiveControl Is Me.ctrTipo
                    Me.ProcessTabKey(True)

                Case Me.ActiveControl Is Me.ctrUsarPaginación
                    Me.ProcessTabKey(True)

                ' Enter in the description returns focus to the name instead of tabbing on, so
                ' Enter cycles through the four fields.
                Case Me.ActiveControl Is Me.ctrDescripción
                    Me.ctrNombre.Focus()

            End Select

        End If

    End Sub

    Private Sub Configurar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Validar que no se este ejecutando nada en el background worker
        If Me.ctrBackgroundWorker.IsBusy Then
            ' Closing is refused while a save is running, so the worker never finishes against a
            ' closed form.
            e.Cancel = True
            Exit Sub
        End If

        ' Guardar la información en caso de no haberse guardado
        If Me.Modificado Then
            ' Closing goes ahead only on Yes. The default button is the second one, so pressing
            ' Enter keeps the form open.
            If Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeModificacion, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "Guardar", True).Resultado <> DialogResult.Yes Then
                e.Cancel = True
                If Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Buscar Then Me.DatabaseAcción = Me.DatabaseAcciónPrevia
                Exit Sub
            End If
        End If

    End Sub

#End Region

#Region " Eventos de los controles "

    Private Sub Configurar_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged


    End Sub

#End Region

#Region " Métodos y funciones "

    Private Sub CargaFormularios()

        Select Case Me.FormularioAcción

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Muestra

                ' Desbloquear controles
                ChangeToolBarButtonState(False, True, False, False, False, False, False)

                ' Cambiar el estado de los controles
                Me.ctrNombre.Enabled = False
                Me.ctrTipo.Enabled = False
                Me.ctrUsarPaginación.Enabled = False
                Me.ctrDescripción.Enabled = False

                ' Cargar la informaciór inicial
                Me.ctrNombre.Text = Constantes.MensajeValorInicial
                ' The list may be empty if every item was filtered out, so an index is set only
                ' when items exist.
                If Me.ctrTipo.Items.Count > 0 Then Me.ctrTipo.SelectedIndex = 0
                Me.ctrUsarPaginación.Value = True
                Me.ctrDescripción.Text = Constantes.MensajeValorInicial

                ' Evaluar el estado de la forma
                Me.ctrNombre_TextChanged(Me.ctrNombre, EventArgs.Empty)

                ' Cambiar el valor de la bandera de modificación
                Me.Modificado = False

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Nuevo

                ' Desbloquear controles
                ChangeToolBarButtonState(Me.CanEdit, True, False, False, False, False, False)

                ' Cambiar el estado de los controles
                Me.ctrNombre.Enabled = True
                ' The type can only be chosen while adding a record.
                Me.ctrTipo.Enabled = (Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar)
                Me.ctrUsarPaginación.Enabled = True
                Me.ctrDescripción.Enabled = True
                ' Desde aquí sus cambios cuentan como captura (ctrNombre_TextChanged lee Tag).
                Me.ctrNombre.Tag = True : Me.ctrTipo.Tag = True : Me.ctrUsarPaginación.Tag = True : Me.ctrDescripción.Tag = True

                ' Evaluar el estado de la forma
                Me.ctrNombre_TextChanged(Me.ctrNombre, EventArgs.Empty)

                ' Cambiar el valor de la bandera de modificación
                Me.Modificado = False

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Eliminar

                ' Desbloquear controles
                Me.ChangeToolBarButtonState(False, True, False, False, False, False, False)

                ' Cambiar el estado de los controles
                Me.ctrNombre.Enabled = False
                Me.ctrTipo.Enabled = False
                Me.ctrUsarPaginación.Enabled = False
                Me.ctrDescripción.Enabled = False

                ' Obtener la información
                With Me.objRegistro

                    ' Cargar los datos
                    Me.ctrNombre.Text = .Nombre
                    If Me.ctrTipo.Items.Count > 0 Then Me.ctrTipo.SelectedIndex = 0
                    Dim Index As Integer = 0
                    For Each Item As Object In Me.ctrTipo.Items
                        ' Value holds the text from CStr while Tipo is a Short, so the comparison
                        ' is late-bound. If nothing matches, the first item chosen above stays
                        ' selected.
                        If Item.Value = .Tipo Then
                            Me.ctrTipo.SelectedIndex = Index
                            Exit For
                        End If
                        Index += 1
                    Next
                    Me.ctrUsarPaginación.Value = .UsarPaginación
                    Me.ctrDescripción.Text = .Descripción

                End With

                ' Evaluar el estado de la forma
                Me.ctrNombre_TextChanged(Me.ctrNombre, EventArgs.Empty)

                ' Cambiar el valor de la bandera de modificación
                Me.Modificado = False

        End Select

    End Sub

    Private Sub CambiaNotificación(ByVal Mensaje As String)


    End Sub

    Private Overloads Sub ChangeToolBarButtonState(Optional ByVal Guardar As Boolean = True, _
                                                   Optional ByVal Cerrar As Boolean = True, _
                                                   Optional ByVal Agregar As Boolean = True, _
                                                   Optional ByVal Editar As Boolean = True, _
                                                   Optional ByVal Eliminar As Boolean = True, _
                                                   Optional ByVal Buscar As Boolean = True, _
                                                   Optional ByVal Imprimir As Boolean = True)

        ' Asignar el valor a los botones de la barra de herramientas
        Me.ctrToolItemSave.Enabled = Guardar
        ' The bottom Save and Cancel buttons always mirror the enabled state of the toolbar Save
        ' and Close items.
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = Cerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        ' Items hidden in the designer stay disabled whatever value is passed.
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, Agregar)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, Editar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, Eliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, Buscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, Imprimir)

    End Sub

#End Region

#Region " Eventos privados "

    Private Sub ctrNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.GotFocus, ctrTipo.GotFocus, ctrUsarPaginación.GotFocus, ctrDescripción.GotFocus

        ' Mostrar los caracteres disponibles
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ' The status bar shows the text length, then the caret position. For "ABC" with the
            ' caret at the end, it reads "3 ° 3".
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " ° " & FormatNumber(sender.SelectionStart, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub

    Private Sub ctrNombre_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.LostFocus, ctrTipo.LostFocus, ctrUsarPaginación.LostFocus, ctrDescripción.LostFocus

        ' Ocultar los caracteres disponibles
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If

    End Sub

    Private Sub ctrNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.TextChanged, ctrTipo.SelectedIndexChanged, ctrUsarPaginación.ValueChanged, ctrDescripción.TextChanged

        ' Tag is read late-bound and must convert to Boolean. Events count as edits only while it
        ' evaluates True, so changes made while it is False leave Modificado and CanSave
        ' untouched.
        If Not sender.Tag Then
            Exit Sub
        End If

        ' Poner la forma como modificada
        Me.Modificado = True

        ' Mostrar los caracteres disponibles
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " ° " & FormatNumber(sender.SelectionStart, 0)
        End If

        ' Evaluar el modo
        If Me.Módulo = Constantes.MóduloInventarios Then
            ' In the inventory and sales modules, paging is turned off only when the type locks
            ' it. Paging is locked only for the listed type. SelectedItem must not be Nothing
            ' here, or the late-bound Value access fails.
            Me.ctrUsarPaginación.Enabled = Me.ctrTipo.SelectedItem.Value <> Enumeraciones.TipoReportesYConsultasInventariosEnum.Números_De_Serie
            If Not Me.ctrUsarPaginación.Enabled Then Me.ctrUsarPaginación.Value = False

        ElseIf Me.Módulo = Constantes.MóduloVentas Then
            Me.ctrUsarPaginación.Enabled = Me.ctrTipo.SelectedItem.Value <> Enumeraciones.TipoReportesYConsultasVentasEnum.Movimientos
            If Not Me.ctrUsarPaginación.Enabled Then Me.ctrUsarPaginación.Value = False

        End If

        ' Cambiar el mensaje en la barra de estado
        Me.ChangeNotificación(Constantes.MensajeListoParaCapturarDatos)

        ' Definir si se puede guardar
        Me.CanSave = Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Nuevo
        ' Saving needs the Nuevo action, a trimmed name different from MensajeValorInicial, and a
        ' selected type. The description may stay at its initial value.
        Me.CanSave = Me.CanSave AndAlso Me.ctrNombre.Text.Trim <> Constantes.MensajeValorInicial
        Me.CanSave = Me.CanSave AndAlso Me.ctrTipo.SelectedItem IsNot Nothing
        Me.ctrGuardar.Enabled = Me.CanSave

    End Sub

    Private Sub GuardarCerrar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

        ' Verificar que el botón esté habilitado
        If Not sender.Enabled Then Exit Sub

        ' Revisar que botón se presiono
        Select Case True
            Case sender Is Me.ctrGuardar

                ' Bloquear controles
                Me.BloquearControles(True)

                ' Hacer visible la barra de progreso
                Me.ChangeProgresoControl(True)

                ' Cambiar el mensaje en la barra de estado
                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)

                ' Actualizar la forma
                Me.Refresh()

                ' Si es nuevo objeto entonces crear el objeto
                If Me.objRegistro Is Nothing Then
                    ' A record passed in by the caller is updated in place. Only an empty
                    ' objRegistro leads to a new one.
                    Me.objRegistro = New Registro
                    Me.objRegistro.Módulo = Me.Módulo
                    ' Módulo and Tipo are written only when a new Registro is created here. An
                    ' existing record keeps both, which matches the type combo being locked when
                    ' updating.
                    Me.objRegistro.Tipo = CShort(Me.ctrTipo.SelectedItem.Value)
                End If

                ' Actualizar los datos en el objeto
                With Me.objRegistro
                    .Nombre = Me.ctrNombre.Text
                    .UsarPaginación = Me.ctrUsarPaginación.Value
                    .Descripción = Me.ctrDescripción.Text
                End With

                ' Crear el argumento
                Dim argumento As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}

                ' Ejecutar el background worker
                If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(argumento)
                Return

            Case sender Is Me.ctrCancelar
                ' For a modal dialog, setting DialogResult starts the close, which passes through
                ' FormClosing and its unsaved-changes prompt.
                Me.DialogResult = DialogResult.Cancel
                Return

        End Select

    End Sub

    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        ' Obtener los argumentos
        Dim argumentos As BackgroundWorker.Argumentos = e.Argument

        ' Verificar el tipo de trabajo
        Try

            ' Every exception is caught and stored in argumentos rather than rethrown.
            ' RunWorkerCompleted therefore reads e.Result and never e.Error.
            Select Case argumentos.Operación

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' Validar tipo de movimiento
                    Select Case Me.DatabaseAcción

                        ' Agregar el registro
                        Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                            Me.objRegistro.AddRecord()

                        ' Actualizar registro
                        Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Actualizar
                            Me.objRegistro.UpdateRecord()

                    End Select

            End Select

            ' Cambiar el valor del resultado
            argumentos.OperaciónCorrecta = True
            e.Result = argumentos

        Catch ex As Exception

            ' Cambiar el valor del resultado
            argumentos.Excepción = ex
            argumentos.HasExcepción = True
            argumentos.OperaciónCorrecta = False
            ' The same argumentos object is returned on failure, so Operación is still available
            ' for the closing logic in RunWorkerCompleted.
            e.Result = argumentos

        End Try

    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        ' Obtener los argumentos
        Dim argumentos As BackgroundWorker.Argumentos = e.Result

        ' Validar si la operación fue correcta. hasta este punto todas las 
        ' propiedades y métodos que se tengan que accesar deberán ser de 
        ' sólo lectura, es decir, no cambiarán el contenido de las mismas
        If argumentos.OperaciónCorrecta Then

            ' Cambiar la bandera de modificación
            Me.Modificado = False

            ' Ocultar la barra de progreso
            Me.ChangeProgresoControl(False)

            ' Desbloquear controles
            Me.DesbloquearControles(True)

            ' Verificar la operación realizada
            Select Case argumentos.Operación

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' Avisar al usuario
                    Me.ChangeNotificación(Constantes.MensajeListoParaCapturarDatos)

                    ' Ocultar la barra de progreso
                    Me.ChangeProgresoControl(False)

                    ' Desbloquear controles
                    Me.DesbloquearControles(True)

                    ' Cambiar el puntero del mouse
                    Me.Cursor = Cursors.Default

                    ' Cambiar la bandera de modificación
                    Me.Modificado = False

                    ' Asignar el valor de resultado
                    Me.DialogResult = DialogResult.Yes
                    ' This Return skips the closing block at the end of the method, so a
                    ' successful save closes the form only through DialogResult = Yes. Modificado
                    ' is already False, so no unsaved-changes prompt appears.
                    Return

            End Select

        Else

            ' Validar que se haya presentado alguna excepción
            If argumentos.HasExcepción Then

                ' Evaluar el tipo de excepción
                If TypeOf argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    '
                    ' Nota: esta excepción es salvable cuando el nombre esta duplicado
                    '

                    ' Avisar al usuario
                    Me.ChangeNotificación(Constantes.MensajeListoParaCapturarDatos)

                    ' Ocultar la barra de progreso
                    Me.ChangeProgresoControl(False)

                    ' Desbloquear controles
                    Me.DesbloquearControles(True)

                    ' Cambiar el puntero del mouse
                    Me.Cursor = Cursors.Default

                    ' Mostrar el mensaje de error
                    Mensajes.ShowErrorMessage(CType(argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)

                Else

                    ' Avisar al usuario
                    Me.ChangeNotificación(Constantes.MensajeListoParaCapturarDatos)

                    ' Ocultar la barra de progreso
                    Me.ChangeProgresoControl(False)

                    ' Desbloquear controles
                    Me.DesbloquearControles(True)

                    ' Cambiar el puntero del mouse
                    Me.Cursor = Cursors.Default

                    ' Mostrar el mensaje de error
                    Mensajes.ShowErrorMessage(argumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True)

                End If

            End If

        End If

        ' Cambiar la acción de la base de datos
        If argumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación Then
            ' Buscar is set so that a DatabaseAcción check during the close does not treat this
            ' record as still being added or updated.
            Me.DatabaseAcciónPrevia = Me.DatabaseAcción
            Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Buscar
            ' This block runs only after a failed save. Modificado is still True there, so
            ' FormClosing asks the user again and the form stays open unless the answer is Yes.
            Me.Close()
        End If

    End Sub


#End Region

End Class
End Namespace
