Namespace Database.Módulos.Restaurantes.Configuración.Parámetros

    ' Restaurantes: piezas de SQL y textos de estado que Registro nombra (columnas de rescfgpar, Estructura.ListaCampos).
    Partial Public Class Registro
        Private Const sNada As String = ""
        Private Const sSelect As String = "SELECT "
        ''' <summary>
        ''' Both start from TableName and end with a space, so a field list or SET assignments can
        ''' follow directly.
        ''' </summary>
        Private Const sFrom As String = " FROM " & TableName
        Private Const sUpdate As String = "UPDATE " & TableName & " SET "
        Private Const sSeparador As String = ","
        Private Const sSufijoRO As String = "Original"
        Private Const sCampoConfiguraciónPreparación_rcp As String = "rcp_cfg_pre"
        Private Const sCampoTipoVentaServidor_rcp As String = "rcp_cfg_srv_tip"
        Private Const sParConfiguraciónPreparación As String = "@rcp_cfg_pre"
        Private Const sParTipoVentaServidor As String = "@rcp_cfg_srv_tip"
        Private Const sIgualArobaseConfiguraciónPreparación_PF As String = "=" & sParConfiguraciónPreparación
        Private Const sIgualArobaseTipoVentaServidor_PF As String = "=" & sParTipoVentaServidor
        Private Const sEstatusSelect As String = "Obteniendo datos..."
        Private Const sEstatusUpdate As String = "Actualizando registro..."
        Private Const sEstatusÉxito As String = ""
        ''' <summary>
        ''' Shared ReadOnly rather than Const, so the text is taken from
        ''' ZenriTor.Core.Constantes.Errores.ErrorDatos when the class is first initialized.
        ''' </summary>
        Private Shared ReadOnly sError As String = ZenriTor.Core.Constantes.Errores.ErrorDatos
    End Class

End Namespace
