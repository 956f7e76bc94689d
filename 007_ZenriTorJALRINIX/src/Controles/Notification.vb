Option Strict On
Option Explicit On
Option Infer Off
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Mensajes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Namespace Controles
''' <summary>
''' Shows one notification as a title, a markup comment and an optional close button, built from the
''' NotificationInformation passed to the constructor. The control's height is fitted to the comment
''' label on its first paint, and again whenever the progress bar is shown or hidden. Markup links
''' in the title or comment are dispatched by link name to send mail, open a web address, start an
''' update download or restart the application. The download path clears the updates folder, fetches
''' Updates.zip asynchronously through a single WebClient, then extracts and deletes it in the
''' completion handler. Clicking the close button, or a failed download, raises Close with this
''' control as sender.
''' </summary>
Public Class Notification
#Region "Enumeraciones, Constantes, Estructuras, Variables"
    Public Class NotificationInformation
        Public Enum OrigenNotificationEnum
            Interna
            Externa
        End Enum

        ''' <summary>
        ''' Defaults to Interna and -1, so only notifications explicitly marked Externa are reported
        ''' back to the server when closed.
        ''' </summary>
        Public Property Origen As OrigenNotificationEnum = OrigenNotificationEnum.Interna
        Public Property Id As Integer = -1
        Public Property Título As String
        Public Property Comentario As String
        Public Property Closable As Boolean
    End Class

    ''' <summary>
    ''' Guards the paint handler so the resize runs once; CambiarTamaño calls Refresh, which paints
    ''' again.
    ''' </summary>
    Private InitPaint As Boolean = False
    Public Event Close(sender As Object)
#End Region

    Public Sub New(Notificación As NotificationInformation)
        ' Controls must exist before the labels and close button below can be filled from the
        ' notification.
        Me.InitializeComponent()

        Me.Notificación = Notificación

        ' Establecer la información de la notificación
        Me.ctrTítulo.Text = Notificación.Título
        Me.ctrComentarios.Text = Notificación.Comentario
        Me.ctrCerrar.Visible = Notificación.Closable
    End Sub

#Region "Propiedades"
    Public Property TítuloForeColor As Color
        Get
            ' The getter reads only the title label, mirroring what the setter writes.
            Return CType(Me.ctrTítulo, LabelX).ForeColor
        End Get
        Set(value As Color)
            Me.ctrTítulo.ForeColor = value
        End Set
    End Property

    Public Property ComentariosForeColor As Color
        Get
            ' Reads only the comment label, although the setter also colours the close button
            ' text.
            Return CType(Me.ctrComentarios, LabelX).ForeColor
        End Get
        Set(value As Color)
            Me.ctrComentarios.ForeColor = value
            Me.ctrCerrar.TextColor = value
        End Set
    End Property

    Public Property SeparadorColor As Color
        Get
            Return CType(Me.ctrSeparador, LabelX).BackColor
        End Get
        Set(value As Color)
            Me.ctrSeparador.BackColor = value
        End Set
    End Property

    Public Property ProgresoChunkColor As Color
        Get
            Return Me.ctrProgreso.ChunkColor
        End Get
        Set(value As Color)
            Me.ctrProgreso.ChunkColor = value
        End Set
    End Property

    Public Property ProgresoChunkColor2 As Color
        Get
            Return Me.ctrProgreso.ChunkColor2
        End Get
        Set(value As Color)
            Me.ctrProgreso.ChunkColor2 = value
        End Set
    End Property

    Public Property ProgresoColorTable As eProgressBarItemColor
        Get
            Return Me.ctrProgreso.ColorTable
        End Get
        Set(value As eProgressBarItemColor)
            Me.ctrProgreso.ColorTable = value
        End Set
    End Property

    Public Property ProgresoStyle As eDotNetBarStyle
        Get
            Return Me.ctrProgreso.Style
        End Get
        Set(value As eDotNetBarStyle)
            Me.ctrProgreso.Style = value
        End Set
    End Property

    Public Property Notificación As NotificationInformation = New NotificationInformation
