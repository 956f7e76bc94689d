Namespace Database.Módulos.Sat.Unidad

    ''' <summary>Piezas de las sentencias de satuni y textos de estado de Registro y Colección.</summary>
    Friend Module TextosUnidad
        Friend Const MensajeNulo As String = ""
        ''' <summary>
        ''' UpdateWhere appends this suffix to the key parameter, so the WHERE of an update reads
        ''' the original code.
        ''' </summary>
        Friend Const NombreSufijoOld As String = Database.SufijoOriginal
        Friend Const TextoCódigo As String = "Código"
        Friend Const TextoNombre As String = "Nombre"
        Friend Const NombreCampocódigo As String = "suni_cod"
        Friend Const NombreCampoNombre As String = "suni_nom"
        ''' <summary>
        ''' Each variable is its column name with "@" in front, matching the placeholders in
        ''' InsertValues, DeleteWhere and UpdateWhere.
        ''' </summary>
        Friend Const VariableCódigo As String = "@suni_cod"
        Friend Const VariableNombre As String = "@suni_nom"
        ''' <summary>
        ''' None of these pieces contains the table name, so callers place it between a piece and
        ''' its continuation.
        ''' </summary>
        Friend Const FromSelect As String = "SELECT "
        Friend Const From As String = " FROM "
        Friend Const MensajeBuscandoRegistro As String = "Buscando registro..."
        Friend Const MensajeBuscandoRegistros As String = "Buscando registros..."
        Friend Const MensajeAgregandoRegistro As String = "Agregando registro..."
        Friend Const MensajeActualizandoRegistro As String = "Actualizando registro..."
        Friend Const MensajeActualizandoRegistros As String = "Actualizando registros..."
        Friend Const MensajeEliminandoRegistro As String = "Eliminando registro..."
        Friend Const MensajeEliminandoRegistros As String = "Eliminando registros..."
        Friend Const ErrorBuscandoRegistros As String = "Error al buscar los registros"

        Friend Function InsertInto() As String
            Return "INSERT INTO "
        End Function
        Friend Function InsertValues() As String
            ' The column order here must match the order of the placeholders after VALUES.
            Return " (suni_cod,suni_nom) VALUES (@suni_cod,@suni_nom)"
        End Function
        Friend Function DeleteFrom() As String
            Return "DELETE FROM "
        End Function
        Friend Function DeleteWhere() As String
            Return " WHERE suni_cod=@suni_cod"
        End Function
        Friend Function UpdateSet() As String
            Return "UPDATE "
        End Function
        ''' <summary>Una asignación del SET, terminada en la coma que GetSentenciaUpdate quita de la última.</summary>
        Friend Function UpdateColumnasValores(Columna As String, Variable As String) As String
            ' For example, UpdateColumnasValores(NombreCampoNombre, VariableNombre) gives
            ' "suni_nom=@suni_nom,".
            Return Columna & "=" & Variable & ","
        End Function
        Friend Function UpdateWhere() As String
            ' Comparing against the original-value parameter lets an update change suni_cod and
            ' still find the row by its old code.
            Return " WHERE suni_cod=@suni_cod" & NombreSufijoOld
        End Function
    End Module

End Namespace
