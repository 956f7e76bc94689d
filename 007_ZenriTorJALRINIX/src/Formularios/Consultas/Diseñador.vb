' Edits a stored query definition as XML through a grid editor, inside a window sized to 95% of
' the working area of the screen that holds the main frame. When shown, the form loads the XML
' from objRegistro.Consulta into the editor. Import and export move that XML to and from files.
' Saving copies the editor's XML back into objRegistro and runs UpdateConsulta on a background
' worker; the completion handler then reports errors or closes the form. The Modificado flag
' records unsaved edits and decides whether closing asks for confirmation.
Imports System.Data.OleDb
Imports System.Deployment
Imports System.IO
Imports System.Web
Imports System.ServiceModel.PeerResolvers
Imports System.Web.Script.Serialization
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Interfaces
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Clases
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Consultas
Public Class Diseñador
    Inherits CatalogForm

    ''' <summary>
    ''' The window size is taken from the screen showing My.Forms.Marco, so the main frame must
    ''' already exist when this form is built.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador
        InitializeComponent()

        ' For example, a 1920 by 1040 working area gives a form of 1824 by 988 pixels; CInt rounds
        ' each product.
        Dim intAnchoPantalla As Integer = CInt(Screen.FromControl(My.Forms.Marco).WorkingArea.Width * 0.95)
        Dim intAlturaPantalla As Integer = CInt(Screen.FromControl(My.Forms.Marco).WorkingArea.Height * 0.95)

        Me.Size = New Size(intAnchoPantalla, intAlturaPantalla)
        Me.StartPosition = FormStartPosition.CenterScreen

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        InicializaControles()
    End Sub
    ''' <summary>
    ''' Must be assigned before the form is shown, because Pantalla_Shown reads its Consulta and a
    ''' save writes back into it.
    ''' </summary>
    Public WithEvents objRegistro As Registro
    Private blDatabaseWorkRegistro As Boolean = False
    ''' <summary>
    ''' The record name goes to the status bar only when it differs from this starting value.
    ''' </summary>
    Public NombreReferencia As String = cvAgrupación

#Region "Manejadores de eventos: Comportamiento de formas y controles"
#Region "Eventos de la forma"
    Private Sub Pantalla_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        ' Each Can* flag is True when the user's action parameters for ClaveAutorizada do not
        ' contain the matching parameter, so listing a parameter removes that right.
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        If NombreReferencia <> cvAgrupación Then
            ' A 42-character name shows as its first 30 characters plus "...", which is 33
            ' characters in all.
            If NombreReferencia.Length > 30 Then
                ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 30) + "..."
            Else
                ctrStatusBarRegistro.Text = NombreReferencia
            End If
            ctrStatusBarRegistro.Visible = True
            ' The status bar is laid out again so the newly visible label takes its space.
            ctrStatusBar.RecalcLayout()
        End If

        Me.Show()
        Me.Refresh()
    End Sub
    Private Sub Pantalla_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The XML is loaded here rather than in Load, so the form is already on screen while the
        ' progress indicator and notification show.
        BloquearControles(True)

        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)

        Me.Refresh()

        ctrConsultasGridEditor.ConsultaXML = objRegistro.Consulta

        DesbloquearControles(True)

        ChangeProgresoControl(False, True)
        ChangeNotificación(cvActitudPreparada)

        Cursor = Cursors.Default

        ' Modificado is reset only after the editor holds the XML, so the form starts with no
        ' pending changes.
        Modificado = False
        ctrConsultasGridEditor.Focus()

        ' Import, export and save stay off until the initial content is in the editor.
        ctrImportar.Enabled = True
        ctrExportar.Enabled = True
        ctrGuardar.Enabled = True
    End Sub
    Private Sub Pantalla_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, so a save in progress cannot be abandoned
        ' halfway.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        Else
            If Modificado Then
                ' Only a Yes answer lets the close go on; any other answer keeps the form open
                ' with its edits.
                If Mensajes.ShowNotSaveMessage(Me, , True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado = Windows.Forms.DialogResult.Yes Then
                    'Sólo seguir adelante
                Else
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
#End Region
#Region "Eventos generacos de la clase ( Me = Pantalla )"
    Private Sub Pantalla_DatabaseWorkRegistroModified() Handles Me.DatabaseActionChanged
    End Sub
    Private Sub Pantalla_NotificaciónModificado(Valor As String) Handles Me.ToolBarItemActionChange
    End Sub
#End Region
#Region "Eventos generados por los controles introducidos en Me = Pantalla"
    ''' <summary>
    ''' All arguments default to True. A hidden tool item is always disabled, whatever its argument,
    ''' and ctrCancelar follows the Close item.
    ''' </summary>
    Private Sub HabilitarControles(Optional ByVal Save As Boolean = True, Optional ByVal Cancel As Boolean = True, Optional ByVal AddNew As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True, Optional ByVal Search As Boolean = True, Optional ByVal PrintScreen As Boolean = True)
        ctrToolItemSave.Enabled = Save
        ctrToolItemClose.Enabled = Cancel
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, AddNew)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Edit)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Delete)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Search)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, PrintScreen)
    End Sub
    ''' <summary>
    ''' Each edit in the grid marks the form as changed, and that mark triggers the prompt in
    ''' Pantalla_FormClosing.
    ''' </summary>
    Private Sub ConsultasGridEditor_Changed(sender As Object) Handles ctrConsultasGridEditor.Changed
        Modificado = True
    End Sub
    ''' <summary>
    ''' Import, export, save and cancel share this handler; Select Case True runs the branch whose
    ''' button raised the click.
    ''' </summary>
    Private Sub Controles_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrExportar.Click, ctrImportar.Click, ctrGuardar.Click
        If Not sender.IsBusy Then Exit Sub

        Select Case True
            Case sender Is ctrGuardar
                BloquearControles(True)

                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)

                Me.Refresh()

                ' The XML is copied into the record on the UI thread, so the worker only has to
                ' call UpdateConsulta and never touches the editor.
                objRegistro.Consulta = ctrConsultasGridEditor.ConsultaXML

                Dim objArgumentos As New BackgroundWorker.Argumentos With {
                    .Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                }

                ' The IsBusy check avoids a second RunWorkerAsync, which would throw while a save
                ' is still running.
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
            Case sender Is ctrImportar
                ' strContenido keeps this starting value when the dialog is cancelled, and that
                ' value then means nothing was imported.
                Dim strContenido As String = cvAgrupación

                Dim objDialogo As New OpenFileDialog
                With objDialogo
                    .AddExtension = True
                    .CheckFileExists = True
                    .CheckPathExists = True
                    .Filter = cvFiltroSOLOXML
                    .Multiselect = False
                    .Title = cvSeleccionarArchivoASValidar

                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        strContenido = File.ReadAllText(.FileName)
                    End If
                End With
                objDialogo.Dispose()

                If strContenido <> cvAgrupación Then
                    BloquearControles(True)

                    ChangeProgresoControl(True, True)
                    ChangeNotificación(MensajeCargandoInformación)

                    Me.Refresh()

                    ' Imported XML replaces the editor's content but not the record's, so the form
                    ' is marked as changed until it is saved.
                    ctrConsultasGridEditor.ConsultaXML = strContenido

                    DesbloquearControles(True)

                    ChangeProgresoControl(False, True)
                    ChangeNotificación(cvActitudPreparada)

                    Cursor = Cursors.Default

                    Modificado = True
                    ctrConsultasGridEditor.Focus()
                End If
            Case sender Is ctrExportar
                ' The editor's current XML is exported, unsaved edits included; exporting leaves
                ' Modificado as it is.
                Dim strContenido As String = ctrConsultasGridEditor.ConsultaXML
                Dim objDialogo As New SaveFileDialog
                With objDialogo
                    .AddExtension = True
                    .FileName = cvSeCreoEsteArchivoXML
                    .Filter = cvFiltroSOLOXML
                    .OverwritePrompt = True
                    .Title = cvExportarAlArchivoXML
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        File.WriteAllText(.FileName, strContenido)
                    End If
                End With
                objDialogo.Dispose()
            Case sender Is ctrCancelar
                ' Setting DialogResult closes a form shown as a dialog; Pantalla_FormClosing still
                ' asks first if there are unsaved edits.
                DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub
