' Edits the text of a WhatsApp message template kept in the database, and can send a sample of it
' through the UltraMSG service. Callers set CódigoPlantilla, NombreReferencia and TipoEdición
' before the form loads. Load applies permissions and editor variables, Shown starts a background
' load that fills objRegistro, and its completion copies the stored content into the editor.
' Saving copies the editor text back into objRegistro, runs UpdateRecord on the worker, then
' closes the form. Each long step locks the work area and button bar, runs on the one
' BackgroundWorker with an Argumentos naming the operation, and is unlocked in RunWorkerCompleted.
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Módulos.Comunes
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Módulos
Imports Stimulsoft.Base.Json
Imports Stimulsoft.Base.Json.Linq

Namespace Formularios.Utilerías
Public Class WhatsAppTemplatesEditor
    Inherits CatalogForm

#Region " Declaraciones globales "

#Region " Objetos Publicos "
    ''' <summary>
    ''' Read by Load and by the background load, so it must be assigned before the form is shown. It
    ''' picks both the editor's variables and the database row.
    ''' </summary>
    Public CódigoPlantilla As Módulos.Enumeraciones.TipoPlantillasEnum = Módulos.Enumeraciones.TipoPlantillasEnum.AlGenerarTicketPVTA
    ''' <summary>
    ''' When this differs from ag.hen, Load shows it in the status bar.
    ''' </summary>
    Public NombreReferencia As String = ag.hen
    ''' <summary>
    ''' Decides which branches the load and save steps take. In Mensajes mode no record is loaded or
    ''' saved.
    ''' </summary>
    Public TipoEdición As TipoEdiciónEnum = TipoEdiciónEnum.Plantilla
#End Region

#Region " Objetos Privados de la Clase "
    ''' <summary>
    ''' Created on the worker thread during the load operation, so it is Nothing until that
    ''' operation has run.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Comunes.Plantillas.Registro
#End Region

#End Region

#Region " Delegados, Eventos, Enumeraciones y Estructuras "
    Public Enum TipoEdiciónEnum

        ''' <summary>
        ''' Indica que se edita una plantilla de mensajes de WhatsApp.
        ''' </summary>
        Plantilla

        ''' <summary>
        ''' Indica que el formato contiene mensajes de diversos módulos que se pueden enviar por WhatsApp.
        ''' </summary>
        Mensajes

    End Enum
#End Region

#Region " Constructores de la Clase "

    ''' <summary>
    ''' InicializaControles runs after InitializeComponent because it works on the designer-created
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.InicializaControles()

        'Obtiene las dimensiones del formulario hijo
        Dim ScreenAncho As Integer = (Windows.Forms.Screen.FromControl(Me).WorkingArea.Width * 0.9)
        ' The form takes 90% of the working area of the screen it is on. For example, a 1920 x
        ' 1040 area gives a 1728 x 936 window.
        Dim ScreenAlto As Integer = (Windows.Forms.Screen.FromControl(Me).WorkingArea.Height * 0.9)

        'Define las dimensiones a la ventana creada
        Me.Size = New Size(ScreenAncho, ScreenAlto)
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
    End Sub

#End Region

