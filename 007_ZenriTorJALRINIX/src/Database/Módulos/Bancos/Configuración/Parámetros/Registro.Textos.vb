Namespace Database.Módulos.Bancos.Configuración.Parámetros
    ''' <summary>Columnas de bancfgpar y títulos que Registro nombra desde su espacio de nombres.</summary>
    Public Module Columnas
        Public Const TableName As String = "bancfgpar"
        Public Const ColValidarSaldo As String = "bcp_val_sal"
        ''' <summary>Marca de registro vigente (las filas eliminadas la tienen en 0).</summary>
        Public Const ColActivo As String = "bcp_act"
        Public Const ValidarSaldoCaption As String = "Validar saldo"
    End Module
End Namespace
