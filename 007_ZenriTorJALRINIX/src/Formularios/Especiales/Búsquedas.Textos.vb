Namespace Formularios.Especiales
    Partial Public Class Búsquedas

        ''' <summary>Mensajes de la barra de estado de la búsqueda.</summary>
        Private NotInheritable Class Idioma
            Public NotInheritable Class Mensajes
                Public Const MensajeSinExistencias As String = "No se encontraron registros."
                Public Const MensajeInicialSatisfactoria As String = "Búsqueda terminada: "
                Public Const MensajeInicialTiempo As String = " segundos."
                Public Const MensajeOperaciónFallida As String = "La operación no se pudo realizar."
                Public Const MensajeOperaciónCancelada As String = "Operación cancelada."
                Public Const MensajeCambiarVisibilidadColumna As String = "CambiarVisibilidadColumna"
            End Class
        End Class

        ''' <summary>Columna del identificador de los artículos que usa el punto de venta.</summary>
        Private NotInheritable Class PuntoDeVentas
            Public NotInheritable Class Mensajes
                Public Const MensajeIdentificador As String = "Identificador"
            End Class
        End Class

        ''' <summary>Formatos de fecha (MySQL) y prefijo de los formatos de presentación de columnas.</summary>
        Private NotInheritable Class ConstantesFormatos
            Public Const FormatoDeFecha As String = "yyyy-MM-dd"
            Public Const FormatoNomenclatura As String = "{0:"
        End Class

    End Class
End Namespace
