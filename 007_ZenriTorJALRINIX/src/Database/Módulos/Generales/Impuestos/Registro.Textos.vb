Namespace Database.Módulos.Generales.Impuestos

    Partial Public Class Registro
        ''' <summary>Columnas de genimp; los parámetros se llaman como ellas, precedidos de "@".</summary>
        Private NotInheritable Class Unicos
            Public Const Código As String = "gimp_cod"
            Public Const Factor As String = "gimp_fac"
        End Class

        ''' <summary>Piezas con que Registro arma sus sentencias sobre genimp.</summary>
        Private NotInheritable Class Mapper
            Public Const SelectStart As String = "SELECT "
            Public Const SelectEnd As String = " FROM genimp"
            Public Const UpdateStart As String = "UPDATE genimp SET "
            ' UpdateEnd sigue a la última coma, que GetSentenciaUpdate ya quitó.
            Public Const UpdateEnd As String = " WHERE gimp_cod=@gimp_cod" & Database.SufijoOriginal
            Public NotInheritable Class Identifiers
                Public Const Empty As String = ""
                Public Const Equal As String = "="
                Public Const Comma As String = ","
            End Class
        End Class
    End Class

    Partial Public Class Colección
        Private Const VerificandoExiste As String = "Verificando si existe..."
        Private Const ErrorAlBuscarRegistro As String = "Error al buscar el registro"
        Private Const ActualizandoTodosLosRegistros As String = "Actualizando todos los registros..."
        Private Const ErrorAlActualizarRegistro As String = "Error al actualizar el registro"
    End Class

End Namespace
