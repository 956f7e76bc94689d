Namespace Database.Módulos.Generales.TiposDeCambio

    Partial Public Class Registro
        ' Columnas de gentc y sus parámetros (el nombre de la columna con "@"); los del registro
        ' original llevan además Database.SufijoOriginal. Listo es a la vez el estado final y la
        ' sentencia vacía con que GetSentenciaUpdate dice que nada cambió: "".
        Private Const CampoCódigoCorto As String = "gtc_cod"
        Private Const CampoNombre As String = "gtc_nom"
        Private Const CampoTipoDeCambio As String = "gtc_tc"
        Private Const ParámetroCódigoCorto As String = "@gtc_cod"
        Private Const ParámetroCódigo As String = "@gtc_cod"
        Private Const ParámetroCódigoOriginal As String = "@gtc_cod" & Database.SufijoOriginal
        Private Const ParámetroNombre As String = "@gtc_nom"
        Private Const ParámetroTipoDeCambio As String = "@gtc_tc"
        Private Const LlenandoRegistro As String = "Llenando registro..."
        Private Const ActualizandoRegistro As String = "Actualizando registro..."
        Private Const ParámetrosOriginales As String = Database.SufijoOriginal
        Private Const ErrorAlLlenarRegistros As String = "Error al llenar los registros"
        Private Const Listo As String = ""
    End Class

    Partial Public Class Colección
        Private Const ListaCampos As String = Estructura.ListaCampos
        Private Const ParámetrosOriginales As String = Database.SufijoOriginal
        Private Const LlenandoRegistros As String = "Llenando registros..."
        Private Const ActualizandoRegistros As String = "Actualizando registros..."
        Private Const ErrorAlLlenarRegistros As String = "Error al llenar los registros"
        Private Const Listo As String = ""
    End Class

End Namespace
