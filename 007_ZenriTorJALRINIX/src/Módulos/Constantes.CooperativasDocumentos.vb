Namespace Módulos
    ' Formularios/Cooperativas/Documentos.
    Partial Public Module Constantes
        ''' <summary>Valor sin establecer (clasificación, configuración de impresión, impresora, folio, UUID): vacío.</summary>
        Public Const cMotField As String = ""
        ''' <summary>Formato de cantidades y precios con cuatro decimales.</summary>
        Public Const cValuePrecision4 As String = "#,##0.0000"
        ''' <summary>Parte de la ruta del registro entre RegistroWindows.Path y el directorio de la empresa (ninguna).</summary>
        Public Const cApplication As String = ""
        Public Const MensajePreguntarGuardarCambios As String = "¿ Desea salir sin guardar los cambios ?"
        Public Const MensajeNoExisteNingúnElemento As String = "No existe ningún elemento"
    End Module
End Namespace
