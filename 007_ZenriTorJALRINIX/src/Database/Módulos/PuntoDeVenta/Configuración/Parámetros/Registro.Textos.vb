Namespace Database.Módulos.PuntoDeVenta.Configuración.Parámetros

    ''' <summary>Columnas de pvtacfgpar y las piezas del SELECT que nombra Registro.</summary>
    Friend Module TextosParámetros
        ''' <summary>FillRecord pide la lista vacía: las columnas vienen de aquí.</summary>
        Friend Const PreCampos As String = "SELECT " & Estructura.ListaCampos
        Friend Const NombreTablaForDB As String = Estructura.TableName
        Friend Const NombreAliasTablaForDB As String = ""
        Friend Const FolInicDiar As String = "pvcp_ini_fol"
        Friend Const ArtFacturación As String = "pvcp_fac_art"
        Friend Const UnoDef As String = "pvcp_uno_def"
        Friend Const PagoTotDefault As String = "pvcp_pag_tot"
        Friend Const CfgTicket As String = "pvcp_cfg_tic"
        Friend Const CfgCorte As String = "pvcp_cfg_cor"
        Friend Const CfgPago As String = "pvcp_cfg_pag"
        Friend Const CfgClavesSeg As String = "pvcp_cfg_seg"
        Friend Const CfgEfectivo As String = "pvcp_cfg_efe"
    End Module

End Namespace
