Imports ZenriTor.Core.Database.Parámetros
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones

Namespace Formularios.Utilerías
Public Class TemplatesEditor

#Region " Variables privadas "
    ''' <summary>
    ''' Objeto para acceder a la entidad Templates_Definición desde el Worker
    ''' </summary>
    Private WithEvents objRegistro As Database.Módulos.Comunes.Plantillas.Registro
#End Region

#Region " Variables públicas "
    ''' <summary>
    ''' Plantilla que se va a editar
    ''' </summary>
    Public CódigoPlantilla As TipoPlantillasEnum = TipoPlantillasEnum.AlGenerarCheque

    ''' <summary>
    ''' Nombre que se desea mostrar en el Status Bar como referencia a la plantilla que se va a editar
    ''' </summary>
    Public NombreReferencia As String = "Editor de plantillas"
#End Region

#Region " Métodos "
    Public Sub New()

        InitializeComponent()

        ''Inicializamos los controles default del formulario
        InicializaControles()

        ''__Calculamos que por default el tamaño inicial del catálogo será del 90% del área de trabajo visible
        Dim intWidth As Integer = CInt(Screen.FromControl(Me).WorkingArea.Width * 0.9)
        ' The form takes 90% of the working area of its screen. For a 1920x1040 area that is
        ' 1728x936. CenterScreen here replaces the designer's CenterParent.
        Dim intHigth As Integer = CInt(Screen.FromControl(Me).WorkingArea.Height * 0.9)
        Size = New Size(intWidth, intHigth)
        StartPosition = FormStartPosition.CenterScreen

    End Sub

    Private Sub TemplatesEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor

        ''__Cargamos los accesos especiales a la forma y habilitamos o eliminamos aquellos que apliquen
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each flag is True only when the user's action parameters for ClaveAutorizada do not
        ' contain the matching constant.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ''__De manera automática el catálogo bloqueará cualquier control que se especifique en la colección
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' The button bar is blocked along with the work area, so Save and Cancel cannot be pressed
        ' while the worker is loading or saving.
        ControlesABloquear.Add(ctrButtonsBar)

        ''__Modificamos el texto de referencia del registro en la barra de estado
        If NombreReferencia <> "Editor de plantillas" Then
            ' The status bar label appears only when the caller replaced the default
            ' NombreReferencia. Names over 30 characters are cut, so a 42-character name shows its
            ' first 30 characters plus "...", 33 in all.
            If NombreReferencia.Length > 30 Then
                ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 30) & "..."
            Else
                ctrStatusBarRegistro.Text = NombreReferencia
            End If
            ctrStatusBarRegistro.Visible = True
            ctrStatusBar.RecalcLayout()
        End If

        ''__Inicializamos la colección de variables disponibles en las plantillas
        ctrHtmlTemplateEditor.InicializaVariables(Templates.GetVariables(CódigoPlantilla))

        ''__Mostramos el formulario
        Show()
        Refresh()

    End Sub

    Private Sub TemplatesEditor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ''Bloqueamos todos los controles dentro de la forma...
        BloquearControles(True)

        ''Inicializamos el proceso...
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)

        ''__Redibujamos la pantalla para que se aprecien los cambios
        Refresh()

        ''__Creamos los parámetros que se van a pasar al Worker y creamos un objeto para controlar las operaciones
        Dim objParams As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
        ' The worker starts only when idle. RunWorkerCompleted is what unblocks the form and stops
        ' the progress indicator.
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objParams)
    End Sub

    Private Sub TemplatesEditor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Escape)

            Case ChrW(Keys.Return)

        End Select
    End Sub

    Private Sub TemplatesEditor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close attempt is refused while the worker runs, including the one caused by
        ' ctrCancelar's DialogResult.
        If ctrBackgroundWorker.IsBusy Then
            ''No permitimos que el formulario se cierre mientras se está ejecutando un proceso, ya que
            ''hay información que se puede perder
            e.Cancel = True
            Exit Sub
        End If

        ''En caso de que al salir se requiera validar que ya no hay cambios pendientes en la forma ó si la operación
        ''actual no ha sido completada, le mostramos un aviso al usuario para que confirme que se va a salir sin tomar en cuenta
        ''los cambios realizados
        If Modificado Then
            ' Only an explicit Yes lets the form close. Button2 (No) is the default, so pressing
            ' Enter on the prompt keeps the form and its edits open.
            If ShowNotSaveMessage(Me, , True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado <> DialogResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region " Métodos de la clase base "
    ''' <summary>
    ''' Cambios que se producen a causa de la acción de la base de datos
    ''' </summary>
    Private Sub ctrDatabaseActionChanged() Handles MyBase.DatabaseActionChanged
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Actualizar_Registro

            Case DatabaseAcciónEnum.Agregar_Registro

            Case DatabaseAcciónEnum.Eliminar_Registro

        End Select
    End Sub

    ''' <summary>
    ''' Evento disparado cuando se hace click en alguno de los botones de la barra de herramientas
    ''' </summary>
    ''' <param name="Action">Acción que se solicitó desde la barra de herramientas</param>
    Private Sub ctrToolBar_ItemClick(Action As String) Handles MyBase.ToolBarItemActionChange
        If Action = ctrToolItemSearch.Tag Then
        End If
    End Sub

    ''' <summary>
    ''' Controlamos el comportamiento de la barra de herramientas y de los botones del formulario
    ''' de acuerdo a su propia lógica.
    ''' </summary>
    ''' <param name="Save">Se puede guardar información (Solo cuando hay un registro disponible para su edición)</param>
    ''' <param name="[New]">Se puede insertar información</param>
    ''' <param name="Edit">Se puede editar información (Solo cuando hay un registro disponible para su edición)</param>
    ''' <param name="Delete">Se puede borrar información (Solo cuando hay un registro disponible para su edición)</param>
    ''' <param name="Search">Se puede buscar información</param>
    ''' <param name="Print">Se puede imprimir información (Solo cuando hay un registro disponible para su edición)</param>
    Private Overloads Sub ctrChangeToolBarStatus(Optional Save As Boolean = True,
                                              Optional Close As Boolean = True,
                                              Optional [New] As Boolean = True,
                                              Optional Edit As Boolean = True,
                                              Optional Delete As Boolean = True,
                                              Optional Search As Boolean = True,
                                              Optional Print As Boolean = True)

        ''__Esta comparación es utilizada para saber si las opciones serán "forzosamente" llevadas a uno u otro estado
        ''__Ya que se espera que solo bajo esas condiciones / escenarios las opciones podrán ser habilitadas ó deshabilitadas
        ctrToolItemSave.Enabled = Save
        ' The Save and Cancel buttons mirror the enabled state of their toolbar items.
        ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ''__Cuando la opción de Cerrar deba estar forzosamente deshabilitada
        ctrToolItemClose.Enabled = Close
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ''__Cuando la opción de Insertar deba estar forzosamente deshabilitada
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, [New])

        ''__Cuando la opción de Editar deba estar forzosamente deshabilitada
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Edit)

        ''__Cuando la opción de Eliminar deba estar forzosamente deshabilitada
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Delete)

        ''__Cuando la opción de Buscar deba estar forzosamente deshabilitada
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Search)

        ''__Cuando la opción de Imprimir deba estar forzosamente deshabilitada
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Print)
    End Sub

    ''' <summary>
    ''' Cada vez que un control recibe el foco, mostramos en el StatusBar el número de caracteres que se les permite capturar
    ''' </summary>
    Private Sub ctrControl_GotFocus(sender As Object, e As EventArgs) _
    Handles ctrHtmlTemplateEditor.HtmlEditorGotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX _
        OrElse TypeOf sender Is PasswordTextBoxX _
        OrElse TypeOf sender Is HtmlTemplateEditor Then
            ' The counter reads "used de maximum", for example "1,250 de 2,147,483,647", since the
            ' editor's MaxLength is Int32.MaxValue. Text and MaxLength are read late-bound from
            ' sender.
            ctrStatusBarCaracteresDisponibles.Text =
                FormatNumber(sender.Text.Length, 0) & " de " &
                FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cuando un control deja de tener el foco, removemos los caracteres disponibles
    ''' </summary>
    Private Sub ctrControl_LostFocus(sender As Object, e As EventArgs) _
    Handles ctrHtmlTemplateEditor.HtmlEditorLostFocus
        ' The counter is hidden only if it is showing, which avoids a status bar relayout on every
        ' focus loss.
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Inicializamos la bandera de encontramos cambios sin salvar no deseados
    ''' </summary>
    Private Sub ctrControl_Changed(sender As Object) Handles ctrHtmlTemplateEditor.Changed
        If Not sender.ReadOnly Then
            Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX _
            OrElse TypeOf sender Is PasswordTextBoxX _
            OrElse TypeOf sender Is HtmlTemplateEditor Then
                ctrStatusBarCaracteresDisponibles.Text =
                    FormatNumber(sender.Text.Length, 0) & " de " &
                    FormatNumber(sender.MaxLength, 0)
            End If
            ChangeNotificación(Constantes.MensajeListo)
            ' Saving is allowed only under the same condition that put the content in the editor:
            ' edit permission and an Actualizar_Registro action.
            CanSave = CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Actualizar_Registro
            ctrGuardar.Enabled = CanSave
        End If
    End Sub

    ''' <summary>
    ''' Manejamos el click que se le hace a un botón de la barra de formulario 
    ''' </summary>
    Private Sub ctrFormToolBar_ItemClick(sender As Object, e As EventArgs) _
    Handles ctrCancelar.Click, ctrGuardar.Click
        ' A disabled button does nothing, whatever raised the Click, including the F10 shortcut
        ' mapped to ctrGuardar.
        If Not sender.Enabled Then
            Exit Sub
        End If

        ''__Identificamos qué botón se seleccionó para hacer el proceso correspondiente
        Select Case True
            ''Botón de "Guardar"
            Case sender Is ctrGuardar
                ''Mostramos una pantalla de progreso para notificar al usuario de la actualización
                ''Bloqueamos todos los controles dentro de la forma...
                BloquearControles(True)

                ''Inicializamos el proceso...
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)

                ''__Redibujamos la pantalla para que se aprecien los cambios
                Refresh()

                ' The editor text is copied into objRegistro on the UI thread before the worker
                ' starts, so DoWork never reads a control. objRegistro only exists after the load
                ' has run, and ctrGuardar starts disabled in the designer.
                objRegistro.Contenido = ctrHtmlTemplateEditor.TextoHtml

                ''__Creamos los parámetros que se van a pasar al Worker y creamos un objeto para controlar las operaciones
                Dim objParams As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objParams)

            ''Botón de "Cancelar"
            Case sender Is ctrCancelar
                DialogResult = DialogResult.Cancel

        End Select

    End Sub
