' Base form template that gives each form the corporate look and common behaviour. On Load, and
' again whenever one of the Auto properties is set, it applies the named styles, title,
' background, icon, information-bar image and help button. It also handles Escape and F10 and lets
' a borderless form be dragged by its information bar or work panel. Notices can slide into the
' ctrAviso area and close on a timer, or appear as balloons in the screen corner. Styles come from
' ImagenCorporativa.Estilo: each attribute is assigned by name to every control that
' ctrEstiloProvider registers under that style key.
Imports System.ComponentModel
Imports System.Drawing
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Funciones.XML

Namespace Templates
    ''' <summary>
    ''' Besides the form's own events, it handles mouse events from ctrInformationBar and
    ''' ctrPanelWorkArea and the Tick of its notice timer.
    ''' </summary>
    Public Class BasicForm

#Region "Variables privadas"
        ''' <summary>
        ''' Disabled control under the mouse whose tooltip is showing. It is cleared only when the
        ''' mouse reaches an empty area of the form, so each entry shows the tooltip once.
        ''' </summary>
        Private _ActualToolTipControl As Control = Nothing
        ''' <summary>
        ''' Created on first use by ShowAviso and reused afterwards. Its Tick closes the current
        ''' notice.
        ''' </summary>
        Private WithEvents _AvisosTimer As Timer
        ''' <summary>
        ''' Set to False while RefreshTítulo writes Me.Text, so the TextChanged handler does not
        ''' call RefreshTítulo again from inside itself.
        ''' </summary>
        Private _RefrescarTítulo As Boolean = True
#End Region

