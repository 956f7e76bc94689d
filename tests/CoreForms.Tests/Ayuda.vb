Imports System.Reflection

''' <summary>Reads the designer's Friend controls of a form or control.</summary>
Friend Module Ayuda
    Public Function Control(Of T)(Dueño As Object, Nombre As String) As T
        Dim p = Dueño.GetType().GetProperty(Nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If p IsNot Nothing Then Return CType(p.GetValue(Dueño), T)
        Return CType(Dueño.GetType().GetField(Nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Dueño), T)
    End Function

    ''' <summary>
    ''' Opens the display of WinForms (through Screen) before a control starts GDI+: libgdiplus opens and closes an X
    ''' connection of its own as it starts, and under load Xvfb may reset the one opened right after it, so that
    ''' WinForms finds no display. Each test class calls it first, whichever runs first.
    ''' </summary>
    Public Sub AbrePantalla()
        Dim Tamaño = SystemInformation.PrimaryMonitorSize
    End Sub

    Public Sub Eventos()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub
End Module
