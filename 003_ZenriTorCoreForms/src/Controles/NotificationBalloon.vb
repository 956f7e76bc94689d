' A notification balloon whose title, message and image properties pass straight through to child
' controls, plus an information text that decides whether a link is shown. Clicking that link
' closes the balloon and opens a message dialog showing the stored information text.
Imports System.ComponentModel

Namespace Controles
Public Class NotificationBalloon
    ''' <summary>
    ''' Starts empty so the link stays hidden until text is assigned; in VB, Nothing also compares
    ''' equal to "", so it hides the link too.
    ''' </summary>
    Dim _InformaciónText As String = ""

    <Category("ZenriTor"), Description("Devuelve o establece el texto de la información.")> _
    Public Property InformaciónText As String
        Get
            Return _InformaciónText
        End Get
        Set(ByVal value As String)
            _InformaciónText = value
            ' La visibilidad del control información depende directamente de esta propiedad
            ctrInformación.Visible = value <> ""
        End Set
    End Property

    Private Sub NotificationBalloon_LoadInformación(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Applies the same visibility rule at load, so the link matches the stored text even if
        ' the setter never ran.
        ctrInformación.Visible = _InformaciónText <> ""
    End Sub

    ''' <summary>
    ''' No backing field here: the value lives only in the child control's Text.
    ''' </summary>
    <Category("ZenriTor"), Description("Devuelve o establece el título del control.")> _
    Public Property Título As String
        Get
            Return ctrTítulo.Text
        End Get
        Set(ByVal value As String)
            ctrTítulo.Text = value
        End Set
    End Property

    <Category("ZenriTor"), Description("Devuelve o establece el mensaje del control.")> _
    Public Property Mensaje As String
        Get
            Return ctrMensaje.Text
        End Get
        Set(ByVal value As String)
            ctrMensaje.Text = value
        End Set
    End Property

    <Category("ZenriTor"), Description("Devuelve o establece la imagen del control.")> _
    Public Property Imagen As Image
        Get
            Return ctrImagen.Image
        End Get
        Set(ByVal value As Image)
            ctrImagen.Image = value
        End Set
    End Property

    ''' <summary>
    ''' Evento.
    ''' </summary>
    Private Sub ctrInformación_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ctrInformación.LinkClicked
        Me.Close()
        ' The balloon's stored information text becomes the dialog body, under a fixed title.
        Global.ZenriTor.Core.Forms.Mensaje.Show(Me.ParentForm, _InformaciónText, "¡Se ha detectado un error inesperado!", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "F5 - NO VOLVER A &PREGUNTAR", True, Nothing, 0, "", "", "", "", True)
    End Sub

End Class
End Namespace
