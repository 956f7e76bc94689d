''' <summary>
''' Herramientas/Interfaz (007): the style and attribute names its window reads with GetEstiloValue (the step colours of its
''' "Inicio" pattern); values are their own names, as the style file keys them.
''' </summary>
Partial Public Class ImagenCorporativa
  Public NotInheritable Class Patrones
    Public Const Inicio As String = "Inicio"
  End Class
  Public NotInheritable Class Apariencias
    Public Const InicioColorCambiarFondo As String = "ColorCambiarFondo"
    Public Const InicioColorBorde As String = "ColorBorde"
    Public Const InicioColorFuente As String = "ColorFuente"
  End Class
End Class
