Namespace Módulos
    ' SAT (Unidades)
    Partial Public Module Constantes
        ''' <summary>Texto vacío: limpia los campos y marca un nombre sin capturar.</summary>
        Public Const ValorVacío As String = ""
        ''' <summary>Columnas de satuni con que Unidades arma su WHERE ("LIKE", "=") y su orden.</summary>
        Public Const CampoCódigo As String = "suni_cod "
        Public Const CampoNombre As String = "suni_nom "
    End Module
End Namespace
