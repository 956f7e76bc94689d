Namespace Módulos
    Partial Public Module Mensajes
        ' Búsquedas (007): textos y piezas de SQL del formulario de búsquedas.
        Public Const MensajeVacío As String = ""
        Public Const MensajeInstruccionesBúsqueda As String = "Escriba el texto a buscar y presione Enter; seleccione el registro deseado."
        Public Const MensajeTextoBúsquedas As String = "Búsqueda de registros"
        Public Const MensajeComaEspacio As String = ", "
        ''' <summary>
        ''' This joins sort columns as descending: "Nombre" &amp; this &amp; "Código" gives "Nombre
        ''' DESC, Código".
        ''' </summary>
        Public Const MensajeComaEspacioDesc As String = " DESC, "
        ''' <summary>
        ''' Both count words start with a space, so 1 &amp; " registro" reads "1 registro".
        ''' </summary>
        Public Const MensajeSingularRegistro As String = " registro"
        Public Const MensajePlural As String = " registros"
        Public Const MensajeInicialEncontrado As String = " encontrado(s) en "
        Public Const MensajeSeparadorCaracteresDisponibles As String = " / "
        ''' <summary>
        ''' With the next piece this quotes a value: "Código" &amp; " = '" &amp; "A01" &amp; "' AND
        ''' " gives "Código = 'A01' AND ".
        ''' </summary>
        Public Const MensajeEspacioIgualÇomillaSimple As String = " = '"
        Public Const MensajeÇomillaSimpleY As String = "' AND "
        Public Const MensajeCadenaY As String = " AND "
        ''' <summary>
        ''' This opens a group that the closing piece ends, followed by AND.
        ''' </summary>
        Public Const MensajeParéntesisA As String = "("
        Public Const MensajeParéntesisCYEspacio As String = ") AND "
    End Module
End Namespace