#Region "Propiedades"
#Region "Propiedades para la inicialización de los controles en tiempo de ejecución"
        <Category("ZenriTor"), Description("Especifica las acciones especiales del formulario.")>
        Public Property AccionesEspeciales As String = ""

        ''' <summary>
        ''' Setting this to True applies the corporate background at once. Setting it to False
        ''' leaves the image already assigned in place.
        ''' </summary>
        Private _AutoBackgroundImage As Boolean = True
        <Category("ZenriTor"), Description("Especifica si el fondo del formulario debe mostrar la imagen corporativa proporcionada por ZenriTor para dicho caso.")>
        Public Property AutoBackgroundImage As Boolean
            Get
                Return Me._AutoBackgroundImage
            End Get
            Set(value As Boolean)
                Me._AutoBackgroundImage = value
                Me.RefreshBackgroudImage()
            End Set
        End Property

        <Category("ZenriTor"), Description("Especifica si el formulario debe cerrarse de manera automática al pulsar la tecla Escape.")>
        Public Property AutoCloseOnEscape As Boolean = True

        ''' <summary>
        ''' When True, the help button tracks whether a CHM file name is configured. When False,
        ''' RefreshHelpButton leaves HelpButton untouched.
        ''' </summary>
        Private _AutoHelpButton As Boolean = True
        <Category("ZenriTor"), Description("Especifica si se debe mostrar el botón de ayuda en caso de haber definido el archivo correspondiente.")>
        Public Property AutoHelpButton As Boolean
            Get
                Return Me._AutoHelpButton
            End Get
            Set(value As Boolean)
                Me._AutoHelpButton = value
                Me.RefreshHelpButton()
            End Set
        End Property

        ''' <summary>
        ''' Like the other Auto flags, a True value is applied immediately through RefreshIcon;
        ''' False does not clear the icon.
        ''' </summary>
        Private _AutoIcon As Boolean = True
        <Category("ZenriTor"), Description("Especifica si se debe mostrar el ícono de la imagen corporativa proporcionada por ZenriTor para dicho caso.")>
        Public Property AutoIcon As Boolean
            Get
                Return Me._AutoIcon
            End Get
            Set(value As Boolean)
                Me._AutoIcon = value
                Me.RefreshIcon()
            End Set
        End Property

        Private _AutoIconInformationBar As Boolean = True
        <Category("ZenriTor"), Description("Especifica si se debe mostrar el DesktopImage32 de la imagen corporativa proporcionada por ZenriTor como imagen de la barra de información.")>
        Public Property AutoIconInformationBar As Boolean
            Get
                Return Me._AutoIconInformationBar
            End Get
            Set(value As Boolean)
                Me._AutoIconInformationBar = value
                Me.RefreshIconInformationBar()
            End Set
        End Property

        <Category("ZenriTor"), Description("Especifica si se debe inicializar el formateo de los controles según la imagen corporativa proporcionada por ZenriTor para dicho caso.")>
        Public Property AutoInicializaControles As Boolean = True

        ''' <summary>
        ''' Setting this to True rebuilds Text from the application title at once. With it False,
        ''' Text is kept as assigned and only TitleText is regenerated.
        ''' </summary>
        Private _AutoTítulo As Boolean = True
        <Category("ZenriTor"), Description("Especifica si se debe mostrar el título de las ventanas proporcionado por ZenriTor para dicho caso.")>
        Public Property AutoTítulo As Boolean
            Get
                Return Me._AutoTítulo
            End Get
            Set(value As Boolean)
                Me._AutoTítulo = value
                Me.RefreshTítulo()
            End Set
        End Property

        ''' <summary>
        ''' Appended after TítuloFormularios.TítuloAdicionalSeparador when not blank. Each change
        ''' rebuilds the title.
        ''' </summary>
        Private _AutoTítuloAdicional As String = ""
        <Category("ZenriTor"), Description("Devuelve o establece el texto adicional a mostrar en el título de la ventana.")>
        Public Property AutoTítuloAdicional As String
            Get
                Return Me._AutoTítuloAdicional
            End Get
            Set(value As String)
                Me._AutoTítuloAdicional = value
                Me.RefreshTítulo()
            End Set
        End Property

        ''' <summary>
        ''' Controls switched by BloquearControles and DesbloquearControles. It starts as an empty
        ''' list, so both calls then only affect the control box.
        ''' </summary>
        Private _ControlesABloquear As List(Of Control) = New List(Of Control)
        <Category("ZenriTor"), Description("Devuelve o establece el listado de controles a bloquear o desbloquear al usar el método BloquearControles/DesbloquearControles.")>
        Public Property ControlesABloquear As List(Of Control)
            Get
                Return Me._ControlesABloquear
            End Get
            Set(value As List(Of Control))
                Me._ControlesABloquear = value
                Me.RefreshTítulo()
            End Set
        End Property

        ''' <summary>
        ''' A numeric value opens the CHM by topic id. Any other value is treated as a topic page,
        ''' with ".htm" appended if it is missing. An empty value is reset to "0" when help is
        ''' shown.
        ''' </summary>
        <Category("ZenriTor"), Description("Especifica el Id del formulario en la ayuda. Puede indicar el Topic o el TópicId.")>
        Public Property HelpId As String = "0"

        <Category("ZenriTor"), Description("Especifica los parámetros de paso para el formulario.")>
        Public Property Parámetros As String = ""

        <Category("ZenriTor"), Description("Especifica la rutina especial del formulario.")>
        Public Property RutinaEspecial As String = ""
#End Region

#Region "Otras propiedades"
        <Category("ZenriTor"), Description("Especifica si los datos del formulario han cambiado.")>
        Public Property Modificado As Boolean

        ''' <summary>
        ''' Kept alongside ctrInformationBar.Visible, which the setter updates directly.
        ''' </summary>
        Private _InformationBarVisible As Boolean = True
        <Category("ZenriTor"), Description("Devuelve o establece el valor que indica si la barra de información está visible.")>
        Public Property InformationBarVisible As Boolean
            Get
                Return Me._InformationBarVisible
            End Get
            Set(value As Boolean)
                Me._InformationBarVisible = value
                Me.ctrInformationBar.Visible = Me._InformationBarVisible
            End Set
        End Property

        ''' <summary>
        ''' Drag state shared by the three Moviles_ mouse handlers. X and Y hold the pressed point
        ''' in form client coordinates, which stays under the cursor while dragging.
        ''' </summary>
        Private _MoviendoFormulario As Boolean
        Private _MoviendoFormularioX As Integer
        Private _MoviendoFormularioY As Integer

        <Category("ZenriTor"), Description("Devuelve o establece el valor que indica si la barra de información permite mover el formulario. Funciona únicamente si el borde del formulario está establecido en None.")>
        Public Property InformationBarMovible As Boolean = True

        <Category("ZenriTor"), Description("Devuelve o establece el valor que indica si el panel de trabajo permite mover el formulario. Funciona únicamente si el borde del formulario está establecido en None.")>
        Public Property PanelWorkAreaMovible As Boolean = True
