Namespace Database.Módulos.Sat.Banco

    ''' <summary>Piezas de las sentencias de satban (Tablas.SAT_Banco) y textos de estado.</summary>
    Friend Module TextosBanco
        ''' <summary>
        ''' Callers compare built statements against this to skip unchanged records, and raise it as
        ''' the status once an operation succeeds.
        ''' </summary>
        Friend Const CadenaVacía As String = ""
        Friend Const Select_ As String = "SELECT "
        Friend Const From As String = " FROM "
        Friend Const Insert_Into As String = "INSERT INTO "
        Friend Const Columnas_Abre As String = " ("
        Friend Const Columnas_Cierra As String = ")"
        Friend Const Values As String = " VALUES "
        Friend Const Parámetros_Abre As String = "("
        Friend Const Parámetros_Cierra As String = ")"
        ''' <summary>
        ''' GetSentenciaUpdate removes exactly one trailing character after the last assignment, so
        ''' this must stay a single character.
        ''' </summary>
        Friend Const Separador As String = ","
        Friend Const Delete_From As String = "DELETE FROM "
        Friend Const Where As String = " WHERE "
        Friend Const Igual_A As String = "="
        ''' <summary>
        ''' Caps each update and delete at one row, even if several rows share a code.
        ''' </summary>
        Friend Const Limit1 As String = " LIMIT 1"
        Friend Const Update As String = "UPDATE "
        Friend Const Set_ As String = " SET "
        ''' <summary>
        ''' AddParámetros appends a suffix to these names, so one command can carry current and
        ''' original values side by side.
        ''' </summary>
        Friend Const p_Código As String = "@sban_cod"
        Friend Const p_Nombre As String = "@sban_nom"
        Friend Const CódigoForFindRecord As String = "Código"
        Friend Const NombreForFindRecord As String = "Nombre"

        Friend NotInheritable Class ParamSufijo
            ''' <summary>
            ''' Updates key their WHERE on p_Código plus this suffix, which matches the
            ''' original-value parameters.
            ''' </summary>
            Public Const Original As String = Database.SufijoOriginal
        End Class
    End Module

    Partial Public Class Registro
        ''' <summary>Columnas de satban.</summary>
        Private NotInheritable Class Campos
            ''' <summary>
            ''' FillRecordFromDataReader reads columns by these names, so the select list must
            ''' return them.
            ''' </summary>
            Public Const Código As String = "sban_cod"
            Public Const Nombre As String = "sban_nom"
        End Class
    End Class

End Namespace
