' Runs numbered tasks on a splash form through start, execute and finish events whose handlers do
' the work, set the progress label or cancel, then closes the form.
Namespace Templates
Public Class SplashScreen

	Public Property TotalTareas As Integer
	Public Property AutoIniciar As Boolean = True
	Public Property ColorProgreso As Color = Color.White
	Public Property Versión As String = "Versión 1.0.0"
	Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		With Me
			.ctrVersiónLabel.ForeColor = _ColorProgreso
			.ctrProgresoLabel.ForeColor = _ColorProgreso
			.ctrVersiónLabel.Text = Versión
			' Showing and refreshing here makes the splash visible before Shown runs the tasks.
			.Show()
			.Refresh()
		End With
	End Sub
	Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		' With AutoIniciar off or no tasks, the form closes at once.
		If AutoIniciar AndAlso TotalTareas > 0 Then
			' Both label events share this text and it is never reset, so earlier text is
			' reapplied until a handler changes it.
			Dim EtiquetaProgreso As String = ""
			Dim Cancelar As Boolean = False
			For i As Integer = 1 To TotalTareas
				RaiseEvent TareaIniciada(i, EtiquetaProgreso)
				If EtiquetaProgreso <> "" Then
					ctrProgresoLabel.Text = EtiquetaProgreso
					ctrProgresoLabel.Refresh()
				End If
				RaiseEvent EjecutaTarea(i, Cancelar)
				' Cancelling on task 2 of 3 closes right after its execute event, skipping its
				' finish event and task 3.
				If Cancelar Then
					Me.Close() : Exit Sub
				End If
				RaiseEvent TareaFinalizada(i, EtiquetaProgreso)
				If EtiquetaProgreso <> "" Then
					ctrProgresoLabel.Text = EtiquetaProgreso
					ctrProgresoLabel.Refresh()
				End If
			Next
		End If
		Me.Close()
	End Sub

	Public Event TareaIniciada(ByVal Tarea As Integer, ByRef EtiquetaProgreso As String)
	Public Event EjecutaTarea(ByVal Tarea As Integer, ByRef Cancelar As Boolean)
	Public Event TareaFinalizada(ByVal Tarea As Integer, ByRef EtiquetaProgreso As String)
End Class
End Namespace
