Namespace Formularios.WhatsApp
  Partial Public Class Utilerías
    ' Nombres de estilo que la forma asigna a los campos de la configuración (el proveedor de estilos de 003 guarda el nombre).
    Private ReadOnly _estiloDesactivado As String = "Desactivado"
    Private ReadOnly _estiloCampoRequerido As String = "CampoRequerido"
    Private ReadOnly _estiloBotonPositivo As String = "BotónPositivo"
  End Class
End Namespace
