Imports System.ComponentModel

Namespace Controles

    ''' <summary>
    ''' BackgroundWorker whose work can also run in the caller's own thread: with UsarMismoProceso,
    ''' RunWorkerAsync raises DoWork and then RunWorkerCompleted before it returns.
    ''' </summary>
    Public Class SpecialBackgroundWorker
        Inherits BackgroundWorker

        Public Property UsarMismoProceso As Boolean

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        Public Shadows Sub RunWorkerAsync()
            Me.RunWorkerAsync(Nothing)
        End Sub

        Public Shadows Sub RunWorkerAsync(argument As Object)
            If Not Me.UsarMismoProceso Then
                MyBase.RunWorkerAsync(argument)
                Exit Sub
            End If
            Dim Trabajo As New DoWorkEventArgs(argument)
            Dim Falla As Exception = Nothing
            Try
                Me.OnDoWork(Trabajo)
            Catch ex As Exception
                Falla = ex
            End Try
            Me.OnRunWorkerCompleted(New RunWorkerCompletedEventArgs(If(Falla Is Nothing, Trabajo.Result, Nothing), Falla, Trabajo.Cancel))
        End Sub

    End Class

End Namespace