#Region " Métodos generados por el Diseñador de Windows Forms "

    Private Sub Interfaz_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The cursor is restored by ChangeProgresoControl or by the worker completion handler, not
        ' in this method.
        Me.Cursor = Cursors.WaitCursor

        'Verifica los permisos del usuario actual
        Me.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each permission is granted when the action's parameter list for ClaveAutorizada does not
        ' contain the matching constant.
        Me.CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        Me.CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        Me.CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

        'Establece los controles que se bloquearan cuando se realicen acciones en la base de datos
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' These two containers are disabled by BloquearControles while a background operation
        ' runs.
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        'Asigna la variable de registro activo
        If NombreReferencia <> ag.hen Then
            If NombreReferencia.Length > 30 Then
                ' Names longer than 30 characters are cut. A 45-character name shows its first 30
                ' characters followed by ag.iwi.
                Me.ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 30) & ag.iwi
            Else
                Me.ctrStatusBarRegistro.Text = NombreReferencia
            End If
            Me.ctrStatusBarRegistro.Visible = True

            ' The status bar must recalculate its layout after an item's visibility or text
            ' changes, or the new item is not laid out.
            Me.ctrStatusBar.RecalcLayout()
        End If

        'Establece el origen de la plantilla que se está editando
        If TipoEdición = TipoEdiciónEnum.Plantilla Then
            ' The variables offered by the editor depend on the template code. Mensajes mode asks
            ' for the set under code 0.
            Me.ctrWhatsAppTemplateEditor.InicializaVariables(Módulos.Templates.GetWhatsAppVariables(CódigoPlantilla))
        ElseIf TipoEdición = TipoEdiciónEnum.Mensajes Then
            Me.ctrWhatsAppTemplateEditor.InicializaVariables(Módulos.Templates.GetWhatsAppVariables(0))
        End If

        'Si existe la licencia para WhatsApp, activa opción de pruebas
        Me.ctrToolEnviarMuestra.Enabled = ((Módulos.VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppInstancia <> ag.hen) AndAlso (Módulos.VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppToken <> ag.hen))

        'Vuelve a dibuja el formulario
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Loading starts here rather than in Load so the form is already visible while the progress
    ''' indicator runs.
    ''' </summary>
    Private Sub Interfaz_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Carga la información requerida
        Me.BloquearControles(BloquearControlBox:=True)
        Me.ChangeProgresoControl(Visible:=True, ChangeCursor:=True)
        Me.ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
        Me.Refresh()

        Dim objArguments As New Argumentos With {.Operación = OperacionesEnum.CargandoInformación}

        ' If the worker is already busy, this request is dropped. The running job's completion
        ' handler is then the one that unlocks the form.
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArguments)
    End Sub

    Private Sub Interfaz_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Dim aChar As Char = e.KeyChar
    End Sub

    Private Sub Interfaz_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The form cannot be closed while a background job runs. This keeps the completion handler
        ' from working on a closed form.
        If Me.ctrBackgroundWorker.IsBusy <> True Then
            'Pregunta si desea salir sin guardar cambios realizados
            If Me.Modificado Then
                ' The form closes with unsaved changes only if the user answers Yes. The default
                ' button is No.
                If Módulos.Mensajes.ShowNotSaveMessage(ParentForm:=Me, Botones:=Windows.Forms.MessageBoxButtons.YesNo, BotónDefault:=MessageBoxDefaultButton.Button2) _
                                                      .Resultado <> DialogResult.Yes Then

                    'Cancela el cierre
                    e.Cancel = True
                End If
            End If
        Else
            'Cancela el cierre
            e.Cancel = True
        End If
    End Sub
#End Region

