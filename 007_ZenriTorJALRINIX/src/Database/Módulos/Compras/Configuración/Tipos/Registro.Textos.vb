Namespace Database.Módulos.Compras.Configuración.Tipos

    ''' <summary>Textos de estado de las clases de comcfgtip y el sufijo de los parámetros del registro original.</summary>
    Friend Module TextosTipos
        ''' <summary>Se agrega a los parámetros del registro original, que nombra el WHERE del UPDATE.</summary>
        Friend Const SufijoSQLWHERE As String = "PREV"
        Friend Const ConsultandoBaseDeDatos As String = "Consultando la base de datos..."
        Friend Const ErrorAlConsultarBaseDeDatos As String = "Error al consultar la base de datos"
        Friend Const InsertandoRegistro As String = "Agregando registro..."
        Friend Const GuardandoRegistro As String = "Guardando registro..."
        Friend Const GuardandoRegistros As String = "Guardando registros..."
        Friend Const BorrandoRegistro As String = "Borrando registro..."
        Friend Const BorrandoRegistros As String = "Borrando registros..."
    End Module

    Partial Public Class Registro
        ''' <summary>Nombres de los parámetros de cada campo (los de la columna).</summary>
        Private NotInheritable Class Campos
            Public Const Código As String = "@cct_cod"
            Public Const Nombre As String = "@cct_nom"
        End Class
    End Class

End Namespace