#End Region

#Region " Eventos del Background Worker "
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objParams As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)

        Try
            Select Case objParams.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ''Cargamos la información del registro seleccionado
                    objRegistro = New Database.Módulos.Comunes.Plantillas.Registro
                    ' The filter is built from the enum's integer value, not from text. For
                    ' example, a value of 3 gives "t.Código = 3".
                    objRegistro.FillRecord(New Core.Database.Parámetros With {.Where = "t.Código = " & CInt(CódigoPlantilla)})

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ''__Actualizamos el detalle de la operación de acuerdo con el tipo de acción que se ha ejecutado    
                    objRegistro.UpdateRecord()

            End Select

            ''Indicamos que no hubo errores y asignamos la respuesta
            objParams.OperaciónCorrecta = True
            ' e.Result is set on both the success and the failure path because RunWorkerCompleted
            ' casts it and reads OperaciónCorrecta without checking e.Error. Exceptions are caught
            ' here, so they reach the UI through objParams.Excepción and not through e.Error.
            e.Result = objParams

        Catch ex As Exception
            ''Asignamos los errores encontrados (para que puedan ser manipulados desde el evento completed)
            objParams.Excepción = ex

            objParams.HasExcepción = True
            objParams.OperaciónCorrecta = False
            e.Result = objParams

        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ''__Identificamos el resultado del proceso ejecutado
        Dim objParams As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

        If objParams.OperaciónCorrecta Then
            ''Ya que se obtuvo el resultado requerido, limpiamos cualquier mensaje que se haya definido como
            ''proceso actual, reactivamos el puntero del mouse y este es un punto de partida donde podemos determinar
            ''que el proceso ya se ejecutó de manera exitosa y el objeto ya contiene el valor esperado.
            Modificado = False
            ChangeProgresoControl(False, True)

            ''Desbloqueamos el formulario
            DesbloquearControles(True)

            Select Case objParams.Operación
                ' A Código of 0 after the load is treated as no stored template. The form is
                ' unblocked and an error is shown, but the editor keeps its empty text.
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ''___En caso de que ya no exista el registro al que se desea hacer referencia...
                    If CInt(objRegistro.Código) = 0 Then
                        ''Limpiamos cualquier mensaje que se encuentre en el StatusBar
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        ChangeNotificación(Constantes.MensajeListo)
                        Cursor = Cursors.Default
                        ShowErrorMessage(New Exception(Constantes.MensajeInformaciónNoDisponible), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                        Exit Sub
                    End If

                    ''__Cuando terminamos de cargar la información de la entidad Templates_Definicion
                    If CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Actualizar_Registro Then
                        ctrHtmlTemplateEditor.TextoHtml = objRegistro.Contenido

                        ''Cargamos el contenido de la plantilla
                        Call ctrControl_Changed(ctrHtmlTemplateEditor)
                        ' Calling the Changed handler refreshes the character counter and the Save
                        ' state for the loaded text, but it can also set Modificado. Resetting it
                        ' afterwards keeps the freshly loaded template from counting as an unsaved
                        ' change, so closing right away does not prompt.
                        Modificado = False
                        ChangeNotificación(Constantes.MensajeListo)
                        Cursor = Cursors.Default
                        ctrHtmlTemplateEditor.Focus()
                    End If

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ''___Cuando terminamos de Grabar la información de las plantillas
                    ''__Cerramos el formulario
                    DialogResult = DialogResult.Yes

            End Select

        Else
            If objParams.HasExcepción Then
                ''Mostramos el error obtenido para que el usuario tenga toda la información disponible
                ''__El error tiene la siguiente estructura para su procesamiento
                If TypeOf objParams.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(Constantes.MensajeListo)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    ShowErrorMessage(DirectCast(objParams.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else
                    ChangeNotificación(Constantes.MensajeListo)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    ShowErrorMessage(objParams.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                End If
            End If
        End If

        If objParams.Operación = BackgroundWorker.OperacionesEnum.EjecutandoAccionGenerada Then
            DatabaseAcción = DatabaseAcciónEnum.Sin_Acción
            Close()
        End If
    End Sub
#End Region

End Class
End Namespace
