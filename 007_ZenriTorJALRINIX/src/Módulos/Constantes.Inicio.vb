Namespace Módulos
    Partial Public Module Constantes
        ' Inicio (007): lo que usan la ventana principal y la conexión con el LicenciasManager.
        ''' <summary>Marca de dato sin definir (la misma que revisa la ventana principal en el PAC).</summary>
        Public ReadOnly Property Nada As String
            Get
                Return My.Resources.Cadena_Sin_Definir
            End Get
        End Property
        Public PanelNovedadesEstilo As String = "PanelNovedades"
        Public EstiloSuperTooltip As String = "SuperTooltip"
        Public InformationBarTítuloEstilo As String = "InformationBarTítulo"
        Public InformationBarDescripciónEstilo As String = "InformationBarDescripción"
        ' Búsquedas (007): sufijos de los valores que guarda en el registro de Windows por columna.
        Public ClaveMostrar As String = "Mostrar"
        Public ClaveAncho As String = "Ancho"
        Public MensajeOperaciónCorrecta As String = "Operación realizada correctamente."

        ''' <summary>Variables que las sentencias WHERE de las búsquedas llevan para sustituir al ejecutarse.</summary>
        Public NotInheritable Class Variables
            Public Const nvFechas As String = "@FechaInicial"
            Public Const nvFechae As String = "@FechaFinal"
            Public Const nvFiltro As String = "@Filtro"
        End Class
    End Module
End Namespace
