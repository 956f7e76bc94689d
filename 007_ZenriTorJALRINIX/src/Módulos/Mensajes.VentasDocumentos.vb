Imports ZenriTor.Core.Forms
Imports MySql.Data.MySqlClient

Namespace Módulos
    ' Ventas Documentos (007): avisos que Formularios/Ventas/Documentos.Resultados da con otros nombres de argumentos.
    Partial Public Module Mensajes
        ''' <summary>Lo que se hacía cuando se dio el aviso (ayuda del aviso sin movimientos autorizados).</summary>
        Public Enum AccionAnterior
            Busqueda
        End Enum

        ''' <summary>El aviso de error (el de MySQL cuando lo es) con los nombres de argumentos del formulario de documentos.</summary>
        Public Function ShowErrorMessage(ByVal Exception As Exception, ParentForm As IWin32Window, Encabezado As String, MostrarReporteExcepcion As Boolean,
                                         botones As MessageBoxButtons, botonDefault As MessageBoxDefaultButton, MostrarCasillaReintentar As Boolean,
                                         Encriptar As Boolean) As Mensaje.MensajeResultStruct
            If TypeOf Exception Is MySqlException Then
                Return ShowErrorMessage(CType(Exception, MySqlException), ParentForm, Encabezado, MostrarReporteExcepcion, botones, botonDefault, MostrarCasillaReintentar)
            End If
            Return ShowErrorMessage(Exception, ParentForm, Encabezado, MostrarReporteExcepcion, botones, botonDefault, MostrarCasillaReintentar)
        End Function
    End Module
End Namespace
