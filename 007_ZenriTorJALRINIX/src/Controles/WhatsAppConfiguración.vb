' Manages a WhatsApp sending account from a user control: it checks the linked device's connection
' through UltraMSG calls, shows a QR code for linking when the device is not connected, and
' reports message counts by status. From the same control the user can reconnect, log out, send a
' test message, clear or resend messages, and browse the messages of one status page by page.
' Every remote call receives the Instancia and Token properties, and each JSON reply is checked
' for a "success", "error", "messages" or "total" key before the screen changes. The refresh
' button's click handler is the hub: Actualizar and the reconnect and logout handlers all trigger
' it, and it loads the counters in turn. The tab control shows the current state by switching
' among the updating, error, disconnected, connected and message-list pages.
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Funciones.WhatsApp
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Enumeraciones
Imports Stimulsoft.Base.Json
Imports Stimulsoft.Base.Json.Linq
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree

Namespace Controles
Public Class WhatsAppConfiguración
#Region "Miembros"
    ''' <summary>
    ''' Credentials passed to every remote call. Only the refresh handler checks them, showing the
    ''' error tab when either equals the empty-text resource.
    ''' </summary>
    Private _Instancia As String
    Private _Token As String

    ''' <summary>
    ''' Status chosen by the last show button. The page-change handler reads it on every page, so it
    ''' must be set before paging fires.
    ''' </summary>
    Private _EstatusVisualizar As EstatusWhatsAppEnum

    ''' <summary>
    ''' Caption of the refresh button, saved before the button is relabelled as a back button and
    ''' restored when the user leaves the message list.
    ''' </summary>
    Private _TextoActualizar As String

#End Region

#Region "Propiedades"
    Public Property Instancia As String
        Get
            Return _Instancia
        End Get
        Set(ByVal value As String)
            _Instancia = value
        End Set
    End Property

    Public Property Token As String
        Get
            Return _Token
        End Get
        Set(ByVal value As String)
            _Token = value
        End Set
    End Property
#End Region