#Region " Métodos generados por el Diseñador de Controles "
    Private Sub Interfaz_DatabaseActionChanged() Handles Me.DatabaseActionChanged
        Select Case Me.DatabaseAcción
            Case CatalogForm.DatabaseAcciónEnum.Add

            Case CatalogForm.DatabaseAcciónEnum.Delete

            Case CatalogForm.DatabaseAcciónEnum.Edit

        End Select
    End Sub

    Private Sub Interfaz_ToolBarItemActionChange(ByVal Tag As String) Handles Me.ToolBarItemActionChange
        If Tag = Me.ctrToolItemSearch.Tag Then

        End If
    End Sub

    ''' <summary>
    ''' Save and Close drive both their toolbar item and the matching button. A hidden toolbar item
    ''' is always disabled, whatever argument is passed.
    ''' </summary>
    Private Sub CountAccessibleItems(Optional ByVal vSave As Boolean = True,
                                     Optional ByVal vClose As Boolean = True,
                                     Optional ByVal vAddNew As Boolean = True,
                                     Optional ByVal vEdit As Boolean = True,
                                     Optional ByVal vDelete As Boolean = True,
                                     Optional ByVal vSearch As Boolean = True,
                                     Optional ByVal vPrint As Boolean = True)
        Me.ctrToolItemSave.Enabled = vSave
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = vClose
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, vAddNew)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, vEdit)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, vDelete)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, vSearch)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, vPrint)
    End Sub

    ''' <summary>
    ''' On focus, the status bar shows the used characters against MaxLength. For 45 characters and
    ''' a MaxLength of 1000, it shows 45, then ag.huc, then 1,000.
    ''' </summary>
    Private Sub ctrUltimoControlTomadoFoco(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ctrWhatsAppTemplateEditor.WhatsAppEditorGotFocus
        If TypeOf Sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse _
                    TypeOf Sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX OrElse _
                    TypeOf Sender Is Core.Forms.Controles.WhatsAppTemplateEditor Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(Sender.Text.Length, 0) & ag.huc & FormatNumber(Sender.MaxLength, 0)

            If Me.ctrStatusBarCaracteresDisponibles.Visible <> True Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True

                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter when the editor loses focus, relaying the bar only if it was
    ''' visible.
    ''' </summary>
    Private Sub ctrUltimoControlPerdióFoco(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ctrWhatsAppTemplateEditor.WhatsAppEditorLostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False

            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Sender is late bound, so ReadOnly and Text are resolved at run time. Read-only senders are
    ''' ignored entirely.
    ''' </summary>
    Private Sub ctrUltimoControlModificado(ByVal Sender As System.Object) Handles ctrWhatsAppTemplateEditor.Changed
        If Sender.ReadOnly = False Then
            Me.Modificado = True

            If TypeOf Sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse _
                TypeOf Sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX OrElse _
                TypeOf Sender Is Core.Forms.Controles.WhatsAppTemplateEditor Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(Sender.Text.Length, 0) & ag.huc & FormatNumber(Sender.MaxLength, 0)
            End If

            ' Clears any notification message once the user edits.
            Me.ChangeNotificación(ag.hts)

            ' Saving is allowed only with edit permission while the form is in Edit mode.
            ' Otherwise an edit marks the form modified, but Guardar stays disabled.
            Me.CanSave = Me.CanEdit AndAlso (Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edit)
            Me.ctrGuardar.Enabled = Me.CanSave
        End If
    End Sub

    Private Sub ToolBarItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles ctrCancelar.Click, ctrGuardar.Click, ctrToolEnviarMuestra.Click

        ' Clicks on disabled items are ignored, so a locked form cannot start a second operation.
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is Me.ctrGuardar
                Me.BloquearControles(BloquearControlBox:=True)
                Me.ChangeProgresoControl(Visible:=True, ChangeCursor:=True)
                Me.ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                'Actualiza el modelo
                Me.objRegistro.Contenido = Me.ctrWhatsAppTemplateEditor.TextoWhatsApp

                Dim objArguments As New Argumentos With {.Operación = OperacionesEnum.GrabandoInformación}

                If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArguments)
            Case sender Is Me.ctrCancelar
                ' Setting DialogResult closes a modally shown form. That goes through FormClosing,
                ' which prompts if changes are unsaved.
                Me.DialogResult = DialogResult.Cancel
            Case sender Is Me.ctrToolEnviarMuestra
                Me.BloquearControles(BloquearControlBox:=True)
                Me.ChangeProgresoControl(Visible:=True, ChangeCursor:=True)
                Me.ChangeNotificación(Módulos.Constantes.MensajeEnviandoWhatsApp)
                Me.Refresh()

                ' OtrosUsos1 is the operation code used for the sample send.
                Dim objArguments As New Argumentos With {.Operación = OperacionesEnum.OtrosUsos1}

                If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArguments)
        End Select
    End Sub

    ''' <summary>
    ''' Runs off the UI thread. Results and errors travel back only through the Argumentos placed in
    ''' e.Result, never by throwing.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArguments As Argumentos = CType(e.Argument, Argumentos)

        Try
            Select Case objArguments.Operación
                Case OperacionesEnum.CargandoInformación
                    If Me.TipoEdición = TipoEdiciónEnum.Plantilla Then
                        Me.objRegistro = New Database.Módulos.Comunes.Plantillas.Registro()

                        ' The filter is ag.mul followed by the numeric template code.
                        Me.objRegistro.FillRecord(New Core.Database.Parámetros With {.Where = ag.mul & CInt(Me.CódigoPlantilla)})

                        ' A Código still at zero after filling is treated as no stored row. The
                        ' record gets the template code and is initialised, so a template not yet
                        ' stored can still be edited.
                        If Me.objRegistro.Código = 0 Then
                            Me.objRegistro.Código = Me.CódigoPlantilla
                            Me.objRegistro.InicializaRegistro()
                        End If
                    ElseIf Me.TipoEdición = TipoEdiciónEnum.Mensajes Then

                    End If
                Case OperacionesEnum.GrabandoInformación
                    If Me.TipoEdición = TipoEdiciónEnum.Plantilla Then
                        Me.objRegistro.UpdateRecord()
                    ElseIf Me.TipoEdición = TipoEdiciónEnum.Mensajes Then

                    End If
                Case OperacionesEnum.OtrosUsos1
                    'Envía un mensaje de muestra a través de WhatsApp
                    objArguments.Resultado = Core.Funciones.WhatsApp.UltraMSG.GetMe(Instancia:=Módulos.VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppInstancia, Token:=Módulos.VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppToken)

                    Dim objResult As JObject = JsonConvert.DeserializeObject(CStr(objArguments.Resultado))

                    ' Only when the response carries the ag.hkg field is its text used as the
                    ' destination phone. The sample then goes to that number. Otherwise Resultado
                    ' keeps the first response.
                    If objResult(ag.hkg) IsNot Nothing Then
                        Dim Teléfono As String = CStr(objResult(ag.hkg).ToString)

                        ' The message is the editor's demonstration text rather than the raw
                        ' template. Resultado is replaced by the send response, which the
                        ' completion handler inspects.
                        objArguments.Resultado = Core.Funciones.WhatsApp.UltraMSG.EnviarMensaje(Instancia:=Módulos.VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppInstancia, Token:=Módulos.VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppToken, Teléfono:=Teléfono,
                                                                                                Mensaje:=Me.ctrWhatsAppTemplateEditor.GetTextoDemostrativo)
                    End If
            End Select

            ' Reached only when no operation threw, so OperaciónCorrecta tells callers the whole
            ' step succeeded.
            objArguments.OperaciónCorrecta = True

            e.Result = objArguments
        Catch ex As Exception
            ' Any exception, including database errors, is stored for the completion handler,
            ' which picks the error message by exception type.
            objArguments.Excepción = ex
            objArguments.HasExcepción = True
            objArguments.OperaciónCorrecta = False

            e.Result = objArguments
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It handles success first, then any stored exception, then closes
    ''' after a save whatever the outcome.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim objArguments As Argumentos = CType(e.Result, Argumentos)

        'Si la operación fue correcta
        If objArguments.OperaciónCorrecta Then
            ' This is reset after every successful operation except the sample send, which leaves
            ' pending edits unsaved.
            If objArguments.Operación <> OperacionesEnum.OtrosUsos1 Then Me.Modificado = False       'No ha habido modificaciones posteriores al guardar los cambios en la BD
            ' Unlocks the form for every successful operation before handling the specific case.
            Me.ChangeProgresoControl(Visible:=False, ChangeCursor:=True)
            Me.DesbloquearControles(DesbloquearControlBox:=True)

            Select Case objArguments.Operación
                Case OperacionesEnum.CargandoInformación
                    ' After the load, a zero code can remain only if CódigoPlantilla itself was
                    ' zero. An error showing ag.mum is then raised instead of filling the editor.
                    If objRegistro.Código = 0 AndAlso Me.TipoEdición = TipoEdiciónEnum.Plantilla Then
                        Me.ChangeProgresoControl(Visible:=False, ChangeCursor:=True)
                        Me.DesbloquearControles(DesbloquearControlBox:=True)

                        Me.ChangeNotificación(ag.hts)
                        Me.Cursor = Cursors.Default

                        Módulos.Mensajes.ShowErrorMessage(Exception:=New Exception(ag.mum), ParentForm:=Me, Botones:=Windows.Forms.MessageBoxButtons.OK, BotónDefault:=MessageBoxDefaultButton.Button1)
                    ElseIf Me.CanEdit AndAlso (Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edit) Then
                        ' Setting TextoWhatsApp does not go through the user-edit path. The
                        ' handler is called directly so the character counter and Guardar state
                        ' are set from the loaded text.
                        Me.ctrWhatsAppTemplateEditor.TextoWhatsApp = Me.objRegistro.Contenido
                        Me.ctrUltimoControlModificado(Me.ctrWhatsAppTemplateEditor)

                        ' That handler sets Modificado to True, so it is cleared again here.
                        ' Otherwise simply loading would make closing ask about unsaved changes.
                        Me.Modificado = False

                        Me.ChangeNotificación(ag.hts)

                        Me.Cursor = Cursors.Default

                        Me.ctrWhatsAppTemplateEditor.Focus()
                    End If
                Case OperacionesEnum.GrabandoInformación
                    ' Marks a successful save for the caller.
                    Me.DialogResult = DialogResult.Yes
                Case OperacionesEnum.OtrosUsos1
                    ' Resultado holds either the send response or, if no phone was found, the
                    ' first response from the service.
                    Dim objResult As JObject = JsonConvert.DeserializeObject(CStr(objArguments.Resultado))

                    ' A response with ag.hkm counts as success. Otherwise the text under ag.hkj is
                    ' shown as an error. If neither field is present, nothing is shown.
                    If objResult(ag.hkm) IsNot Nothing Then
                        Me.ShowAviso(ag.juk, Módulos.Constantes.MensajeWhatsAppCorrecto)
                    ElseIf objResult(ag.hkj) IsNot Nothing Then
                        Me.ShowAviso(ag.juk, objResult(ag.hkj).ToString, IsError:=True)
                    End If
            End Select
        End If

        If objArguments.HasExcepción Then
            ' Database exceptions go to the MySqlException overload of the error dialog. Both
            ' branches first restore the notification, progress, locks and cursor.
            If TypeOf objArguments.Excepción Is MySqlException Then
                Me.ChangeNotificación(ag.hts)
                Me.ChangeProgresoControl(Visible:=False, ChangeCursor:=True)
                Me.DesbloquearControles(DesbloquearControlBox:=True)
                Me.Cursor = Cursors.Default

                Módulos.Mensajes.ShowErrorMessage(Exception:=CType(objArguments.Excepción, MySqlException), ParentForm:=Me)
            Else
                Me.ChangeNotificación(ag.hts)
                Me.ChangeProgresoControl(Visible:=False, ChangeCursor:=True)
                Me.DesbloquearControles(DesbloquearControlBox:=True)
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(Exception:=objArguments.Excepción, ParentForm:=Me)
            End If
        End If

        ' This runs for every save, even a failed one. After a failure Modificado is still set, so
        ' FormClosing asks before discarding the edits.
        If objArguments.Operación = OperacionesEnum.GrabandoInformación Then
            Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.View
            Me.Close()
        End If
    End Sub
#End Region

End Class
End Namespace
