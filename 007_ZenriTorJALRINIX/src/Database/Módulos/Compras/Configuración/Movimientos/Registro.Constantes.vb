Namespace Database.Módulos.Compras.Configuración.Movimientos
    ''' <summary>Columnas que lee y escribe Registro (también nombres de sus parámetros).</summary>
    Public NotInheritable Class Constantes
        Public Const Código As String = "ccm_cod"
        Public Const Nombre As String = "ccm_nom"
        Public Const Abreviatura As String = "ccm_abr"
        Public Const Tipo As String = "ccm_tip"
        Public Const Reporte As String = "ccm_rep"
        ''' <summary>Siguiente folio del movimiento (folios, unido en GetSentenciaSelect).</summary>
        Public Const Folio As String = "fol_sig"
    End Class
End Namespace
