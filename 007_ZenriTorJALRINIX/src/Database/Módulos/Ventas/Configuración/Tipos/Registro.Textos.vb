Namespace Database.Módulos.Ventas.Configuración.Tipos

    ''' <summary>
    ''' Textos con que Registro y Colección arman sus sentencias sobre vencfgtip (Estructura) y
    ''' anuncian su estado. Los parámetros se llaman como las columnas; los del registro original
    ''' llevan además Database.SufijoOriginal.
    ''' </summary>
    Friend Module TextosTipos
        ''' <summary>
        ''' Starting value for Registro's fields and the value GetSentenciaUpdate returns when
        ''' nothing changed; the write methods compare their statement against it to decide whether
        ''' to skip execution.
        ''' </summary>
        Friend Const _Inicializador As String = ""
        Friend Const ColumnaCódigoNombre As String = "vct_cod"
        Friend Const ColumnaNombre As String = "vct_nom"
        ''' <summary>
        ''' AddParámetros appends an optional suffix to these names, so one command can hold both a
        ''' current set and an original set.
        ''' </summary>
        Friend Const ParameterName_CodigoNombre As String = "@vct_cod"
        Friend Const ParameterName_NombreNombre As String = "@vct_nom"
        ''' <summary>
        ''' UpdateRecord passes this suffix for the parameters it builds from RegistroOriginal.
        ''' </summary>
        Friend Const _SufijoOriginal As String = Database.SufijoOriginal
        Friend Const _SentenciaSelect As String = "SELECT "
        Friend Const _SentenciaFrom As String = " FROM vencfgtip"
        ''' <summary>
        ''' Because this is a Const, Estructura.ListaCamposForReports must also be a constant.
        ''' </summary>
        Friend Const _SentenciaSelectForReports As String = "SELECT " & Estructura.ListaCamposForReports & " FROM vencfgtip"
        Friend Const _SentenciaInsert As String = "INSERT INTO vencfgtip (vct_cod,vct_nom) VALUES (@vct_cod,@vct_nom)"
        ''' <summary>
        ''' The row to delete is matched by its code alone.
        ''' </summary>
        Friend Const _SentenciaDelete As String = "DELETE FROM vencfgtip WHERE vct_cod=@vct_cod"
        ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
        Friend Const _SentenciaUpdateSet As String = "UPDATE vencfgtip SET "
        Friend Const _SentenciaUpdateCode As String = "vct_cod=@vct_cod,"
        Friend Const _SentenciaUpdateName As String = "vct_nom=@vct_nom,"
        ''' <summary>
        ''' The WHERE binds the suffixed original code, while the SET pieces bind the unsuffixed
        ''' current values.
        ''' </summary>
        Friend Const _SentenciaUpdateWhere As String = " WHERE vct_cod=@vct_cod" & Database.SufijoOriginal
        ''' <summary>
        ''' These messages go out through EstatusChanged as each operation starts;
        ''' _ErrorConBaseDatos replaces them on failure, and _Inicializador clears them on success.
        ''' </summary>
        Friend Const _ConsultandoBaseDatos As String = "Consultando la base de datos..."
        Friend Const _InsertandoRegistroBaseDatos As String = "Insertando el registro en la base de datos..."
        Friend Const _ActualizandoRegistroBaseDatos As String = "Actualizando el registro en la base de datos..."
        Friend Const _EliminandoRegistroBaseDatos As String = "Eliminando el registro de la base de datos..."
        Friend Const _ErrorConBaseDatos As String = "Error con la base de datos"

        ''' <summary>
        ''' Public members of a class nested in a Friend module stay visible only within the
        ''' assembly.
        ''' </summary>
        Friend NotInheritable Class EstatusOperaciones
            Public Const CargarRegistros As String = "Cargando registros..."
            Public Const CargarRegistro As String = "Cargando el registro..."
            Public Const ActualizarRegistro As String = "Actualizando el registro..."
            Public Const ActualizarRegistros As String = "Actualizando registros..."
            Public Const ErrorOperación As String = "Error en la operación"
        End Class
    End Module

End Namespace