#End Region

#Region "Propiedades DesigntimeVisible"
        ''' <summary>
        ''' Button clicked on an unmodified F10 press. When it is Nothing, F10 is left to normal
        ''' processing.
        ''' </summary>
        <Category("ZenriTor"), Description("Devuelve o establece el botón al que se pasará el evento al pulsar la tecla de función F10.")>
        Public Property F10Botón As IButtonControl
#End Region
#End Region

#Region "Métodos Públicos"
        ''' <summary>
        ''' Late-bound: any object exposing Text and Refresh works. A Nothing control does nothing,
        ''' and errors from an object lacking those members are swallowed.
        ''' </summary>
        Public Sub ChangeNotificación(Optional Mensaje As String = "Listo...", Optional MessageControl As Object = Nothing)
            Try
                If MessageControl IsNot Nothing Then
                    MessageControl.Text = Mensaje
                    MessageControl.Refresh()
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The whole loop is inside one Try, so an exception on one control silently leaves the
        ''' remaining controls enabled. The control box is hidden only when requested.
        ''' </summary>
        Public Sub BloquearControles(Optional BloquearControlBox As Boolean = True)
            Try
                For Each Control As Control In Me.ControlesABloquear
                    Control.Enabled = False
                Next
                If BloquearControlBox Then
                    Me.ControlBox = False
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Mirror of BloquearControles, with the same all-in-one Try, so a failure part-way leaves
        ''' later controls disabled.
        ''' </summary>
        Public Sub DesbloquearControles(Optional DesbloquearControlBox As Boolean = True)
            Try
                For Each Control As Control In Me.ControlesABloquear
                    Control.Enabled = True
                Next
                If DesbloquearControlBox Then
                    Me.ControlBox = True
                End If
            Catch ex As Exception
            End Try
        End Sub
#End Region

