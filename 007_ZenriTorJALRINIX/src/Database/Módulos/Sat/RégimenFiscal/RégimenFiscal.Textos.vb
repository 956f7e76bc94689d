Namespace Database.Módulos.Sat.RégimenFiscal
    ''' <summary>
    ''' SQL pieces, parameter prefix, column captions and status texts that Colección and Registro of
    ''' the tax regimes (satregfis) build their statements and messages from.
    ''' </summary>
    Public Module TextosRégimenFiscal
        Public Const [SELECT] As String = "SELECT "
        Public Const FROM As String = " FROM "
        Public Const INSERT_INTO As String = "INSERT INTO "
        Public Const VALUES As String = " VALUES "
        Public Const UPDATE As String = "UPDATE "
        Public Const [SET] As String = " SET "
        Public Const DELETE As String = "DELETE"
        Public Const CONDICION_WHERE As String = " WHERE "
        Public Const IGUAL As String = "="
        Public Const PARÁMETRO As String = "@"
        Public Const TABLE_ALIAS As String = "srfi"
        Public Const STATUS_COLUMNA_CODIGO As String = "Código"
        Public Const STATUS_COLUMNA_NOMBRE As String = "Nombre"
        Public Const MENSAJE_ESTATUS_EXTRAYENDO_DATOS As String = "Extrayendo datos..."
        Public Const MENSAJE_ESTATUS_INSERTANDO_DATOS As String = "Insertando datos..."
        Public Const MENSAJE_ESTATUS_ACTUALIZANDO_DATOS As String = "Actualizando datos..."
        Public Const MENSAJE_ESTATUS_BORRANDO_DATOS As String = "Borrando datos..."
        Public Const MENSAJE_ESTATUS_ERROR As String = "Error"
    End Module
End Namespace
