Namespace Funciones
''' <summary>
''' Componentes para la aplicación en una IDE de desarrollo (VS, Unity, Xamarin)
''' </summary>
Public Class IDE
    ''' <summary>
        ''' Retorna si la aplicación se está ejecutando en la IDE de desarrollo
        ''' </summary>
        ''' <returns>Boolean</returns>
        Public Shared Function EjecutadoEnIDE() As Boolean
            ' True when any debugger is attached, even one attached later outside an IDE.
            Return (Diagnostics.Debugger.IsAttached())
        End Function
End Class

End Namespace
