Namespace Database.Módulos.Compras.Configuración.Parámetros
    ''' <summary>Columnas de comcfgpar (también nombres de sus parámetros) y piezas del UPDATE.</summary>
    Public NotInheritable Class Constantes
        Public Const ModificarCosto As String = "ccp_mod_cos"
        Public Const SolicitarDocumentos As String = "ccp_sol_doc"
        ''' <summary>Cada pieza termina en coma; GetSentenciaUpdate quita la última.</summary>
        Public Const SentenciaUpdateModificarCosto As String = "ccp_mod_cos=@ccp_mod_cos,"
        Public Const SentenciaUpdateSolicitarDocumentos As String = "ccp_sol_doc=@ccp_sol_doc,"
    End Class
End Namespace
