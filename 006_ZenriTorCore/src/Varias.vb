' Waits the given milliseconds while pumping Windows Forms messages, so the interface keeps
' responding.
Imports System.Windows.Forms

Namespace Funciones
    Public Class Varias
        Public Shared Sub Esperar(Tiempo As Double)
            Dim Fin As DateTime = System.DateTime.Now.Add(TimeSpan.FromMilliseconds(Tiempo))

            Do Until System.DateTime.Now >= Fin
                Application.DoEvents()
            Loop
        End Sub
    End Class
End Namespace