#End Region

    Private Sub Notification_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Without this guard, each Refresh in CambiarTamaño would trigger another paint and
        ' resize.
        If Me.InitPaint Then Exit Sub
        Me.InitPaint = True

        CambiarTamaño()
    End Sub

    Private Sub CambiarTamaño()
        If Me.ctrProgreso.Visible Then
            ' Height is the comment label's bottom plus a 10-pixel margin, plus the bar height
            ' when the bar shows. Example: Top 30, Height 40 and bar 12 give 92; with the bar
            ' hidden, 80.
            Me.Height = Me.ctrComentarios.Top + Me.ctrComentarios.Height + Me.ctrProgreso.Height + 10
        Else
            Me.Height = Me.ctrComentarios.Top + Me.ctrComentarios.Height + 10
        End If

        Me.Refresh()
    End Sub

    Private Sub ctrCerrar_Click(sender As Object, e As EventArgs) Handles ctrCerrar.Click
        ' External notifications are marked as read on the server before Close is raised; Close is
        ' raised in every case.
        If Me.Notificación.Origen = NotificationInformation.OrigenNotificationEnum.Externa Then
            Me.LeerMensaje()
        End If

        RaiseEvent Close(Me)
    End Sub

    Private Sub ctrComentarios_MarkupLinkClick(sender As Object, e As MarkupLinkClickEventArgs) Handles ctrComentarios.MarkupLinkClick, ctrTítulo.MarkupLinkClick
        ' Only the link name is uppercased, so the CLOSE test on Href is case-sensitive.
        Dim Nombre As String = e.Name.ToUpper(),
            Href As String = e.HRef

        If Nombre = "CLOSE" OrElse Href = "CLOSE" Then
            Exit Sub
        ElseIf Nombre = "SENDEMAIL" Then
            Core.Funciones.Internet.EMail.Enviar(Href)
        ElseIf Nombre = "GOTOURL" Then
            Core.Funciones.Internet.Web.GoToURL(Href)
        ElseIf Nombre = "DOWNLOADUPDATES" Then
            ' The download starts only when both license version parts equal 99; any other value
            ' shows the no-updates message instead.
            If EstructuraGlobal.Licencia.VersiónMayor = 99 AndAlso EstructuraGlobal.Licencia.VersiónMenor = 99 Then
                Me.DownloadUpdates(Href)
            Else
                ShowNotUpdatesMessage(Me.ParentForm, "", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
            End If
        ElseIf Nombre = "INSTALLUPDATES" Then
            ' Restarting lets the application pick up the files extracted into the updates folder.
            Application.Restart()
        Else
            ' No hacer nada
            Exit Sub
        End If
    End Sub

#Region "Actualizaciones"
    ''' <summary>
    ''' A single instance per control; WithEvents lets the Handles clauses below receive its
    ''' completion event.
    ''' </summary>
    Private WithEvents _WebClient As New WebClient

    Private Sub DownloadUpdates(datos As String)
        ' Hiding close during the download keeps the user from dismissing the control before the
        ' completion handler runs.
        Me.ctrCerrar.Visible = False
        Me.ctrProgreso.Visible = True

        Me.ctrTítulo.Text = "Descargando actualización de ZenriTor JALRINIX"
        Me.ctrComentarios.Text = "Descargando los últimos cambios realizados."

        Me.CambiarTamaño()

        ' The link data must be "source;user;password", for example "src;usr;pwd". With fewer than
        ' three parts this throws before the Try, so nothing is downloaded.
        Dim Partes() As String = datos.Split(CChar(";")),
            Origen As String = Partes(0),
            Usuario As String = Partes(1),
            Contraseña As String = Partes(2)

        ' Emptying the folder first means the later extraction finds no existing files with the
        ' same names. ExtractToDirectory throws when an entry's target file already exists.
        Me.BorrarUpdate("CLOSE")

        Try
            Dim Destino As String = Path.Combine(Constantes.PathActualizaciones, "Updates.zip")

            If File.Exists(Destino) Then
                File.Delete(Destino)
            End If

            _WebClient.Credentials = New NetworkCredential(Usuario, Contraseña)
            ' Returns immediately; extraction happens in WebClient_DownloadFileCompleted.
            _WebClient.DownloadFileAsync(New Uri(Origen), Destino)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WebClient_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles _WebClient.DownloadProgressChanged

    End Sub

    Private Sub WebClient_DownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs) Handles _WebClient.DownloadFileCompleted
        ' On any download error the notification just closes, and nothing is extracted.
        If e.Error Is Nothing Then
            Me.ctrTítulo.Text = "Se han descargado los últimos cambios realizados en ZenriTor JALRINIX"
            Me.ctrComentarios.Text = "Se estarán instalando los cambios realizados en breve."

            Me.ctrProgreso.Visible = False

            CambiarTamaño()

            Dim Destino As String = Path.Combine(Constantes.PathActualizaciones, "Updates.zip")

            If File.Exists(Destino) Then
                ' The archive is unpacked next to itself, then deleted, so only the extracted
                ' files remain in the folder.
                ZipFile.ExtractToDirectory(Destino, Constantes.PathActualizaciones)

                File.Delete(Destino)
            End If

            Me.ctrComentarios.Text = "Actualizaciones disponibles para su instalación."

            CambiarTamaño()
        Else
            RaiseEvent Close(Me)
        End If
    End Sub

    Private Sub BorrarUpdate(Optional Origen As String = "")
        Dim ruta As String = Origen

        ' "CLOSE" stands for the updates root; recursive calls pass real subdirectory paths
        ' instead.
        If ruta = "CLOSE" Then
            ruta = Constantes.PathActualizaciones
        End If

        ' Eliminar todos los archivos en la ruta de updates
        For Each item As String In Directory.GetFiles(ruta)
            File.Delete(item)
        Next

        ' Eliminar todos los directorios en la ruta de updates
        For Each item As String In Directory.GetDirectories(ruta)
            ' The subdirectory is emptied first, because Directory.Delete without the recursive
            ' flag fails on a non-empty directory.
            BorrarUpdate(item)
            Directory.Delete(item)
        Next
    End Sub

    Private Sub LeerMensaje()
        Dim licencia As New LicenciasManager.LicenciasManagerSoapClient,
            msid As New LicenciasManager.LeerMensajeReturn

        ' User and password are each encrypted with the license serial number before sending,
        ' together with the serial and this notification's Id.
        licencia.LeerMensaje(ZenriTor.Core.Funciones.Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, EstructuraGlobal.Licencia.NúmeroDeSerie), ZenriTor.Core.Funciones.Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, EstructuraGlobal.Licencia.NúmeroDeSerie), EstructuraGlobal.Licencia.NúmeroDeSerie, Me.Notificación.Id)
    End Sub
#End Region

End Class
End Namespace
