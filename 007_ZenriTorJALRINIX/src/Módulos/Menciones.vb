Namespace Módulos
    ''' <summary>Textos de estado que las clases de datos anuncian como Módulos.Menciones.X.</summary>
    Public Module Menciones
        Public Const Vacía As String = ""
        ''' <summary>
        ''' Texts ending in three dots announce a step still running; the error text below has none.
        ''' </summary>
        Public Const CargandoLista As String = "Cargando la lista..."
        Public Const LeerRegistroDeBase As String = "Leyendo el registro de la base de datos..."
        Public Const AltaDeRegistroEnBase As String = "Agregando el registro a la base de datos..."
        Public Const ActualizandoRegistroEnBase As String = "Actualizando el registro en la base de datos..."
        Public Const ActualizandoListaEnBase As String = "Actualizando la lista en la base de datos..."
        ''' <summary>
        ''' The singular and plural deletion texts differ by one letter, so choose by whether one
        ''' record or several are removed.
        ''' </summary>
        Public Const BorrandoRegistroDeBase As String = "Borrando el registro de la base de datos..."
        Public Const BorrandoRegistrosDeBase As String = "Borrando los registros de la base de datos..."
        ''' <summary>
        ''' This names a failure rather than a running step.
        ''' </summary>
        Public Const ErrorAlLeerRegistro As String = "Error al leer el registro"
    End Module
End Namespace
