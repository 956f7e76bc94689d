Imports ZenriTor.Core.Resources
Imports System.ComponentModel

Namespace Templates
''' <summary>
''' Formulario base para controlar los formularios de edición de tablas en el diseño en estilo Ribbon.
''' </summary>
Public Class ApplicationForm
    ''' <summary>
    ''' Especifica los modos del Ribbon Template.
    ''' </summary>
    Public Enum AutoMessageImageEnum
        ''' <summary>
        ''' No se mostrará ninguna imagen en el control de notificaciones del Windows Ribbon Template.
        ''' </summary>
        Ninguno = 0
        ''' <summary>
        ''' Se mostrará una imagen en el control de notificaciones del Windows Ribbon Template.
        ''' </summary>
        Imagen = 1
        ''' <summary>
        ''' Se mostrará un símbolo en el control de notificaciones del Windows Ribbon Template.
        ''' </summary>
        Símbolo = 2
    End Enum


    Private _AutoMessageImage As AutoMessageImageEnum = AutoMessageImageEnum.Símbolo
    <CategoryAttribute("ZenriTor"), Description("Especifica si el control para las notificaciones debe mostrar la imagen corporativa proporcionada por ZenriTor para dicho caso.")>
    Public Property AutoMessageImage As AutoMessageImageEnum
        Get
            Return _AutoMessageImage
        End Get
        Set(value As AutoMessageImageEnum)
            _AutoMessageImage = value
            ' Re-applies the icon at once, and in its non-error form, so changing the mode also
            ' clears an error icon.
            RefreshMessageImage()
        End Set
    End Property

    ''' <summary>
    ''' Cambia el mensaje de notificación del formulario.
    ''' </summary>
    ''' <param name="Mensaje">Mensaje a mostrar en el control de notificaciones.</param>
    Public Overloads Sub ChangeNotificación(Optional ByVal Mensaje As String = "Listo...")
        ' Any exception from the change is swallowed, so a failed update leaves the previous
        ' message on screen.
        Try
            '-----------------------------------------------------------> Realiza el cambio de la notificación.
            ChangeNotificación(Mensaje, ctrStatusBarMessage)
            ' Called without arguments, so this always restores the normal icon, replacing any
            ' error icon from an earlier RefreshMessageImage(True).
            RefreshMessageImage()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Muestra y oculta el control de progreso principal del formulario
    ''' </summary>
    ''' <param name="Visible">Visible para el control de progreso.</param>
    ''' <param name="ChangeCursor">Especifica si se cambia el cursor del formulario.</param>
    Public Sub ChangeProgresoControl(Optional ByVal Visible As Boolean = True, Optional ByVal ChangeCursor As Boolean = True)
        ctrStatusBarProgreso.Visible = Visible
        ' Animation follows visibility so a hidden spinner does not keep running.
        ctrStatusBarProgreso.IsRunning = Visible
        ctrStatusBar.RecalcLayout()
        ' With ChangeCursor False the cursor is left as it was, so hiding must pass True again to
        ' clear a wait cursor set on show.
        If ChangeCursor = True Then Me.UseWaitCursor = Visible
    End Sub

    ''' <summary>
    ''' Control para al iniciar el formulario se muestre la imagen corporativa.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        RefreshMessageImage()
        ' Only at run time, so the designer still shows every area. A derived form must make
        ' visible the areas it uses.
        If Me.DesignMode = False Then
            ctrStatusBarArea1.Visible = False
            ctrStatusBarArea2.Visible = False
            ctrStatusBarArea3.Visible = False
            ctrStatusBarArea4.Visible = False
            ctrStatusBarArea5.Visible = False
            ctrStatusBarRegistro.Visible = False
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBarProgreso.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Both Symbol and Image are cleared first so a mode switch never leaves the old one showing.
    ''' Ninguno leaves both empty.
    ''' </summary>
    Public Sub RefreshMessageImage(Optional IsError As Boolean = False)
        'refresh parameters
        Me.ctrStatusBarMessage.Symbol = Nothing
        Me.ctrStatusBarMessage.Image = Nothing

        If IsError = True Then
            Select Case AutoMessageImage
                Case AutoMessageImageEnum.Imagen
                    Me.ctrStatusBarMessage.Image = ImagenCorporativa.NotificacionesErrorImagen
                Case AutoMessageImageEnum.Símbolo
                    Me.ctrStatusBarMessage.Symbol = ChrW(ImagenCorporativa.NotificacionesErrorSymbol)
                    Me.ctrStatusBarMessage.SymbolSize = 13.0#
                Case Else

            End Select

        Else

            Select Case AutoMessageImage
                Case AutoMessageImageEnum.Imagen
                    Me.ctrStatusBarMessage.Image = ImagenCorporativa.NotificacionesImagen
                Case AutoMessageImageEnum.Símbolo
                    Me.ctrStatusBarMessage.Symbol = ChrW(ImagenCorporativa.NotificacionesSymbol)
                    Me.ctrStatusBarMessage.SymbolSize = 13.0#
                Case AutoMessageImageEnum.Ninguno

            End Select
        End If

        ''refresh IU
        Me.ctrStatusBarMessage.Refresh()
        ' The icon changes the item's width, so the bar must lay out its items again.
        Me.ctrStatusBar.RecalcLayout()

    End Sub
End Class
End Namespace