#End Region
#Region "Eventos de objetos de trabajo"
    ''' <summary>
    ''' Runs on the worker thread. Any exception is caught and stored in the argument object, so the
    ''' completion handler reads every outcome from e.Result rather than from e.Error.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Objeto As BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case Objeto.Operación
                ' Loading has no background work here; the editor is filled synchronously in
                ' Pantalla_Shown.
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    objRegistro.UpdateConsulta()
            End Select

            Objeto.OperaciónCorrecta = True
            e.Result = Objeto
        Catch exError As Exception
            Objeto.Excepción = exError
            Objeto.HasExcepción = True
            Objeto.OperaciónCorrecta = False
            e.Result = Objeto
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread, so it can reset controls, show messages and set DialogResult.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Objeto As BackgroundWorker.Argumentos = e.Result

        ' Verificar el reporte del proceso trabajado
        If Objeto.OperaciónCorrecta Then
            ' Terminó OK el proceso del registro
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case Objeto.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                ' A successful save ends with DialogResult Yes. Because Modificado is already
                ' False, closing does not prompt again.
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ChangeNotificación(cvActitudPreparada)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Cursor = System.Windows.Forms.Cursors.Default

                    Modificado = False

                    DialogResult = Windows.Forms.DialogResult.Yes
            End Select

        ElseIf Objeto.HasExcepción Then
            ' Terminó por causas de error sobre el proceso realizado
            If TypeOf Objeto.Excepción Is MySqlException Then
                ' Error sobre la manipulación sobre el motor de base de datos
                ChangeNotificación(cvActitudPreparada)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = System.Windows.Forms.Cursors.Default

                ShowErrorMessage(CType(Objeto.Excepción, MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
            Else
                ' Otro tipo de error
                ChangeNotificación(cvActitudPreparada)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default

                MessageBox.Show(Me, Objeto.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else
            ' Terminó manualmente el proceso ejecutado
        End If

        ' A completed load operation resets DatabaseAcción and closes the form, whatever the
        ' outcome.
        If Objeto.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Indefinido

            Me.Close()
        End If
    End Sub
#End Region
#End Region
End Class
End Namespace
