Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports ModificadoresSqlEnum = ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum

Namespace Formularios.SAT
Public Class FormasDePago

    ''' <summary>
    ''' Read once in the constructor from the style of the code box. It stays Nothing when that
    ''' style defines no icon color, and then the constructor leaves the search icon in its original
    ''' colors.
    ''' </summary>
    Private ColorIconoBúsqueda As Object = Nothing

#Region "Constructores"

    ''' <summary>
    ''' The search button image is shrunk to 12x12. It is recolored only when the style provides an
    ''' icon color.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializa los controles del formulario.
        InicializaControles()

        ' Ajusta el tamaño de la imagen en los botones de los controles
        ' de búsqueda.
        ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.BuscarPequeño_16x16, 12, 12)

        ' Obtenemos el color del icono.
        ColorIconoBúsqueda = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), Constantes.PropiedadColorIcono)

        ' Revisamos si se obtuvo algún color.
        If ColorIconoBúsqueda IsNot Nothing Then

            ' Cambiamos el color del icono de búsqueda del control.
            ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorIconoBúsqueda, True)

        End If

    End Sub

#End Region

#Region "Métodos"

#Region "Métodos privados"

    Private Sub FormasDePago_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Cambiamos el cursor.
        Me.Cursor = Cursors.WaitCursor

        ' Obtenemos los parámetros de autorización.
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' The action parameter list holds denials, not grants. A user may add unless the list
        ' contains ParámetroAgregar. The same rule applies to editing and deleting below.
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ' Deshabilitamos los botones de acuerdo con los siguientes parámetros:
        ' + Si no tiene permiso para agregar.
        ' + Si no tiene permisos para editar.
        ' + Si no tiene permisos para eliminar.
        With ctrToolBar

            ' Nuevo.
            ctrToolItemNew.Enabled = CanAddNew

            ' Editar.
            ctrToolItemEdit.Enabled = CanEdit

            ' Eliminar.
            ctrToolItemDelete.Enabled = CanDelete

        End With

        ' Agregamos los controles a modificar.
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' Formulario de trabajo
        FormularioAcción = FormularioAcciónEnum.VerInformaciónGeneral

        ' Habilitamos los controles del formulario, dependiendo del
        ' estado en el que se encuentre.
        HabilitaControles()

        ' Mostramos el formulario.
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Runs once the form is visible. It settles which database action the screen starts in. When
    ''' no action is allowed, it disables the code box instead.
    ''' </summary>
    Private Sub FormasDePago_OnAceptar(sender As Object, e As EventArgs) Handles Me.Shown

        ' Cambiamos el cursor.
        Me.Cursor = Cursors.WaitCursor

        ' Cambiamos la notificación.
        ChangeNotificación(MensajeCargandoInformación)

        ' Actualizamos el formulario, para mostrar los cambios.
        Me.Refresh()

        ' Establecemos los permisos de la acción.
        Select Case DatabaseAcción

            Case DatabaseAcciónEnum.NoDefinida

                ' Validamos los permisos de la ventana.
                Select Case True
                    ' Select Case True takes the first permission that holds. With no action
                    ' preset, the order of preference is add, then edit, then delete.
                    Case CanAddNew : DatabaseAcción = DatabaseAcciónEnum.AgregarInformación
                    Case CanEdit : DatabaseAcción = DatabaseAcciónEnum.EditarInformación
                    Case CanDelete : DatabaseAcción = DatabaseAcciónEnum.EliminarInformación
                End Select

            ' A preset action is reset and chosen again, so a mode the user has no permission for
            ' never survives. For add, the order of preference is the same as with no action.
            Case DatabaseAcciónEnum.AgregarInformación

                ' Cambiamos la acción.
                DatabaseAcción = DatabaseAcciónEnum.NoDefinida

                ' Validamos los permisos de la ventana.
                Select Case True
                    Case CanAddNew : DatabaseAcción = DatabaseAcciónEnum.AgregarInformación
                    Case CanEdit : DatabaseAcción = DatabaseAcciónEnum.EditarInformación
                    Case CanDelete : DatabaseAcción = DatabaseAcciónEnum.EliminarInformación
                End Select

            ' Edit keeps edit when allowed. Otherwise it falls back to delete, then to add.
            Case DatabaseAcciónEnum.EditarInformación

                ' Cambiamos la acción.
                DatabaseAcción = DatabaseAcciónEnum.NoDefinida

                ' Validamos los permisos de la ventana.
                Select Case True
                    Case CanEdit : DatabaseAcción = DatabaseAcciónEnum.EditarInformación
                    Case CanDelete : DatabaseAcción = DatabaseAcciónEnum.EliminarInformación
                    Case CanAddNew : DatabaseAcción = DatabaseAcciónEnum.AgregarInformación
                End Select

            ' Delete keeps delete when allowed. Otherwise it falls back to add, then to edit.
            Case DatabaseAcciónEnum.EliminarInformación

                ' Cambiamos la acción.
                DatabaseAcción = DatabaseAcciónEnum.NoDefinida

                ' Validamos los permisos de la ventana.
                Select Case True
                    Case CanDelete : DatabaseAcción = DatabaseAcciónEnum.EliminarInformación
                    Case CanAddNew : DatabaseAcción = DatabaseAcciónEnum.AgregarInformación
                    Case CanEdit : DatabaseAcción = DatabaseAcciónEnum.EditarInformación
                End Select

            ' Print and any other action pass through unchanged, so they also reach the branch
            ' below that switches to search mode.
            Case DatabaseAcciónEnum.Imprimir


            Case Else

        End Select

        ' Si hay alguna acción establecida.
        If DatabaseAcción <> DatabaseAcciónEnum.NoDefinida Then

            ' Dependiendo de la acción cambiamos el formulario.
            CambiaDatabaseAcción()

            ' Establecemos el foco en el control correcto.
            FormularioAcción = FormularioAcciónEnum.EscribirBúsqueda

            ' Habilitamos los controles del formulario, dependiendo del
            ' estado en el que se encuentre.
            HabilitaControles()

        Else

            ' Quitamos el foco del control.
            ctrCódigo.Enabled = False

        End If

        ' Cambiamos la notificación.
        ChangeNotificación(MensajeListoParaProcesar)

        ' Restauramos el cursor.
        Me.Cursor = Cursors.Default

        ' Ponemos el foco en el código.
        If ctrCódigo.Enabled Then ctrCódigo.Focus()

    End Sub

    ''' <summary>
    ''' Enter is marked handled whichever control has focus, so it never reaches the form's default
    ''' key processing.
    ''' </summary>
    Private Sub FormasDePago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        ' Verificamos que la tecla presionada fuese Enter.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            ' Cancelamos el evento.
            e.Handled = True

            ' Cancelamos el evento.
            Select Case Me.ActiveControl Is ctrCódigo
                Case True

                Case False
                    Select Case Me.ActiveControl Is ctrNombre
                        Case True

                        Case False

                    End Select
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Closing is refused while the worker runs. In an add, edit or delete mode, closing from a
    ''' filled-in record does not leave the form: it discards the record and returns to code entry.
    ''' The form only really closes from code entry, or when no action is set.
    ''' </summary>
    Private Sub FormasDePago_Cerrando(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Validamos que no estemos ejecutando ninguna tarea y
        ' que se está tratando de cerrar el formulario inadvertidamente.
        If ctrBackgroundWorker.IsBusy Then

            ' Bloqueamos el evento.
            e.Cancel = True

        Else

            ' Validamos si regresamos a modo de edición o nos estamos
            ' saliendo del formulario.
            If DatabaseAcción <> DatabaseAcciónEnum.NoDefinida Then

                ' Validamos si la información fue modificada en el formulario.
                If Modificado AndAlso FormularioAcción <> FormularioAcciónEnum.EscribirBúsqueda Then

                    ' Mostramos el mensaje indicando que el
                    ' documento fue modificado, y cancelamos el evento
                    ' si requiere ser guardado previamente.
                    If Mensajes.ShowNotSaveMessage(Me, MensajeCerrarFormularioNoAceptar, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado <> Windows.Forms.DialogResult.Yes Then

                        ' Cancelamos el evento “Closing”.
                        e.Cancel = True

                        ' Salimos de la función.
                        Exit Sub

                    End If

                End If

                ' Revisamos si estamos no estamos en la apertura  o consulta.
                If FormularioAcción <> FormularioAcciónEnum.EscribirBúsqueda Then

                    ' Regresamos a modo de edición.
                    FormularioAcción = FormularioAcciónEnum.VerInformaciónGeneral
                    ' This first step clears the texts, the record and the modified flag. The next
                    ' step then re-enables the code box.
                    HabilitaControles()

                    ' Cambiamos el comportamiento.
                    FormularioAcción = FormularioAcciónEnum.EscribirBúsqueda
                    HabilitaControles()

                    ' Quitamos el foco de los controles.
                    ctrCódigo.Focus()

                    ' Cancelamos el evento.
                    e.Cancel = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Drives the screen through its four states. Every branch calls the TextChanged handler on
    ''' purpose and then forces Modificado back to False, because that handler may set it.
    ''' </summary>
    Private Sub HabilitaControles()

        ' Validamos el formulario.
        Select Case FormularioAcción

            ' Clears the record and both texts, so a partly entered or loaded record does not
            ' carry over into the next search.
            Case FormularioAcciónEnum.VerInformaciónGeneral

                ' Habilitamos los botones de la forma de trabajo.
                HabilitaControlesEnmarcados(False, True, False, False, False, False, False)

                ' Limpiamos la clase.
                objRegistro = Nothing

                ' Deshabilitamos el control de búsqueda.
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                ' Limpiamos los textos.
                ctrCódigo.Text = Constantes.Nada
                ctrNombre.Text = Constantes.Nada

                ' Ejecutamos el evento.
                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)

                ' Ponemos la bandera en Falso.
                Modificado = False


            ' Toolbar new, edit and delete follow permissions. Search is offered only in edit or
            ' delete mode, and only when CanSearch allows it.
            Case FormularioAcciónEnum.EscribirBúsqueda

                ' Habilitamos los botones de la forma de trabajo.
                HabilitaControlesEnmarcados(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.EditarInformación OrElse DatabaseAcción = DatabaseAcciónEnum.EliminarInformación), False)

                ' Habilitamos el control de búsqueda.
                ctrCódigo.Enabled = True
                ctrNombre.Enabled = False

                ' Disparamos los eventos.
                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)

                ' Ponemos la bandera en Falso.
                Modificado = False

            ' Editing state: only the name is enabled. Save needs CanSave and a name that is not
            ' blank after trimming.
            Case FormularioAcciónEnum.VerInformación

                ' Habilitamos los botones de la forma de trabajo.
                HabilitaControlesEnmarcados(CanSave AndAlso ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                ' Deshabilitamos el control de búsqueda.
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = True

                ' Disparamos los eventos.
                ctrCódigo_TextChanged(ctrNombre, EventArgs.Empty)

                ' Ponemos la bandera en Falso.
                Modificado = False

            Case FormularioAcciónEnum.MostrarInformación

                ' Habilitamos los botones de la forma de trabajo.
                HabilitaControlesEnmarcados(False, True, False, False, False, False, False)

                ' Habilitamos el control de búsqueda.
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                ' Requires objRegistro to be set before this state is entered. The controls are
                ' filled from it.
                With Me.objRegistro

                    ' Modificamos los controles con valores de
                    ' la clase.
                    ctrCódigo.Text = .Código
                    ctrNombre.Text = .Nombre

                End With

                ' Ejecutamos el evento.
                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)

                ' Ponemos la bandera en falso.
                Modificado = False

        End Select

    End Sub

    ''' <summary>
    ''' Add mode shows the plain search icon. Edit and delete show the box-with-magnifier icon. Both
    ''' are recolored with the stored icon color when the style has one.
    ''' </summary>
    Private Sub CambiaDatabaseAcción() Handles Me.DatabaseActionChanged

        ' Validamos los modos en el que se puede
        ' encontrar la base de datos.
        Select Case DatabaseAcción

            Case DatabaseAcciónEnum.AgregarInformación

                ' Cambiamos la imagen del botón de búsqueda.
                ctrCódigo.ButtonCustom.Image = If(ColorIconoBúsqueda Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.BuscarPequeño_16x16, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.BuscarPequeño_16x16, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorIconoBúsqueda, True))

            Case DatabaseAcciónEnum.EditarInformación

                ' Cambiamos la imagen del botón de búsqueda.
                ctrCódigo.ButtonCustom.Image = If(ColorIconoBúsqueda Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.CajaConLupa_16x16, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.CajaConLupa_16x16, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorIconoBúsqueda, True))

            Case DatabaseAcciónEnum.EliminarInformación

                ' Cambiamos la imagen del botón de búsqueda.
                ctrCódigo.ButtonCustom.Image = If(ColorIconoBúsqueda Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.CajaConLupa_16x16, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.CajaConLupa_16x16, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorIconoBúsqueda, True))

        End Select

    End Sub

    Private Sub FormasDePago_ToolBarItemActionChange(Acción As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' The bottom Guardar and Cancelar buttons mirror the toolbar Save and Close items. A hidden
    ''' toolbar item is always disabled, whatever the argument. Save, Close, Search and Print are
    ''' hidden in the designer.
    ''' </summary>
    Private Sub HabilitaControlesEnmarcados(Optional Guardar As Boolean = True, Optional Cerrar As Boolean = True, Optional Nuevo As Boolean = True, Optional Editar As Boolean = True, Optional Eliminar As Boolean = True, Optional Buscar As Boolean = True, Optional Imprimir As Boolean = True)

        ' Guardar.
        ctrToolItemSave.Enabled = Guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ' Cancelar
        ctrToolItemClose.Enabled = Cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' Nuevo.
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, Nuevo)

        ' Editar.
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, Editar)

        ' Eliminar.
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, Eliminar)

        ' Buscar.
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, Buscar)

        ' Imprimir.
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, Imprimir)

    End Sub

    Private Sub ctrCódigo_EsperandoSelección(sender As Object) Handles ctrCódigo.EsperandoSelección

        ' Cambiamos el texto de la notificación.
        ChangeNotificación(MensajeEsperandoSelección)

    End Sub

    ''' <summary>
    ''' The parameter shadows the field. The field is set first, so a Nothing selection clears the
    ''' current record. In add mode a selection changes nothing else.
    ''' </summary>
    Private Sub ctrCódigo_RegistroChanged(sender As Object, objRegistro As Object) Handles ctrCódigo.RegistroChanged
        Me.objRegistro = objRegistro
        If Me.objRegistro Is Nothing Then

            ' Cambiamos el texto de la notificación.
            ChangeNotificación(MensajeListoParaProcesar)

            ' Validamos si podemos poner el foco en el control
            ' de problema.
            If ctrCódigo.Enabled Then

                ' Ponemos el foco en el control.
                ctrCódigo.Focus()

            End If

        Else
            Select Case DatabaseAcción
                ' The order matters. MostrarInformación fills both boxes from the record, then
                ' VerInformación enables the name and re-evaluates save against the loaded name.
                Case DatabaseAcciónEnum.EditarInformación

                    ' Cambiamos el código de automatización de comportamiento.
                    FormularioAcción = FormularioAcciónEnum.MostrarInformación : HabilitaControles()

                    ' Colocamos la clase en la memoria.
                    Me.objRegistro = objRegistro

                    ' Cambiamos al código de automatización de comportamiento
                    FormularioAcción = FormularioAcciónEnum.VerInformación : HabilitaControles()


                    ' Ponemos el foco en el control.
                    ctrNombre.Focus()

                ' The record is shown read-only before the confirmation prompt. Yes deletes in the
                ' background. No clears the selection and goes back to code entry.
                Case DatabaseAcciónEnum.EliminarInformación

                    ' Cambiamos el código de automatización de comportamiento.
                    FormularioAcción = FormularioAcciónEnum.MostrarInformación : HabilitaControles()

                    ' Colocamos la clase en la memoria.
                    Me.objRegistro = objRegistro

                    ' Si marcó que sí, eliminamos.
                    If ShowEliminarRegistro(Me.objRegistro, Me, 0).Resultado = Windows.Forms.DialogResult.Yes Then

                        ' Bloqueamos el formulario.
                        BloquearControles(True)

                        ' Modificamos el porcentaje.
                        ChangeProgresoControl(True, True)

                        ' Informamos que estamos buscando.
                        ChangeNotificación(MensajeEliminandoInformación)

                        ' Actualizamos el formulario.
                        Me.Refresh()

                        ' Creamos los argumentos que ocuparemos.
                        Dim Argumentos As New JALRINIX.Clases.BackgroundWorker.Argumentos

                        ' Establecemos los argumentos.
                        Argumentos.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación

                        ' Ejecutamos la búsqueda de información
                        ' en el servidor.
                        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(Argumentos)

                    Else
                        ' Colocamos la clase en la memoria.
                        ctrCódigo.RegistroSeleccionado = Nothing

                        ' Obtenemos la información original.
                        FormularioAcción = FormularioAcciónEnum.VerInformaciónGeneral : HabilitaControles()

                        ' Cambiamos al código de automatización de comportamiento
                        FormularioAcción = FormularioAcciónEnum.EscribirBúsqueda : HabilitaControles()

                        ' Ponemos el foco.
                        ctrCódigo.Focus()

                    End If

            End Select

        End If


    End Sub

    Private Sub ctrCódigo_IniciarBúsqueda(sender As Object) Handles ctrCódigo.IniciarBúsqueda

        ' Llamamos la función necesaria para llamar
        ' el proceso de búsqueda.
        ctrCódigo.PerformButtonCustomClick()

    End Sub

    ''' <summary>
    ''' In add mode with an empty code box, nothing happens. In edit or delete mode with a blank
    ''' code, a picker over all records opens on the UI thread. Any other case searches in the
    ''' background.
    ''' </summary>
    Private Sub ctrCódigo_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrCódigo.ButtonCustomClick

        ' Primero, validamos que el botón esté habilitado.
        If ctrCódigo.ButtonCustom.Enabled Then

            ' Revisamos si estamos en modo de edición y si hay
            ' texto, mandamos directamente la búsqueda.
            If DatabaseAcción <> DatabaseAcciónEnum.AgregarInformación OrElse ctrCódigo.Text.Trim.Length <> 0 Then

                ' Revismos si hay texto buscamos, caso contrario
                ' enviamos a buscar todos los registros.
                If DatabaseAcción <> DatabaseAcciónEnum.AgregarInformación AndAlso ctrCódigo.Text.Trim.Length = 0 Then

                    ' Buscamos el registro deseado.
                    Me.objRegistro = BuscarRegistro(Me, AplicacionesEnum.SATFORPAG, ModificadoresSqlEnum.Like, "%", 0, "", False)

                    ' Revismos si el usuario seleccionó alguna opción.
                    If Me.objRegistro IsNot Nothing Then

                        ' Revisamos si en la clase tenemos un registro.
                        ctrCódigo.RegistroSeleccionado = Me.objRegistro

                        ' Actualizamos el control.
                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)

                    End If
                Else

                    ' Bloqueamos el formulario.
                    BloquearControles(True)

                    ' Modificamos el porcentaje.
                    ChangeProgresoControl(True, True)

                    ' Informamos que estamos buscando.
                    ChangeNotificación(MensajeBuscandoInformación)

                    ' Actualizamos el formulario.
                    Me.Refresh()

                    ' Creamos los argumentos que ocuparemos.
                    Dim Argumentos As New JALRINIX.Clases.BackgroundWorker.Argumentos

                    ' Validmos los permisos de la acción.
                    If DatabaseAcción <> DatabaseAcciónEnum.AgregarInformación OrElse ctrCódigo.Text.Length <> 0 Then

                        ' Establecemos los argumentos.
                        Argumentos = New JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}

                    End If

                    ' Ejecutamos la búsqueda de información
                    ' en el servidor.
                    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(Argumentos)

                End If

            End If

        End If

    End Sub

    Private Sub ctrNombre_GotFocus(sender As Object, e As System.EventArgs) Handles ctrNombre.GotFocus, ctrCódigo.GotFocus

        ' The counter is shown only for TextBoxX or PasswordTextBoxX senders. For example, 3
        ' characters in the code box with MaxLength 10 reads "3 de 10".
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then

            ' Notificamos el avance de los caracteres.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CType(sender, Object).Text.Length, 0) & " de " & FormatNumber(CType(sender, Object).MaxLength, 0)

            ' Revisamos el formato de visualización del contador.
            If Not ctrStatusBarCaracteresDisponibles.Visible Then ctrStatusBarCaracteresDisponibles.Visible = True : ctrStatusBar.RecalcLayout()

        End If

    End Sub

    Private Sub ctrNombre_LostFocus(sender As Object, e As EventArgs) Handles ctrNombre.LostFocus, ctrCódigo.LostFocus

        If ctrStatusBarCaracteresDisponibles.Visible Then ctrStatusBarCaracteresDisponibles.Visible = False : ctrStatusBar.RecalcLayout()

    End Sub

    ''' <summary>
    ''' Handles both text boxes. It reads Modificado and MaxLength late-bound, so the sender must
    ''' expose them at run time. It does nothing unless the sender reports itself modified.
    ''' </summary>
    Private Sub ctrCódigo_TextChanged(sender As Object, e As System.EventArgs) Handles ctrNombre.TextChanged, ctrCódigo.TextChanged

        ' Validamos que el control haya sido modificado.
        If Not CType(sender, Object).Modificado Then Exit Sub

        ' Establecemos la bandera.
        Modificado = True

        ' Revisamos los controles que tiene el texto en el formulario,
        ' de acuerdo con los siguientes parámetros:
        ' + Si el control es de tipo “TextBox” lanzamos la alerta.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then

            ' Notificamos el avance de los caracteres.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CType(sender, Object).Text.Length, 0) & " de " & FormatNumber(CType(sender, Object).MaxLength, 0)

        End If

        ' Cambiamos la notificación
        ChangeNotificación(MensajeListoParaProcesar)

        ' Validamos si puede guardar o ya se encuentra listo
        ' para hacerlo.
        CanSave = (FormularioAcción = FormularioAcciónEnum.VerInformación)
        ' Save requires the editing state and a name that is not blank. A name of only spaces
        ' trims to empty and keeps save disabled.
        CanSave = CanSave AndAlso ctrNombre.Text.Trim <> Constantes.Nada

        ' Modificamos el botón de guardado.
        ctrGuardar.Enabled = CanSave

    End Sub

    ''' <summary>
    ''' Handles both bottom buttons. A click is ignored unless the sender's late-bound CancelClick
    ''' is true.
    ''' </summary>
    Private Sub ctrGuardar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

        ' Validamos el estado del botón.
        If Not CType(sender, Object).CancelClick Then Exit Sub

        ' Variable auxiliar para guardar desactivado.
        Select Case True
            Case sender Is ctrGuardar

                ' Bloqueamos el formulario.
                BloquearControles(True)

                ' Modificamos el porcentaje.
                ChangeProgresoControl(True, True)

                ' Informamos que estamos guardando.
                ChangeNotificación(MensajeGrabandoInformación)

                ' Actualizamos el formulario.
                Me.Refresh()

                ' Modificamos los datos de la clase.
                If objRegistro Is Nothing Then

                    ' Colocamos los datos principales.
                    objRegistro = New Database.Módulos.Sat.FormaDePago.Registro
                    ' A new record is built only in add mode, where no record was loaded. The code
                    ' is trimmed. In edit mode the loaded record keeps its code and only the name
                    ' is replaced, untrimmed.
                    objRegistro.Código = ctrCódigo.Text.Trim

                End If

                ' Llenamos el resto de la información.
                objRegistro.Nombre = ctrNombre.Text

                ' Creamos los argumentos que ocuparemos.
                Dim Argumentos As New JALRINIX.Clases.BackgroundWorker.Argumentos

                ' Establecemos los argumentos.
                Argumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación

                ' Ejecutamos la búsqueda de información
                ' en el servidor.
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(Argumentos)

            ' On a modal form, setting DialogResult raises FormClosing. The rules there decide
            ' whether the form actually closes or only returns to code entry.
            Case sender Is ctrCancelar

                ' Establecemos el resultado del formulario.
                DialogResult = DialogResult.Cancel

        End Select

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text can sit inside a single-quoted MySQL
    ''' literal. For example, O'B\ becomes O''B\\. LIKE wildcards % and _ are left as they are, so
    ''' they still match patterns. A Nothing argument throws.
    ''' </summary>
    Private Function EscapaSql(Texto As String) As String

        ' Escapamos los caracteres especiales de la cadena.
        Return Texto.Replace("\", "\\").Replace("'", "''")

    End Function

    ''' <summary>
    ''' Any exception is caught and stored in the arguments. RunWorkerCompleted therefore always
    ''' receives a non-null Result, flagged as failed, instead of a worker error.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        ' Recuperamos el argumento
        Dim objArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Argument

        ' Preparamos el manejador de errores.
        Try

            ' Dependiendo de la función a realizar hacemos la
            ' operación.
            Select Case objArgumentos.Operación

                Case BackgroundWorker.OperacionesEnum.GetRegistro

                    ' Validamos che si tenga texto.
                    If ctrCódigo.Text.Length = 0 Then

                        ' Instanciamos la tabla de resultado.
                        objArgumentos.Resultado = New Database.Módulos.Sat.FormaDePago.Colección
                        ' An empty code loads the whole catalog for the picker.
                        objArgumentos.Resultado.Load()

                    Else

                        ' Validamos si estamos creando un nuevo registro o
                        ' estamos buscando una existente.
                        If DatabaseAcción = DatabaseAcciónEnum.AgregarInformación Then

                            'Buscamos las coincidencias que tengamos.
                            objArgumentos.Resultado = New Database.Módulos.Sat.FormaDePago.Colección
                            ' A duplicate check by substring. Any existing code containing the
                            ' typed text counts as a match, so typing 1 matches both 01 and 10.
                            objArgumentos.Resultado.Load(New Parámetros With {.Where = "sfpa_cod" & " LIKE '%" & EscapaSql(ctrCódigo.Text.Trim) & "%'"})

                        Else

                            ' Buscamos coincidencias exactas de ambos campos.
                            objArgumentos.Resultado = New Database.Módulos.Sat.FormaDePago.Colección
                            ' Edit and delete match the text against code or name, restricted to
                            ' UESTATUS = 'A' and ordered by code.
                            objArgumentos.Resultado.Load(New Parámetros With {.Where = "(" & "sfpa_cod" & " LIKE '%" & EscapaSql(ctrCódigo.Text) & "%'" & " OR " & "sfpa_nom" & " LIKE '%" & EscapaSql(ctrCódigo.Text) & "%')" & " AND " & "UESTATUS" & " = 'A'", .OrderBy = "sfpa_cod"})

                        End If

                    End If

                ' Only add and edit write to the database. Any other action falls through and is
                ' still reported as successful.
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación


                    ' Validamos en que modo nos encontramos
                    ' para crear los datos.
                    Select Case DatabaseAcción

                        Case DatabaseAcciónEnum.AgregarInformación

                            ' Guardamos el registro
                            objRegistro.AddRecord()

                        Case DatabaseAcciónEnum.EditarInformación

                            ' Guardamos el registro
                            objRegistro.UpdateRecord()

                    End Select

                Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                    ' Eliminamos el registro
                    objRegistro.DeleteRecord()

            End Select

            ' Establecemos el valor en el argumento.
            objArgumentos.OperaciónCorrecta = True

            ' Establecemos el valor en el resultado.
            e.Result = objArgumentos

        Catch ex As Exception

            ' Redefinimos el valor del argumento.
            objArgumentos.Excepción = ex

            ' Establecemos el valor en el argumento
            objArgumentos.HasExcepción = True

            ' Establecemos el valor en el argumento
            objArgumentos.OperaciónCorrecta = False

            ' Establecemos el valor de retorno
            e.Result = objArgumentos

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. On success it clears the modified flag and unlocks the form before
    ''' acting on the operation's result.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        ' Obtenemos los argumentos devueltos.
        Dim objArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Result

        ' Validamos si hubo error en la operación.
        If objArgumentos.OperaciónCorrecta Then

            ' Reseteamos la bandera.
            Modificado = False

            ' Terminamos de actualizar el control.
            ChangeProgresoControl(False, True)

            ' Desbloqueamos los controles.
            DesbloquearControles(True)

            ' Dependiendo de la operación realizada, hacemos
            ' una tarea en particular.
            Select Case objArgumentos.Operación

                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                ' Going through VerInformaciónGeneral before EscribirBúsqueda clears the saved
                ' record and texts, so the next code starts from empty.
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' Ponemos el foco en el control de búsqueda.
                    FormularioAcción = FormularioAcciónEnum.VerInformaciónGeneral : HabilitaControles()
                    FormularioAcción = FormularioAcciónEnum.EscribirBúsqueda : HabilitaControles()

                    ' Cambiamos la notificación.
                    ChangeNotificación(MensajeListoParaProcesar)

                    ' Reestablecemos el cursor.
                    Me.Cursor = Cursors.Default

                    ' Ponemos el foco.
                    ctrCódigo.Focus()

                Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                    ' Ponemos el foco en el control de búsqueda.
                    FormularioAcción = FormularioAcciónEnum.VerInformaciónGeneral : HabilitaControles()
                    FormularioAcción = FormularioAcciónEnum.EscribirBúsqueda : HabilitaControles()

                    ' Cambiamos la notificación.
                    ChangeNotificación(MensajeListoParaProcesar)

                    ' Reestablecemos el cursor.
                    Me.Cursor = Cursors.Default

                    ' Ponemos el foco.
                    ctrCódigo.Focus()

                Case BackgroundWorker.OperacionesEnum.GetRegistro

                    ' Revisamos si la acción es la misma que se pidió.
                    Select Case DatabaseAcción

                        ' In add mode, no matches lets the user go on to type the name. Any match,
                        ' even a partial one, rejects the code as already existing.
                        Case DatabaseAcciónEnum.AgregarInformación

                            ' Revisamos si hubo algún registro que advertir.
                            If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Recuento = 0 Then

                                ' Pasamos a la captura de la información.
                                FormularioAcción = FormularioAcciónEnum.VerInformación : HabilitaControles()

                                ' Cambiamos la notificación.
                                ChangeNotificación(MensajeListoParaProcesar)

                                ' Reestablecemos el cursor.
                                Me.Cursor = Cursors.Default

                                ' Ponemos el foco en el control del nombre.
                                ctrNombre.Focus()

                            Else

                                ' Aviso
                                ShowRegistroYaExiste("Código", Me, True, 0)

                                ' Obtenemos la información original.
                                FormularioAcción = FormularioAcciónEnum.VerInformaciónGeneral : HabilitaControles()
                                FormularioAcción = FormularioAcciónEnum.EscribirBúsqueda : HabilitaControles()

                                ' Cambiamos la notificación.
                                ChangeNotificación(MensajeListoParaProcesar)

                                ' Reestablecemos el cursor.
                                Me.Cursor = Cursors.Default

                                ' Ponemos el foco en el control de código
                                ' de problema.
                                ctrCódigo.Focus()

                            End If

                        Case DatabaseAcciónEnum.EditarInformación

                            ' Revisamos si hubo algún registro que advertir.
                            If ctrCódigo.Text.Length > 0 Then

                                ' A non-empty code with no active match is reported as not
                                ' existing, and the screen returns to code entry.
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Recuento = 0 Then

                                    ' Aviso
                                    ShowRegistroNoExiste("Código", Me, True, 0)

                                    ' Obtenemos la información original.
                                    FormularioAcción = FormularioAcciónEnum.VerInformaciónGeneral : HabilitaControles()
                                    FormularioAcción = FormularioAcciónEnum.EscribirBúsqueda : HabilitaControles()

                                    ' Cambiamos la notificación.
                                    ChangeNotificación(MensajeListoParaProcesar)

                                    ' Reestablecemos el cursor.
                                    Me.Cursor = Cursors.Default

                                    ' Ponemos el foco en el control de código
                                    ' de problema.
                                    ctrCódigo.Focus()

                                ElseIf objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Recuento = 1 AndAlso objArgumentos.Resultado(0).Código = ctrCódigo.Text Then

                                    ' Selected directly only when there is exactly one result and
                                    ' its code equals the typed text exactly. Anything else opens
                                    ' the picker.
                                    Me.ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)

                                    ' Actualizamos el control.
                                    ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)

                                Else

                                    ' Mostramos las coincidencias para que el usuario seleccione.
                                    ctrCódigo.ShowSeleccionadorDialog(objArgumentos.Resultado, {"Código", "Nombre"}, {100, 300})

                                End If
                            Else

                                ' Buscamos el registro deseado.
                                If objArgumentos.Resultado IsNot Nothing Then

                                    ' Mostramos las coincidencias para que el usuario seleccione.
                                    ctrCódigo.ShowSeleccionadorDialog(objArgumentos.Resultado, {"Código", "Nombre"}, {100, 300})

                                End If
                            End If

                        Case DatabaseAcciónEnum.EliminarInformación

                            ' Revisamos si hubo algún registro que advertir.
                            If ctrCódigo.Text.Length > 0 Then

                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Recuento = 0 Then

                                    ' Aviso
                                    ShowRegistroNoExiste("Código", Me, True, 0)

                                    ' Obtenemos la información original.
                                    FormularioAcción = FormularioAcciónEnum.VerInformaciónGeneral : HabilitaControles()
                                    FormularioAcción = FormularioAcciónEnum.EscribirBúsqueda : HabilitaControles()

                                    ' Cambiamos la notificación.
                                    ChangeNotificación(MensajeListoParaProcesar)

                                    ' Reestablecemos el cursor.
                                    Me.Cursor = Cursors.Default

                                    ' Ponemos el foco en el control de código
                                    ' de problema.
                                    ctrCódigo.Focus()

                                ElseIf objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Recuento = 1 AndAlso objArgumentos.Resultado(0).Código = ctrCódigo.Text Then

                                    Me.ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)

                                    ' Actualizamos el control.
                                    ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)

                                Else

                                    ' Mostramos las coincidencias para que el usuario seleccione.
                                    ctrCódigo.ShowSeleccionadorDialog(objArgumentos.Resultado, {"Código", "Nombre"}, {100, 300})

                                End If
                            Else

                                ' Mostramos las coincidencias para que el usuario seleccione.
                                ctrCódigo.ShowSeleccionadorDialog(objArgumentos.Resultado, {"Código", "Nombre"}, {100, 300})

                            End If

                        Case Else

                    End Select

            End Select

        Else

            ' Only exceptions are handled here. MySQL errors and other exceptions unlock the
            ' form, reset the notice and are shown to the user.
            If objArgumentos.HasExcepción Then

                ' Revisamos el tipo de error
                If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    ' Cambiamos la notificación.
                    ChangeNotificación(MensajeListoParaProcesar)

                    ' Terminamos de actualizar el control.
                    ChangeProgresoControl(False, True)

                    ' Desbloqueamos los controles.
                    DesbloquearControles(True)

                    ' Reestablecemos el cursor.
                    Me.Cursor = Cursors.Default

                    ' Mostramos el mensaje de error
                    ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

                Else

                    ' Terminamos de actualizar el control.
                    ChangeProgresoControl(False, True)

                    ' Desbloqueamos los controles.
                    DesbloquearControles(True)

                    ' Cambiamos la notificación.
                    ChangeNotificación(MensajeListoParaProcesar)

                    ' Reestablecemos el cursor.
                    Me.Cursor = Cursors.Default
                    ShowErrorMessage(objArgumentos.Excepción, Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

                End If

            End If

        End If

        ' A delete closes the form whether it succeeded or not. The action is cleared first so
        ' FormClosing lets the form close, instead of sending it back to code entry.
        If objArgumentos.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación Then

            DatabaseAcción = DatabaseAcciónEnum.NoDefinida

            Me.Close()

        End If

    End Sub

#End Region

#End Region

#Region "Constantes"


#End Region

#Region "Variables"

    ''' <summary>
    ''' Holds the record being shown, edited or deleted. Nothing means no record is loaded. A save
    ''' in add mode then creates a new one.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Sat.FormaDePago.Registro

#End Region

End Class
End Namespace
