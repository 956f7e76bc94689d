Partial Public Class ImagenCorporativa
  ''' <summary>Nombre del estilo de los paneles de datos (avisos y notificaciones).</summary>
  Public Shared Property TabData As String = "TabData"
End Class
