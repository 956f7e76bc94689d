Namespace Database.Módulos.Comunes.Dashboards

    ' Dashboards (007): columnas, parámetros, piezas de SQL y textos de estado de la tabla dashboards
    ' que Registro.vb y Colección.vb nombran.
    Partial Public Class Registro
        Public Const CampoCodigo As String = "das_cod"
        Public Const CampoModulo As String = "das_mod"
        Public Const CampoTipo As String = "das_tip"
        Public Const CampoNombre As String = "das_nom"
        Public Const CampoDescripción As String = "das_des"
        Public Const CampoReporte As String = "das_rep"
        Public Const CampoSQLPersonalizado As String = "das_sql_per"

        Public Const ParámetroCodigo As String = "@das_cod"
        Public Const ParámetroModulo As String = "@das_mod"
        Public Const ParámetroTipo As String = "@das_tip"
        Public Const ParámetroNombre As String = "@das_nom"
        Public Const ParámetroDescripción As String = "@das_des"
        Public Const ParámetroReporte As String = "@das_rep"
        Public Const ParámetroSQLPersonalizado As String = "@das_sql_per"
        Public Const SufijoParámetrosOriginales As String = Comunes.Sufijos.Original

        Public Const ListaCamposMínimo As String = ListaCamposSmall
        Public Const ListaCamposForFindRecordMínimo As String = ListaCamposForFindRecordSmall
        Public Const ListaCamposForReportsMínimo As String = ListaCamposForReportsSmall
        ' Lo que ListaCamposWithAlias antepone a cada columna.
        Public Const PrefijoAlias As String = "[Alias]."

        Public Const SentenciaSelect As String = "SELECT "
        Public Const SentenciaFrom As String = " FROM dashboards"
        Public Const SentenciaInsert As String = "INSERT INTO dashboards ("
        Public Const SentenciaInsertValues As String = ") VALUES ("
        Public Const SentenciaDelete As String = "DELETE FROM dashboards WHERE das_cod="
        Public Const SentenciaUpdate As String = "UPDATE dashboards SET "
        Public Const SetCodigo As String = "das_cod=@das_cod"
        Public Const SetModulo As String = "das_mod=@das_mod"
        Public Const SetTipo As String = "das_tip=@das_tip"
        Public Const SetNombre As String = "das_nom=@das_nom"
        Public Const SetDescripción As String = "das_des=@das_des"
        Public Const SetReporte As String = "das_rep=@das_rep"
        Public Const SetSQLPersonalizado As String = "das_sql_per=@das_sql_per"
        Public Const WhereCodigo As String = " WHERE das_cod=@das_cod"

        Public Const EstatusLeyendoRecord As String = "Leyendo registro..."
        Public Const EstatusInsertandoRecord As String = "Insertando registro..."
        Public Const EstatusUpdandoRecord As String = "Actualizando registro..."
        Public Const EstatusEliminandoRecord As String = "Eliminando registro..."
        Public Const EstatusCatchError As String = "Ocurrió un error inesperado"

        ''' <summary>
        ''' Parámetros de ListaCampos para el INSERT. GetSentenciaInsert cierra con ")" y AddRecord lee el
        ''' código nuevo con ExecuteScalar, así que termina con el SELECT del código (el dado, o el
        ''' autonumérico cuando es 0) y deja abierto el IF que ese ")" cierra.
        ''' </summary>
        Public Shared Function ValoresInsert() As String
            Return "@" & ListaCampos.Replace(",", ",@") & "); SELECT IF(@das_cod=0,LAST_INSERT_ID(),@das_cod"
        End Function
    End Class

    ' Textos de estado que Colección nombra como Constantes.Estatus.X.
    Public NotInheritable Class Constantes
        Public NotInheritable Class Estatus
            Public Const Cargando As String = "Cargando registros..."
            Public Const Errores As String = "Ocurrió un error inesperado"
            Public Const Listo As String = "Listo"
        End Class
    End Class

End Namespace
