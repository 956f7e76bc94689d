' Runs a CFDI pre-cancellation on a background worker as soon as the form is shown, and lists each
' step reported by objRegistro as a row with a status icon. objRegistro is never assigned in this
' class, so it has to be set from outside before showing; if it is not, the call in DoWork throws,
' an error is shown and the form ends with DialogResult No. Progress events arrive on the worker
' thread and are marshalled to the UI thread. DoWork records the outcome in an Argumentos object,
' and RunWorkerCompleted reads it to report errors, unlock the controls and set DialogResult to
' Yes on success or No otherwise.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos
Imports Registro = ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro
Imports ZenriTor.JALRINIX.Módulos
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.Especiales
Public Class CancelarDocumentosSAT

    ''' <summary>
    ''' WithEvents lets the Handles clause on PreCancelarFactura attach to whatever instance is
    ''' assigned here.
    ''' </summary>
    Public WithEvents objRegistro As Registro

    ''' <summary>
    ''' Cancellation reason handed to PreCancelarCFDI; set it before the form is shown, because the
    ''' work starts in the Shown handler.
    ''' </summary>
    Public _MotivoDeCancelación As String = My.Resources.NoAttributeLocalizedTextCode

    Private _ImagenTrabajando As Bitmap = My.Resources.Loading
    Private _ImagenMensajeCorrecto As Bitmap = My.Resources.Correcto
    Private _ImagenMensajeError As Bitmap = My.Resources.Error
    ''' <summary>
    ''' Last row created by CrearTarea; icon-only events update it. It stays Nothing until an event
    ''' with a description arrives, and an icon-only update before that fails inside the handler's
    ''' swallowed Try.
    ''' </summary>
    Private _TareaActual As Node

#Region "Initialization Code"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InicializaControles()

        ' Colores de resultados
        Dim Estilo As Object = Me.GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrAceptar), My.Resources.BackColorCode)

        ' Recolours the three status icons with the accept button's themed back colour; when the
        ' style provider has no such value, the original resource bitmaps are kept.
        If Estilo IsNot Nothing Then

            _ImagenTrabajando = DirectCast(Imágenes.ChangeColor(_ImagenTrabajando, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Estilo, Color), True), Bitmap)
            _ImagenMensajeCorrecto = DirectCast(Imágenes.ChangeColor(_ImagenMensajeCorrecto, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Estilo, Color), True), Bitmap)
            _ImagenMensajeError = DirectCast(Imágenes.ChangeColor(_ImagenMensajeError, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Estilo, Color), True), Bitmap)

        End If

    End Sub

#End Region

#Region "Eventos del formulario"

    ''' <summary>
    ''' Shows and repaints the form here so it is visible before the Shown handler starts the work;
    ''' accept stays disabled because the outcome is reported through DialogResult.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ctrAceptar.Enabled = False

        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' The IsBusy check keeps RunWorkerAsync from being called twice, which would raise
    ''' InvalidOperationException.
    ''' </summary>
    Private Sub ctrEditorListaItems_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Me.Cursor = Cursors.Default

        ctrListado.Focus()

        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)

        Me.Refresh()

        Me.ChangeNotificación(My.Resources.CancelandoDocumentoSAT)

        Me.Refresh()

        Dim Argumentos As Argumentos

        Argumentos = New Argumentos

        With Argumentos

            .Operación = OperacionesEnum.CancelandoDocumento

        End With

        ' Ejecutamos el proceso para guardar
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(Argumentos)

    End Sub

    ''' <summary>
    ''' Swallows Enter so it does not trigger a default button while the process runs.
    ''' </summary>
    Private Sub Form_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' F6 is consumed and suppressed; every other key passes through unchanged.
    ''' </summary>
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F6

                e.Handled = True
                e.SuppressKeyPress = True

            Case Else

        End Select

    End Sub

#End Region