#Region "Métodos"
    Public Sub InicializarControles()

    End Sub

    ''' <summary>
    ''' Rebuilds the message grid's five columns and then refreshes the connection state, so this
    ''' call prepares the control for display.
    ''' </summary>
    Public Sub Actualizar()
        '
        Me.ctrListadoMensajes.Columns.Clear()
        '
        Dim _listaColumnas As New List(Of CaptureGrid.Columna)

        _listaColumnas.Add(New CaptureGrid.Columna With {.Texto = My.Resources.Columna.N, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.MiddleRight, .Formato = My.Resources.Formatos.Texto})
        _listaColumnas.Add(New CaptureGrid.Columna With {.Texto = My.Resources.Columna.NúmeroTeléfono, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.MiddleLeft, .Formato = My.Resources.Varios.Vacío})
        _listaColumnas.Add(New CaptureGrid.Columna With {.Texto = My.Resources.Columna.Mensaje, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.MiddleLeft, .Formato = My.Resources.Varios.Vacío, .UseHostControl = True})
        _listaColumnas.Add(New CaptureGrid.Columna With {.Texto = My.Resources.Columna.FechaHoraEnviar, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.MIddleCenter, .Formato = My.Resources.Varios.Vacío})
        _listaColumnas.Add(New CaptureGrid.Columna With {.Texto = My.Resources.Columna.FechaHoraCaducidad, .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.MIddleCenter, .Formato = My.Resources.Varios.Vacío})

        Me.ctrListadoMensajes.InicializaColumnas(_listaColumnas)

        ' Fixed widths for the number column and both date columns. The phone column (index 1)
        ' keeps whatever width InicializaColumnas gave it.
        Me.ctrListadoMensajes.Columns.Item(0).Width.Absolute = 50
        Me.ctrListadoMensajes.Columns.Item(3).Width.Absolute = 110
        Me.ctrListadoMensajes.Columns.Item(4).Width.Absolute = 110

        ' The message column takes the remaining width less a 50-pixel margin. For example, a
        ' 900-pixel grid with a 150-pixel phone column gives 900 - 50 - 150 - 110 - 110 - 50 =
        ' 430.
        Me.ctrListadoMensajes.Columns.Item(2).Width.Absolute = Me.ctrListadoMensajes.Width - Me.ctrListadoMensajes.Columns.Item(0).Width.Absolute - Me.ctrListadoMensajes.Columns.Item(1).Width.Absolute - Me.ctrListadoMensajes.Columns.Item(3).Width.Absolute - Me.ctrListadoMensajes.Columns.Item(4).Width.Absolute - 50
        '
        Me.ctrPaginationControl.RangoRegistros = My.Resources.Leyendas.RangoRegistros
        '
        If Me.ctrActualizar.Enabled Then
            ' Loads the state immediately, unless a refresh already running has disabled the
            ' button.
            Me.ctrActualizar.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Serves two roles: from the message list it acts as a back button, and otherwise it queries
    ''' the device status and picks the tab to show.
    ''' </summary>
    Private Sub ctrActualizar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrActualizar.Click
        Dim _JObject As JObject
        '
        If Me.ctrTabControl.SelectedTab Is Me.ctrTabItemProgresoMensajes Then
            ' Back branch: restores the caption saved by the show handler and returns to the
            ' connected tab without calling the server.
            Me.ctrActualizar.Text = Me._TextoActualizar
            '
            Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoConectado
            Me.ctrTabControl.RecalcLayout()
            Me.ctrTabControl.Refresh()

            Exit Sub
        End If

        ' The buttons stay disabled during the query. At the end only the refresh button is
        ' re-enabled; the others come back only on the connected branches below.
        Me.ParentForm.Cursor = Cursors.WaitCursor
        '
        Me.ctrActualizar.Enabled = False
        '
        Me.ctrEnviarPrueba.Enabled = False
        Me.ctrDesconectar.Enabled = False
        Me.ctrReconectar.Enabled = False

        Me.Refresh()

        Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoActualizando
        Me.ctrTabControl.RecalcLayout()
        Me.ctrTabControl.Refresh()

        ' Counters are reset so that stale totals are not shown when the query ends on the error
        ' or QR tab.
        Me.ctrTotalEnviados.Text = 0
        Me.ctrTotalEnCola.Text = 0
        Me.ctrTotalNoEnviados.Text = 0
        Me.ctrTotalInválidos.Text = 0
        Me.ctrTotalCaducados.Text = 0
        '
        If Me.Instancia = My.Resources.Varios.Vacío OrElse Me.Token = My.Resources.Varios.Vacío Then
            Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoError
            Me.ctrTabControl.RecalcLayout()
            Me.ctrTabControl.Refresh()
        Else
            ' The status comes back as an Object. It is first compared with the Autenticado
            ' resource text and is parsed as JSON only otherwise.
            Dim _Estado As Object = UltraMSG.GetStatus(Me.Instancia, Me.Token)
            '
            If _Estado = My.Resources.Varios.Autenticado Then
                Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoError
                Me.ctrTabControl.RecalcLayout()
                Me.ctrTabControl.Refresh()
            Else
                ' A reply without a "success" key matches no branch, so the updating tab stays
                ' shown while the refresh button is re-enabled.
                _JObject = CType(JsonConvert.DeserializeObject(CStr(_Estado)), JObject)
                '
                If Not _JObject.Item("success") Is Nothing Then
                    ' A nested success flag of "false", in any letter case, leads to a QR code
                    ' request.
                    If _JObject.Item("success").Item("message").Item("success").ToString.ToUpper = "FALSE" Then
                        ' GetQR's result is first tested as text for the Autenticado resource.
                        ' Otherwise it is used directly as the QR box image, and the disconnected
                        ' tab is shown.
                        _Estado = UltraMSG.GetQR(Me.Instancia, Me.Token)
                        '
                        If _Estado.ToString.Contains(My.Resources.Varios.Autenticado) Then
                            Me.ctrTítuloError.Text = My.Resources.Leyendas.DispositivoCódigoQRBase64EnviarMensaje
                            '
                            Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoError
                            Me.ctrTabControl.RecalcLayout()
                            Me.ctrTabControl.Refresh()
                        Else
                            Me.ctrCódigoQR.BackgroundImage = _Estado

                            Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoDesconectado
                            Me.ctrTabControl.RecalcLayout()
                            Me.ctrTabControl.Refresh()
                        End If
                    Else
                        ' The status line is built from the nested success flag and accountStatus,
                        ' then extended with the phone number when GetMe returns one.
                        Me.ctrEstadoConectado.Text = My.Resources.Leyendas.DispositivoEnlazadoEstado + _JObject.Item("success").Item("message").Item("success").ToString + My.Resources.Leyendas.DispositivoEnlazadoEstado2 + _JObject.Item("success").Item("message").Item("accountStatus").ToString

                        ' Only an account whose upper-cased status equals the authenticated
                        ' resource gets its number read and the test and logout buttons enabled.
                        If _JObject.Item("success").Item("message").Item("accountStatus").ToString.ToUpper = My.Resources.Varios.authenticated Then
                            _Estado = UltraMSG.GetMe(Me.Instancia, Me.Token)

                            _JObject = CType(JsonConvert.DeserializeObject(CStr(_Estado)), JObject)

                            If Not _JObject.Item("success") Is Nothing Then
                                Me.ctrEstadoConectado.Text = Me.ctrEstadoConectado.Text + My.Resources.Leyendas.DispositivoEnlazadoNúmero + _JObject.Item("success").ToString
                            End If

                            Me.ctrEnviarPrueba.Enabled = True
                            Me.ctrDesconectar.Enabled = True
                        End If

                        ' Reconnect, the connected tab and the counter load apply to every reply
                        ' whose nested success flag is not "false", whatever the account status.
                        Me.ctrReconectar.Enabled = True
                        '
                        Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoConectado
                        Me.ctrTabControl.RecalcLayout()
                        Me.ctrTabControl.Refresh()
                        '
                        Call ActualizarEstadísticas()
                    End If
                End If
            End If
        End If
        '
        Me.ctrActualizar.Enabled = True

        Me.ParentForm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Restarts the instance. On success it pauses and reruns the refresh handler so the new state
    ''' is shown; on an "error" reply it shows that text on the error tab. A reply with neither key
    ''' changes nothing but the cursor.
    ''' </summary>
    Private Sub ctrReconectar_Click(sender As Object, e As EventArgs) Handles ctrReconectar.Click
        Dim _JObject As JObject
        '
        Me.ParentForm.Cursor = Cursors.WaitCursor
        '
        _JObject = CType(JsonConvert.DeserializeObject(CStr(UltraMSG.Restart(Me.Instancia, Me.Token))), JObject)
        '
        If Not _JObject.Item("success") Is Nothing Then
            Core.Funciones.Varias.Esperar(5000)
            '
            Me.ctrActualizar.PerformClick()
        ElseIf Not _JObject.Item("error") Is Nothing Then
            Me.ctrTítuloError.Text = _JObject.Item("error").ToString

            Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoError
            Me.ctrTabControl.RecalcLayout()
            Me.ctrTabControl.Refresh()
        End If
        '
        Me.ParentForm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as the reconnect handler, calling LogOut instead of Restart.
    ''' </summary>
    Private Sub ctrDesconectar_Click(sender As Object, e As EventArgs) Handles ctrDesconectar.Click
        Dim _JObject As JObject

        Me.ParentForm.Cursor = Cursors.WaitCursor
        '
        _JObject = CType(JsonConvert.DeserializeObject(CStr(UltraMSG.LogOut(Me.Instancia, Me.Token))), JObject)
        '
        If Not _JObject.Item("success") Is Nothing Then
            Core.Funciones.Varias.Esperar(5000)
            '
            Me.ctrActualizar.PerformClick()
        ElseIf Not _JObject.Item("error") Is Nothing Then
            Me.ctrTítuloError.Text = _JObject.Item("error").ToString

            Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoError
            Me.ctrTabControl.RecalcLayout()
            Me.ctrTabControl.Refresh()
        End If
        '
        Me.ParentForm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sends the test message to the account's own number, read from GetMe's "success" value. If
    ''' that key is missing, nothing is sent and nothing is reported.
    ''' </summary>
    Private Sub ctrEnviarPrueba_Click(sender As Object, e As EventArgs) Handles ctrEnviarPrueba.Click
        Dim _JObject As JObject
        Dim _NúmeroTeléfono As String
        '
        Me.ParentForm.Cursor = Cursors.WaitCursor
        '
        _JObject = CType(JsonConvert.DeserializeObject(CStr(UltraMSG.GetMe(Me.Instancia, Me.Token))), JObject)
        '
        If Not _JObject.Item("success") Is Nothing Then
            _NúmeroTeléfono = _JObject.Item("success").ToString
            '
            UltraMSG.EnviarMensaje(Me.Instancia, Me.Token, _NúmeroTeléfono, My.Resources.Leyendas.MensajePrueba)
        End If
        '
        Me.ParentForm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One handler serves the five clear buttons. The sender picks the status whose messages are
    ''' deleted, and the counters are reloaded only when the reply has "success".
    ''' </summary>
    Private Sub ctrLimpiar_Click(sender As Object, e As EventArgs) Handles ctrLimpiarCaducados.Click, ctrLimpiarInválidos.Click, ctrLimpiarNoEnviados.Click, ctrLimpiarEnCola.Click, ctrLimpiarEnviados.Click
        Dim _Estatus As EstatusWhatsAppEnum
        Select Case True
            Case sender Is Me.ctrLimpiarEnviados
                _Estatus = EstatusWhatsAppEnum.Enviado
            Case sender Is Me.ctrLimpiarEnCola
                _Estatus = EstatusWhatsAppEnum.EnCola
            Case sender Is Me.ctrLimpiarNoEnviados
                _Estatus = EstatusWhatsAppEnum.NOEnviado
            Case sender Is Me.ctrLimpiarInválidos
                _Estatus = EstatusWhatsAppEnum.Inválido
            Case sender Is Me.ctrLimpiarCaducados
                _Estatus = EstatusWhatsAppEnum.Caducado
        End Select
        '
        Me.ParentForm.Cursor = Cursors.WaitCursor
        '
        Dim _JObject As JObject
        '
        _JObject = CType(JsonConvert.DeserializeObject(CStr(UltraMSG.EliminarMensajes(Me.Instancia, Me.Token, _Estatus))), JObject)
        '
        If Not _JObject.Item("success") Is Nothing Then
            Call ActualizarEstadísticas()
        End If
        '
        Me.ParentForm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handler for the not-sent and expired buttons. Each maps to a resend type rather than a
    ''' message status, and a successful reply reloads the counters.
    ''' </summary>
    Private Sub ctrReenviar_Click(sender As Object, e As EventArgs) Handles ctrReenviarCaducados.Click, ctrReenviarNoEnviados.Click
        Dim _TipoReenvío As TipoReenvíoWhatsAppEnum
        Select Case True
            Case sender Is Me.ctrReenviarNoEnviados
                _TipoReenvío = TipoReenvíoWhatsAppEnum.SupervisorWhatsApp
            Case sender Is Me.ctrReenviarCaducados
                _TipoReenvío = TipoReenvíoWhatsAppEnum.TiempoExcedido
        End Select
        '
        Me.ParentForm.Cursor = Cursors.WaitCursor
        '
        Dim _JObject As JObject
        '
        _JObject = CType(JsonConvert.DeserializeObject(CStr(UltraMSG.ReenviarMensaje(Me.Instancia, Me.Token, _TipoReenvío))), JObject)
        '
        If Not _JObject.Item("success") Is Nothing Then
            Call ActualizarEstadísticas()
        End If
        '
        Me.ParentForm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reply keys are upper-case Spanish: "NO ENVIADO" has a space and "INVALIDO" has no accent. A
    ''' key missing from a reply that has "messages" shows 0. Each "show" button is visible only
    ''' when its count parses above 0; a non-numeric label throws.
    ''' </summary>
    Private Sub ActualizarEstadísticas()
        ' When the reply lacks "messages", the labels keep their current values, such as the zeros
        ' set by the refresh handler or totals from an earlier load. The show buttons follow those
        ' values.
        Dim _JObject As JObject
        _JObject = CType(JsonConvert.DeserializeObject(CStr(UltraMSG.GetEstadística(Me.Instancia, Me.Token))), JObject)
        '
        If Not _JObject.Item("messages") Is Nothing Then
            Me.ctrTotalEnviados.Text = 0
            Me.ctrTotalEnCola.Text = 0
            Me.ctrTotalNoEnviados.Text = 0
            Me.ctrTotalInválidos.Text = 0
            Me.ctrTotalCaducados.Text = 0
            '
            If Not _JObject.Item("messages").Item("ENVIADO") Is Nothing Then
                Me.ctrTotalEnviados.Text = _JObject.Item("messages").Item("ENVIADO").ToString
            End If
            '
            If Not _JObject.Item("messages").Item("ENCOLADO") Is Nothing Then
                Me.ctrTotalEnCola.Text = _JObject.Item("messages").Item("ENCOLADO").ToString
            End If
            '
            If Not _JObject.Item("messages").Item("NO ENVIADO") Is Nothing Then
                Me.ctrTotalNoEnviados.Text = _JObject.Item("messages").Item("NO ENVIADO").ToString
            End If
            '
            If Not _JObject.Item("messages").Item("INVALIDO") Is Nothing Then
                Me.ctrTotalInválidos.Text = _JObject.Item("messages").Item("INVALIDO").ToString
            End If
            '
            If Not _JObject.Item("messages").Item("CADUCADO") Is Nothing Then
                Me.ctrTotalCaducados.Text = _JObject.Item("messages").Item("CADUCADO").ToString
            End If
        End If
        '
        Me.ctrMostrarEnviados.Visible = CInt(Me.ctrTotalEnviados.Text) > 0
        Me.ctrMostrarEnCola.Visible = CInt(Me.ctrTotalEnCola.Text) > 0
        Me.ctrMostrarNoEnviados.Visible = CInt(Me.ctrTotalNoEnviados.Text) > 0
        Me.ctrMostrarInválidos.Visible = CInt(Me.ctrTotalInválidos.Text) > 0
        Me.ctrMostrarCaducados.Visible = CInt(Me.ctrTotalCaducados.Text) > 0
    End Sub

    ''' <summary>
    ''' Records the chosen status and requests page 1 of 10 only to read "total". The rows
    ''' themselves are loaded by the page-change handler, which reuses that stored status.
    ''' </summary>
    Private Sub ctrMostrar_Click(sender As Object, e As EventArgs) Handles ctrMostrarCaducados.Click, ctrMostrarInválidos.Click, ctrMostrarNoEnviados.Click, ctrMostrarEnCola.Click, ctrMostrarEnviados.Click
        Dim _JObject As JObject

        Select Case True
            Case sender Is Me.ctrMostrarEnviados
                Me._EstatusVisualizar = EstatusWhatsAppEnum.Enviado
            Case sender Is Me.ctrMostrarEnCola
                Me._EstatusVisualizar = EstatusWhatsAppEnum.EnCola
            Case sender Is Me.ctrMostrarNoEnviados
                Me._EstatusVisualizar = EstatusWhatsAppEnum.NOEnviado
            Case sender Is Me.ctrMostrarInválidos
                Me._EstatusVisualizar = EstatusWhatsAppEnum.Inválido
            Case sender Is Me.ctrMostrarCaducados
                Me._EstatusVisualizar = EstatusWhatsAppEnum.Caducado
        End Select

        '
        Me.ctrListadoMensajes.Nodes.Clear()
        Me.ctrListadoMensajes.RecalcLayout()
        Me.ctrListadoMensajes.Refresh()
        '
        _JObject = CType(JsonConvert.DeserializeObject(CStr(UltraMSG.GetMensajes(Me.Instancia, Me.Token, Me._EstatusVisualizar, 1, 10, My.Resources.Formatos.fh9))), JObject)
        '
        If Not _JObject.Item("total") Is Nothing Then
            ' The caption is saved before relabelling so that the back branch of the refresh
            ' handler can restore it. If "total" is missing, neither the caption nor the tab
            ' changes.
            Me._TextoActualizar = Me.ctrActualizar.Text
            Me.ctrActualizar.Text = My.Resources.Titulos.Atrás
            '
            Me.ctrPaginationControl.TotalRegistros = CInt(_JObject.Item("total"))

            Me.ctrTabControl.SelectedTab = Me.ctrTabItemProgresoMensajes
            Me.ctrTabControl.RecalcLayout()
            Me.ctrTabControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Fetches one page of messages for the stored status and adds one row per entry. página and
    ''' registros come straight from the pagination control.
    ''' </summary>
    Private Sub ctrPaginationControl_PáginaChanged(sender As Object, ByVal página As Integer, ByVal registros As Integer, ByVal rangoRegistros As String) Handles ctrPaginationControl.PáginaChanged
        Dim _JObject As JObject
        Me.ParentForm.Cursor = Cursors.WaitCursor
        '
        Me.ctrListadoMensajes.Nodes.Clear()
        Me.ctrListadoMensajes.RecalcLayout()
        Me.ctrListadoMensajes.Refresh()
        '
        _JObject = CType(JsonConvert.DeserializeObject(CStr(UltraMSG.GetMensajes(Me.Instancia, Me.Token, Me._EstatusVisualizar, página, registros, My.Resources.Formatos.fh9))), JObject)
        '
        If Not _JObject.Item("messages") Is Nothing Then
            ' Null entries are skipped. Every other entry must carry dateCreated and sendAt as
            ' whole numbers, or CInt throws.
            For i As Integer = 0 To _JObject.Item("messages").Count - 1
                Dim registro = _JObject.Item("messages").Item(i)
                If Not registro Is Nothing Then
                    ' Both timestamps are Unix seconds added to the 1970 epoch. The epoch value
                    ' has an unspecified kind, so ToLocalTime treats it as UTC; for example, 3600
                    ' becomes one hour past the epoch in UTC, then shifted to the local zone.
                    Dim _FechaOriginal As Date = New DateTime(1970, 1, 1, 0, 0, 0, 0)

                    Dim _FechaEnviar As Date = New DateTime(1970, 1, 1, 0, 0, 0, 0)

                    _FechaOriginal = _FechaOriginal.AddSeconds(CInt(registro.Item(My.Resources.Varios.dateCreated).ToString)).ToLocalTime()
                    _FechaEnviar = _FechaEnviar.AddSeconds(CInt(registro.Item(My.Resources.Varios.sendAt).ToString)).ToLocalTime()

                    ' Row values go in the order recipient, body, status, creation time and send
                    ' time, and both times are formatted with the fh13 resource.
                    Me.ctrListadoMensajes.AddNewRow(New Object() {registro.Item(My.Resources.Varios.[to]), registro.Item(My.Resources.Varios.body), registro.Item(My.Resources.Varios.status), _FechaOriginal.ToString(My.Resources.Formatos.fh13), _FechaEnviar.ToString(My.Resources.Formatos.fh13)})
                End If
            Next
        End If
        '
        Me.ParentForm.Cursor = Cursors.Default
    End Sub

#End Region

End Class
End Namespace
