' Makes a label blink by toggling its own visibility on a timer. StartFlash hides the label and
' starts the timer, each tick flips visibility, and StopFlash stops the timer and leaves the label
' visible.
Imports DevComponents.DotNetBar
Imports System.ComponentModel

Namespace Controles
Public Class FlashLabelX
    Inherits LabelX

    Public Sub New()
        InitializeComponent()
    End Sub

    <Category("ZenriTor")>
    <Description("Devuelve o establece el intervalo de tiempo del flasheo en milisegundos")>
    Public Property Intervalo As Integer
        Get
            Return ctrTimer.Interval
        End Get
        Set(value As Integer)
            ctrTimer.Interval = value
        End Set
    End Property

    Public Sub StartFlash(Optional Intervalo As Integer = -1)
        ' A value of -1 keeps the current Intervalo. Any other value is written to the timer, so
        ' it also becomes the new Intervalo.
        If Intervalo = -1 Then Intervalo = Me.Intervalo
        ctrTimer.Interval = Intervalo
        ctrTimer.Enabled = True
        ctrTimer.Start()
        Me.Visible = False
    End Sub


    Public Sub StopFlash()
        ctrTimer.Stop()
        ctrTimer.Enabled = False
        Me.Visible = True
    End Sub

    Private Sub ctrTimer_Tick(sender As Object, e As EventArgs) Handles ctrTimer.Tick
        Me.Visible = Not Me.Visible
    End Sub


End Class
End Namespace
