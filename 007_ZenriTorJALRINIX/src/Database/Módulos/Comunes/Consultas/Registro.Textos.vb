Namespace Database.Módulos.Comunes.Consultas

    ' Reportes y Consultas (007): piezas de SQL, columnas, parámetros y textos de estado de la tabla consultas
    ' que Estructura.vb (Registro) y Colección.vb nombran.
    Partial Public Class Registro
        ''' <summary>
        ''' Several methods return this constant to mean there is nothing to write, and callers
        ''' compare against it before they open a transaction for the statement.
        ''' </summary>
        Public Const Nulo As String = ""
        Public Const UNO As Integer = 1
        ''' <summary>
        ''' AddParámetros appends this suffix to the names of the original values, and
        ''' SentWhereCódigo uses the same constant, so the two always agree.
        ''' </summary>
        Public Const NúmeroOriginal As String = "_Original"

        Public Const CapCódigo As String = "Código"
        Public Const CapMódulo As String = "Módulo"
        Public Const CapTipo As String = "Tipo"
        Public Const CapNombre As String = "Nombre"
        Public Const CapDescripción As String = "Descripción"
        Public Const CapUsarPaginación As String = "Usar paginación"
        ''' <summary>
        ''' Given to the right-aligned numeric search columns. FormatoNulo goes to the text columns.
        ''' </summary>
        Public Const FormatoNumérico As String = "Número"
        Public Const FormatoNulo As String = ""

        ''' <summary>
        ''' FillRecordFromDataReader reads columns by these names, so it needs the unlabelled lists.
        ''' An AS label such as Código would hide con_cod.
        ''' </summary>
        Public Const ColCódigo As String = "con_cod"
        Public Const ColMódulo As String = "con_mod"
        Public Const ColTipo As String = "con_tip"
        Public Const ColNombre As String = "con_nom"
        Public Const ColDescripción As String = "con_des"
        Public Const ColUsarPaginación As String = "con_use_pag"
        Public Const ColConsulta As String = "con_con"

        Public Const ParCódigo As String = "@con_cod"
        Public Const ParMódulo As String = "@con_mod"
        Public Const ParTipo As String = "@con_tip"
        Public Const ParNombre As String = "@con_nom"
        Public Const ParDescripción As String = "@con_des"
        Public Const ParUsarPaginación As String = "@con_use_pag"
        Public Const ParConsulta As String = "@con_con"

        Public Const SentSelect As String = "SELECT "
        Public Const SentFrom As String = " FROM consultas;"
        Public Const SentInsert As String = "INSERT INTO consultas ("
        ''' <summary>
        ''' The trailing SELECT LAST_INSERT_ID() supplies the value that ExecuteScalar in AddRecord
        ''' assigns to Código.
        ''' </summary>
        Public Const SentValues As String = ") VALUES (@con_cod,@con_mod,@con_tip,@con_nom,@con_des,@con_use_pag,@con_con); SELECT LAST_INSERT_ID();"
        Public Const SentDelete As String = "DELETE FROM consultas WHERE con_cod=@con_cod;"
        Public Const SentUpdate As String = "UPDATE consultas SET "
        ''' <summary>
        ''' The trailing comma is the one-character separator that GetSentenciaUpdate trims after
        ''' the last fragment it appends.
        ''' </summary>
        Public Const SentParCódigo As String = "con_cod=@con_cod,"
        Public Const SentParMódulo As String = "con_mod=@con_mod,"
        Public Const SentParTipo As String = "con_tip=@con_tip,"
        Public Const SentParNombre As String = "con_nom=@con_nom,"
        Public Const SentParDescripción As String = "con_des=@con_des,"
        Public Const SentParUsarPaginación As String = "con_use_pag=@con_use_pag,"
        Public Const SentWhereCódigo As String = " WHERE con_cod=@con_cod" & NúmeroOriginal & ";"
        Public Const SentUpdateConsulta As String = "UPDATE consultas SET con_con=@con_con WHERE con_cod=@con_cod;"

        Public Const esLeyendo As String = "Leyendo..."
        Public Const esAgregando As String = "Agregando..."
        Public Const esActualizando As String = "Actualizando..."
        Public Const esBorrando As String = "Borrando..."
        Public Const ErrorLeyendo As String = "Ocurrió un error inesperado"
    End Class

    Partial Public Class Colección
        ''' <summary>
        ''' Same text as Registro.ErrorLeyendo, so both classes report failures with one message.
        ''' </summary>
        Public Const EstatusConsultandoRegistros As String = "Consultando registros..."
        Public Const EstatusError As String = "Ocurrió un error inesperado"
        ' Lista de columnas que FillRecords pide a GetSentenciaSelect.
        Public Const ConsultaPorEstatusPareceNoPresupuestados As String = Estructura.ListaCampos
    End Class

End Namespace
