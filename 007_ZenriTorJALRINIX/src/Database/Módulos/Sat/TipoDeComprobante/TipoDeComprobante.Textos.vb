Namespace Database.Módulos.Sat.TipoDeComprobante

    ''' <summary>
    ''' Textos de estado, columnas, parámetros y listas de sattipcom. Listo ("") es a la vez el fin
    ''' sin error de cada operación y la sentencia vacía de GetSentenciaUpdate (sin cambios).
    ''' </summary>
    Friend NotInheritable Class Comunes
        Public Const Listo As String = ""
        ''' <summary>
        ''' The status texts are taken from the shared Database.Estatus constants, so a text changed
        ''' there changes here too.
        ''' </summary>
        Public Const Consultando As String = Database.Estatus.Consulta
        Public Const ConsultandoRegistro As String = Database.Estatus.LeyendoRegistro
        Public Const Agregando As String = Database.Estatus.Agregando
        ''' <summary>
        ''' Actualizando and Eliminando take the collection-wide texts (UpdateAll, DeleteAll), while
        ''' the ...Registro variants take the single-record texts.
        ''' </summary>
        Public Const Actualizando As String = Database.Estatus.UpdateAll
        Public Const ActualizandoRegistro As String = Database.Estatus.GuardandoRegistro
        Public Const Eliminando As String = Database.Estatus.DeleteAll
        Public Const EliminandoRegistro As String = Database.Estatus.Delete
        Public Const ErrorAlConsultar As String = Database.Estatus.Error
        ''' <summary>
        ''' Both field lists come from Estructura, so a column added there reaches these lists
        ''' without editing this class.
        ''' </summary>
        Public Const ListaCampos As String = Estructura.ListaCampos
        Public Const ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord
        Public Const Código As String = "Código"
        Public Const Nombre As String = "Nombre"
        ''' <summary>
        ''' These point into TextosTipoDeComprobante, and its ConstruyeWhereUpdate points back at
        ''' ParametroOriginal; the constants depend on each other only one way per name, so they
        ''' still compile.
        ''' </summary>
        Public Const StcoCod As String = TextosTipoDeComprobante.StcoCod
        Public Const StcoNom As String = TextosTipoDeComprobante.StcoNom
        ''' <summary>
        ''' Each parameter is its column name with "@" in front and must match the placeholders in
        ''' ConstruyeInsert, ConstruyeDelete and the update pieces.
        ''' </summary>
        Public Const ParámetroStcoCod As String = "@stco_cod"
        Public Const ParámetroStcoNom As String = "@stco_nom"
        Public Const ParametroOriginal As String = Database.SufijoOriginal
    End Class

    ''' <summary>Piezas de las sentencias de sattipcom.</summary>
    Friend Module TextosTipoDeComprobante
        Friend Const StcoCod As String = "stco_cod"
        Friend Const StcoNom As String = "stco_nom"
        ''' <summary>
        ''' ConstruyeSelect and ConstruyeFrom carry no column list, unlike
        ''' ConstruyeSelectForReports, which already embeds Estructura.ListaCamposForReports.
        ''' </summary>
        Friend Const ConstruyeSelect As String = "SELECT "
        Friend Const ConstruyeFrom As String = " FROM sattipcom"
        Friend Const ConstruyeSelectForReports As String = "SELECT " & Estructura.ListaCamposForReports & " FROM sattipcom"
        Friend Const ConstruyeInsert As String = "INSERT INTO sattipcom (stco_cod,stco_nom) VALUES (@stco_cod,@stco_nom)"
        Friend Const ConstruyeDelete As String = "DELETE FROM sattipcom WHERE stco_cod=@stco_cod"
        Friend Const ConstruyeUpdate As String = "UPDATE sattipcom SET "
        ''' <summary>Cada asignación termina en la coma que GetSentenciaUpdate quita de la última.</summary>
        Friend Const ConstruyeUpdateStcoCod As String = "stco_cod=@stco_cod,"
        Friend Const ConstruyeUpdateStcoNom As String = "stco_nom=@stco_nom,"
        Friend Const ConstruyeWhereUpdate As String = " WHERE stco_cod=@stco_cod" & Comunes.ParametroOriginal
    End Module

End Namespace