#Region "Pre proceso de recepción"

    ''' <summary>
    ''' Invoke is synchronous, so the worker thread waits until the row is updated, including
    ''' CrearTarea's pause. A description equal to the NoAttributeLocalizedTextCode resource means
    ''' "change the current row's icon only". Any other description adds a new row. For example, (D,
    ''' Trabajando) followed by (code, Correcto) leaves one row "D" plus the Suspensivos suffix,
    ''' whose loading icon turns into the success icon.
    ''' </summary>
    Private Sub PreCancelarFactura(Describción As String, Estado As Registro.PreCancelarCFDIOperaciónResultEnum) Handles objRegistro.PreCancelarCFDIChanged

        If Me.InvokeRequired Then

            Me.Invoke(New Action(Of String, Registro.PreCancelarCFDIOperaciónResultEnum)(AddressOf PreCancelarFactura), Describción, Estado)
            Exit Sub

        End If

        ' Any failure here, such as a Nothing _TareaActual, is ignored so that a display problem
        ' does not abort the cancellation.
        Try

            If Describción = My.Resources.NoAttributeLocalizedTextCode Then

                Select Case Estado

                    Case Registro.PreCancelarCFDIOperaciónResultEnum.Correcto

                        _TareaActual.Image = _ImagenMensajeCorrecto

                    Case Registro.PreCancelarCFDIOperaciónResultEnum.Error

                        _TareaActual.Image = _ImagenMensajeError

                    Case Registro.PreCancelarCFDIOperaciónResultEnum.Trabajando

                        _TareaActual.Image = _ImagenTrabajando

                    Case Else

                End Select

            Else

                Select Case Estado

                    Case Registro.PreCancelarCFDIOperaciónResultEnum.Correcto

                        _TareaActual = CrearTarea(Describción & My.Resources.Suspensivos, _ImagenMensajeCorrecto)

                    Case Registro.PreCancelarCFDIOperaciónResultEnum.Error

                        _TareaActual = CrearTarea(Describción & My.Resources.Suspensivos, _ImagenMensajeError)

                    Case Registro.PreCancelarCFDIOperaciónResultEnum.Trabajando

                        _TareaActual = CrearTarea(Describción & My.Resources.Suspensivos, _ImagenTrabajando)

                    Case Else

                End Select

            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Adds a row prefixed with the Cotización_Tarea resource and scrolls it into view. DoEvents
    ''' repaints the list, and the 300 ms wait paces the steps so each one is visible; because this
    ''' runs under Invoke, the wait also holds the worker back.
    ''' </summary>
    Function CrearTarea(Texto As String, Imagen As Bitmap) As Node

        Dim NuevoNodo As Node

        NuevoNodo = New Node

        With NuevoNodo

            .Text = My.Resources.Cotización_Tarea & Texto
            .Image = Imagen

        End With

        With ctrListado

            .BeginUpdate()
            .Nodes.Add(NuevoNodo)
            .EndUpdate()

            NuevoNodo.EnsureVisible()

        End With

        Application.DoEvents()
        Varias.Esperar(300)

        Return NuevoNodo

    End Function

#Region "Efectos en los Controles"

    ''' <summary>
    ''' Shared by both buttons; a disabled sender is ignored, accept does nothing, and cancel closes
    ''' the form with DialogResult Cancel.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click

        If Not DirectCast(sender, ButtonX).Enabled Then Exit Sub

        Select Case True

            Case sender Is ctrAceptar

            Case sender Is ctrCancelar

                Me.DialogResult = DialogResult.Cancel

            Case Else

        End Select

    End Sub

#End Region

#Region "Tunnig para aumentar el performance"

    ''' <summary>
    ''' Runs off the UI thread with the Argumentos built in the Shown handler; PreCancelarCFDI gets
    ''' that same object and may set HasExcepción itself.
    ''' </summary>
    Private Sub SpecialBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim Argumentos As Argumentos

        Argumentos = e.Argument

        Try

            Select Case Argumentos.Operación

                Case OperacionesEnum.CancelandoDocumento

                    objRegistro.PreCancelarCFDI(Argumentos, _MotivoDeCancelación)

                    e.Result = Argumentos

            End Select

            ' Only an operation that did not flag an exception is marked correct.
            If Not Argumentos.HasExcepción Then

                Argumentos.OperaciónCorrecta = True
                e.Result = Argumentos

            End If

        Catch ex As Exception 'Si ocurre un error atrapamos la excepción y la informamos

            ' The exception is stored in Argumentos instead of escaping, so RunWorkerCompleted
            ' always gets a usable Result and never sees e.Error.
            With Argumentos

                .Excepción = ex
                .HasExcepción = True
                .OperaciónCorrecta = False

                e.Result = Argumentos

            End With

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Success for CancelandoDocumento ends with Yes and returns early. A
    ''' MySqlException and any other exception each get their own error message first.
    ''' </summary>
    Private Sub SpecialBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim Argumentos As Argumentos

        Argumentos = e.Result

        If Argumentos.OperaciónCorrecta Then

            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)

            Select Case Argumentos.Operación

                Case OperacionesEnum.CancelandoDocumento

                    Me.ChangeNotificación(My.Resources.Proceso_Terminado)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)

                    Me.DialogResult = Windows.Forms.DialogResult.Yes

                    Exit Sub

            End Select

        ElseIf Argumentos.HasExcepción Then

            If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                Me.ChangeNotificación(My.Resources.Proceso_Terminado)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)

                Me.Cursor = Cursors.Default

                Mensajes.ShowErrorMessage(DirectCast(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

            Else

                Me.ChangeNotificación(My.Resources.Proceso_Terminado)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)

                Me.Cursor = Cursors.Default

                Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, My.Resources.MISC_Error_Inesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

            End If

        End If

        ' Reached after an error message, when the operation is neither correct nor flagged with
        ' an exception, or on success with a different operation; all of these end with
        ' DialogResult No.
        Me.ChangeNotificación(My.Resources.Proceso_Terminado)
        Me.ChangeProgresoControl(False, True)
        Me.DesbloquearControles(True)

        Me.DialogResult = Windows.Forms.DialogResult.No

    End Sub

#End Region

End Class
End Namespace