#Region "Eventos"
        ''' <summary>
        ''' Controls are styled before the rest so the style attributes are in place before the
        ''' title, images and help button are set. The notice area starts hidden until ShowAviso is
        ''' called.
        ''' </summary>
        Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
            Me.RefreshControles()
            Me.RefreshTítulo()
            Me.RefreshBackgroudImage()
            Me.RefreshIcon()
            Me.RefreshIconInformationBar()
            Me.RefreshHelpButton()
            Me.ctrAviso.Visible = False
        End Sub

        ''' <summary>
        ''' Marks the Escape character as handled so no control also receives it. The actual close
        ''' happens in Me_KeyDown.
        ''' </summary>
        Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
            If (e.KeyChar = Convert.ToChar(Keys.Escape)) AndAlso Me.AutoCloseOnEscape Then e.Handled = True
        End Sub

        Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Only a bare Escape closes the form; Ctrl, Alt or Shift combinations pass
                    ' through. SuppressKeyPress stops the matching KeyPress.
                    If Me.AutoCloseOnEscape AndAlso Not e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
                        e.Handled = True
                        e.SuppressKeyPress = True
                        Me.Close()
                    End If
                Case Keys.F10
                    If Not Me.F10Botón Is Nothing Then
                        If Not e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
                            e.Handled = True
                            e.SuppressKeyPress = True
                            Me.F10Botón.PerformClick()
                        End If
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' Any outside assignment to Text triggers a rebuild. With AutoTítulo on, that assignment
        ''' is replaced by the corporate title; with it off, only TitleText follows the new text.
        ''' </summary>
        Private Sub Me_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
            If Me._RefrescarTítulo Then Me.RefreshTítulo()
        End Sub

        ''' <summary>
        ''' A disabled child gets no mouse events of its own, so the form's MouseMove is used to
        ''' detect hovering over it and show its SuperTooltip manually. Only a child with a tooltip
        ''' defined shows one. Moving straight from one disabled control to another keeps the first
        ''' as current until the mouse crosses empty form area.
        ''' </summary>
        Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
            Dim Control As Control = Me.GetChildAtPoint(e.Location)
            If Not Control Is Nothing Then
                If Not Control.Enabled AndAlso (Me._ActualToolTipControl Is Nothing) Then
                    Me._ActualToolTipControl = Control
                    If Not Me.ctrSuperTooltip.GetSuperTooltip(Control) Is Nothing Then
                        Me.ctrSuperTooltip.ShowTooltip(Me._ActualToolTipControl)
                    End If
                End If
            Else
                If Not Me._ActualToolTipControl Is Nothing Then
                    Me.ctrSuperTooltip.HideTooltip()
                End If
                Me._ActualToolTipControl = Nothing
            End If
        End Sub

        Public Sub RefreshControles()
            ' Styling runs only when AutoInicializaControles is set, and InicializaControles also
            ' skips it when no style set is loaded.
            If Me.AutoInicializaControles Then Me.InicializaControles()
        End Sub

        Public Sub RefreshIcon()
            If Me.AutoIcon Then Me.Icon = ImagenCorporativa.DesktopIcon
        End Sub

        Public Sub RefreshIconInformationBar()
            If Me.AutoIconInformationBar Then Me.ctrInformationItemDescripción.Image = ImagenCorporativa.DesktopImage32
        End Sub

        Public Sub RefreshBackgroudImage()
            If Me.AutoBackgroundImage Then Me.BackgroundImage = ImagenCorporativa.BackgroundImagen
        End Sub

        ''' <summary>
        ''' Example: GetTítulo returns " Gestión " and AutoTítuloAdicional is "Clientes". Text
        ''' becomes "Gestión" plus the separator plus "Clientes". With blank extra text, only the
        ''' trimmed title is used.
        ''' </summary>
        Public Sub RefreshTítulo()
            If Me.AutoTítulo Then
                Me._RefrescarTítulo = False
                Dim TextoTítulo As String = Trim(TítuloFormularios.GetTítulo())
                If Me.AutoTítuloAdicional.Trim <> "" Then
                    TextoTítulo = TextoTítulo & TítuloFormularios.TítuloAdicionalSeparador & Me.AutoTítuloAdicional
                End If
                Me.Text = TextoTítulo
                Me._RefrescarTítulo = True
            End If
            ' Runs even when AutoTítulo is False, so the caption markup always mirrors the current
            ' Text at font size 11.
            Me.TitleText = "<font size=""11"">" & Me.Text & "</font>"
        End Sub

        Public Sub RefreshHelpButton()
            If Me._AutoHelpButton Then
                ' The button shows only while a CHM file name is set, so an empty Ayuda.ArchivoChm
                ' hides it.
                Me.HelpButton = (Ayuda.ArchivoChm <> "")
            End If

        End Sub

        ''' <summary>
        ''' Help is already shown here, so the event is cancelled to stop the standard help-button
        ''' handling from running as well.
        ''' </summary>
        Private Sub Me_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
            Me.ShowHelp()
            e.Cancel = True
        End Sub

        ''' <summary>
        ''' Covers F1 and other help requests, using the same topic resolution as the help button.
        ''' </summary>
        Private Sub Me_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
            Me.ShowHelp()
        End Sub

        ''' <summary>
        ''' Does nothing when no CHM file is configured. Example: HelpId "1200" opens topic id 1200,
        ''' while "clientes" opens the page "clientes.htm".
        ''' </summary>
        Private Sub ShowHelp()
            If Ayuda.ArchivoChm <> "" Then
                If Me.HelpId = "" Then Me.HelpId = "0"
                If IsNumeric(Me.HelpId) Then
                    Help.ShowHelp(Me, Ayuda.ArchivoChm, System.Windows.Forms.HelpNavigator.TopicId, Me.HelpId)
                Else
                    Dim Topic As String = Me.HelpId
                    If Not Topic.EndsWith(".htm") Then
                        Topic = Topic & ".htm"
                    End If
                    Help.ShowHelp(Me, Ayuda.ArchivoChm, System.Windows.Forms.HelpNavigator.Topic, Topic)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Dragging starts only on borderless forms, and only from a source whose Movible flag is
        ''' on. Adding the sender's Left and Top (late bound) converts the press point from the
        ''' sender's coordinates to the form's client area.
        ''' </summary>
        Private Sub Moviles_MouseDown(sender As Object, e As MouseEventArgs) Handles ctrInformationBar.MouseDown, ctrPanelWorkArea.MouseDown
            Dim Seleccionado As Boolean = (sender Is Me.ctrInformationBar)
            If Seleccionado Then
                If Not Me.InformationBarMovible Then Exit Sub
                If Not Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then Exit Sub
            ElseIf (sender Is Me.ctrPanelWorkArea) Then
                If Not Me.PanelWorkAreaMovible OrElse Not Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then Exit Sub
            End If
            Me._MoviendoFormularioX = sender.left + e.X
            Me._MoviendoFormularioY = sender.top + e.Y
            Me._MoviendoFormulario = True
        End Sub

        Private Sub Moviles_MouseMove(sender As Object, e As MouseEventArgs) Handles ctrInformationBar.MouseMove, ctrPanelWorkArea.MouseMove
            Dim Seleccionado As Boolean = (sender Is Me.ctrInformationBar)
            If Seleccionado Then
                If Not Me.InformationBarMovible Then Exit Sub
                If Not Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then Exit Sub
            ElseIf (sender Is Me.ctrPanelWorkArea) Then
                If Not Me.PanelWorkAreaMovible OrElse Not Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then Exit Sub
            End If
            If Me._MoviendoFormulario Then
                ' On a borderless form the client origin equals Location, so PointToScreen adds
                ' Location back and the result is the mouse position minus the stored offset.
                ' Example: pressed at client (30,10) and mouse now at screen (530,210) gives
                ' Location (500,200).
                Me.Location = Me.PointToScreen(New Point(MousePosition.X - Me.Location.X - Me._MoviendoFormularioX, MousePosition.Y - Me.Location.Y - Me._MoviendoFormularioY))
            End If
        End Sub

        ''' <summary>
        ''' Clears the drag flag only after the same source and border checks pass as on MouseDown.
        ''' </summary>
        Private Sub Moviles_MouseUp(sender As Object, e As MouseEventArgs) Handles ctrInformationBar.MouseUp, ctrPanelWorkArea.MouseUp
            Dim Seleccionado As Boolean = (sender Is Me.ctrInformationBar)
            If Seleccionado Then
                If Not Me.InformationBarMovible Then Exit Sub
                If Not Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then Exit Sub
            ElseIf (sender Is Me.ctrPanelWorkArea) Then
                If Not Me.PanelWorkAreaMovible OrElse Not Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then Exit Sub
            End If
            Me._MoviendoFormulario = False
        End Sub
#End Region

#Region "Gestión de la pantalla de notificación de avisos"
        ''' <summary>
        ''' The title is bolded unless it already contains "&lt;b&gt;". A mail-sent or mail-error
        ''' image is supplied when none is given. The balloon sits flush with the bottom-right
        ''' corner of the working area of the screen showing this form.
        ''' </summary>
        Public Sub ShowNotificaciónBallon(Optional Título As String = "Aviso enviado correctamente", Optional Mensaje As String = "Se ha enviado el correo electrónico correctamente.", Optional Información As String = "", Optional Imagen As Image = Nothing, Optional TiempoEspera As Integer = 5, Optional IsError As Boolean = False)
            If Not Título.Contains("<b>") Then Título = "<b>" & Título & "</b>"
            If Imagen Is Nothing Then
                If Not IsError Then
                    Imagen = My.Resources.EMailGo_32
                Else
                    Imagen = My.Resources.EMailError_32
                End If
            End If
            Dim WorkingArea As Rectangle = Screen.GetWorkingArea(Me)
            Dim NotificationBalloon As New NotificationBalloon
            If Not IsError Then
                With NotificationBalloon
                    .BackColor = Color.FromArgb(255, 255, 255)
                    .BackColor2 = Color.Gainsboro
                    .BorderColor = Color.DarkGray
                    .Título = Título
                    .Mensaje = Mensaje
                    .Imagen = Imagen
                    .InformaciónText = Información
                    .Location = New Point(WorkingArea.Right - .Width, WorkingArea.Bottom - .Height)
                    .AutoCloseTimeOut = TiempoEspera
                End With
            Else
                With NotificationBalloon
                    .BackColor = Color.FromArgb(255, 255, 255)
                    .BackColor2 = Color.FromArgb(255, 192, 192)
                    .BorderColor = Color.Maroon
                    .Título = Título
                    .Mensaje = Mensaje
                    .Imagen = Imagen
                    .InformaciónText = Información
                    .Location = New Point(WorkingArea.Right - .Width, WorkingArea.Bottom - .Height)
                    ' Error balloons always stay 10 seconds, whatever TiempoEspera says, and use
                    ' the red colour scheme.
                    .AutoCloseTimeOut = 10
                End With
            End If
            ' Passing False to Show is the balloon's own display option; the balloon is created
            ' anew on each call.
            NotificationBalloon.Show(False)
        End Sub
#End Region

#Region "Gestión del área de avisos"
        ''' <summary>
        ''' A non-empty title is bolded with a trailing colon, e.g. "&lt;b&gt;Aviso:&lt;/b&gt; Se ha
        ''' realizado...". An empty title shows the message alone.
        ''' </summary>
        Public Sub ShowAviso(Optional Título As String = "Aviso", Optional Mensaje As String = "Se ha realizado la operación correctamente.", Optional TiempoEspera As Integer = 2, Optional IsError As Boolean = False)
            If Título <> "" Then
                If Not Título.Contains("<b>") Then Título = "<b>" & Título & ":</b>"
                Me.ctrAviso.Text = Título & " " & Mensaje
            Else
                Me.ctrAviso.Text = Mensaje
            End If
            Me.ctrAviso.IsError = IsError
            ' Briefly shows the notice above the visible area and refreshes it, then hides it at
            ' its old position. This lays out and paints the new text without it appearing before
            ' the animation.
            Dim LastTop As Integer = Me.ctrAviso.Top
            Me.ctrAviso.Top = -Me.ctrAviso.Height
            Me.ctrAviso.Visible = True
            Me.ctrAviso.Refresh()
            Me.ctrAviso.Visible = False
            Me.ctrAviso.Top = LastTop
            Me.ctrAviso.BringToFront()
            Dim TipoAnimación As Long = 4
            ' The animation type is 8 when the notice's top is at or below half the client height,
            ' otherwise 4. For example, height 400 and top 250 give 8. CloseAviso uses the
            ' opposite pair.
            If Me.ctrAviso.Top >= (Me.ClientRectangle.Height / 2) Then TipoAnimación = 8
            ZenriTor.Core.Funciones.Animaciones.Animar(Me.ctrAviso, 250, TipoAnimación, True)
            Me.ctrAviso.Show()
            Me.ctrAviso.Refresh()
            ' Error notices stay at least 5 seconds: a requested 2 becomes 5. A value of 0 or less
            ' starts no timer, so the notice stays until CloseAviso is called.
            If IsError AndAlso (TiempoEspera > 0) AndAlso (TiempoEspera < 5) Then
                TiempoEspera = 5
            End If
            If TiempoEspera > 0 Then
                If Me._AvisosTimer Is Nothing Then Me._AvisosTimer = New Timer
                ' TiempoEspera is in seconds; Interval expects milliseconds, so 2 becomes 2000.
                Me._AvisosTimer.Interval = TiempoEspera * 1000
                Me._AvisosTimer.Enabled = True
            End If
        End Sub

        ''' <summary>
        ''' Animates the notice out over 400 ms, hides it and stops any pending timer, so a manual
        ''' close is not followed by a second close from a late Tick.
        ''' </summary>
        Public Sub CloseAviso()
            Try
                Dim TipoAnimación As Long = 8
                If Me.ctrAviso.Top >= (Me.ClientRectangle.Height / 2) Then TipoAnimación = 4
                ZenriTor.Core.Funciones.Animaciones.Animar(Me.ctrAviso, 400, TipoAnimación, False)
                Me.ctrAviso.Hide()
                If Not Me._AvisosTimer Is Nothing Then
                    Me._AvisosTimer.Stop()
                    Me._AvisosTimer.Enabled = False
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' One-shot behaviour: the timer is stopped after the first Tick so the notice closes once
        ''' per ShowAviso call.
        ''' </summary>
        Private Sub Aviso_Timer(sender As Object, e As EventArgs) Handles _AvisosTimer.Tick
            Try
                Me.CloseAviso()
                Me._AvisosTimer.Stop()
                Me._AvisosTimer.Enabled = False
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Keeps the notice as wide as the work panel minus its left margin on both sides. Example:
        ''' panel 600 and Left 12 give width 576. Errors, such as controls not yet created, are
        ''' ignored.
        ''' </summary>
        Private Sub Me_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
            Try
                Me.ctrAviso.Width = Me.ctrPanelWorkArea.Width - (Me.ctrAviso.Left * 2)
            Catch ex As Exception
            End Try
        End Sub
#End Region

#Region "Gestión del formateo de los controles"
        ''' <summary>
        ''' Skipped entirely when no style set is loaded. Layout is suspended so many property
        ''' assignments cause no intermediate relayouts.
        ''' </summary>
        Public Sub InicializaControles()
            If Not IsNothing(ImagenCorporativa.Estilo) Then
                Me.SuspendLayout()
                Me.FormateaControles()
                Me.ResumeLayout(False)
            End If
        End Sub

        Public Sub InicializaControl(Control As Object)
            If Not IsNothing(ImagenCorporativa.Estilo) Then
                Me.SuspendLayout()
                Me.FormateaControl(Control)
                Me.ResumeLayout(False)
            End If
        End Sub

        ''' <summary>
        ''' Every control registered under each style key receives every attribute of that style by
        ''' property name. A failing attribute is skipped on its own, so the remaining attributes
        ''' and controls are still styled.
        ''' </summary>
        Private Sub FormateaControles()
            For Each Estilo In ImagenCorporativa.Estilo
                For Each Control As Object In Me.ctrEstiloProvider.GetControlesWithEstilo(Estilo.Key)
                    For Each Atributo As Atributo In Estilo.Value
                        Try
                            Objetos.AsignarPropiedadPorNombre(Control, Atributo.Nombre, Atributo.Valor)
                        Catch ex As Exception
                        End Try
                    Next
                Next
            Next
        End Sub

        ''' <summary>
        ''' Does not style only the argument: it restyles every registered control whose runtime
        ''' type equals the argument's type, across all styles. Controls not registered with the
        ''' provider are left alone.
        ''' </summary>
        Private Sub FormateaControl(Control As Object)
            For Each Estilo In ImagenCorporativa.Estilo
                For Each ControlActual As Object In Me.ctrEstiloProvider.GetControlesWithEstilo(Estilo.Key)
                    If Control.GetType Is ControlActual.GetType Then
                        For Each Atributo As Atributo In Estilo.Value
                            Try
                                Objetos.AsignarPropiedadPorNombre(ControlActual, Atributo.Nombre, Atributo.Valor)
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                Next
            Next
        End Sub

        ''' <summary>
        ''' Three outcomes: an empty list for a Nothing or empty name, the style's attribute list
        ''' when found, or Nothing if the lookup throws.
        ''' </summary>
        Public Function GetEstilo(Estilo As String) As List(Of Atributo)
            Dim Resultado As New List(Of Atributo)
            If Not Estilo Is Nothing AndAlso Estilo <> "" Then
                Try
                    Resultado = ImagenCorporativa.Estilo(Estilo)
                Catch ex As Exception
                    Resultado = Nothing
                End Try
            End If
            Return Resultado
        End Function

        ''' <summary>
        ''' Matches the attribute name without regard to case and returns the first match's value.
        ''' Returns Nothing when the style or attribute does not exist.
        ''' </summary>
        Public Function GetEstiloAtributo(Estilo As String, Atributo As String) As Object
            Dim Resultado As Object = Nothing
            Dim ListaAtributos As List(Of Atributo) = Me.GetEstilo(Estilo)
            If Not ListaAtributos Is Nothing Then
                For Each AtributoActual As Atributo In ListaAtributos
                    If AtributoActual.Nombre.ToLower = Atributo.ToLower Then
                        Resultado = AtributoActual.Valor
                        Exit For
                    End If
                Next
            End If
            Return Resultado
        End Function
#End Region

    End Class
End Namespace
