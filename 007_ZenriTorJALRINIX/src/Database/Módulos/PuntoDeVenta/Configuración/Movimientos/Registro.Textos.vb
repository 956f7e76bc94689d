Namespace Database.Módulos.PuntoDeVenta.Configuración.Movimientos

    ''' <summary>Columnas de pvtacfgmov, piezas de SQL y textos de estado que nombran Registro y Colección.</summary>
    Friend Module TextosMovimientos
        Friend Const pvcm_adi_art As String = "pvcm_adi_art"
        Friend Const pvcm_adi_imp As String = "pvcm_adi_imp"
        Friend Const pvcm_cod As String = "pvcm_cod"
        Friend Const pvcm_nom As String = "pvcm_nom"
        Friend Const pvcm_sol_cli As String = "pvcm_sol_cli"
        Friend Const pvcm_sol_nom As String = "pvcm_sol_nom"
        ''' <summary>Parámetros especiales del tipo de movimiento (columna agregada por sql/13-puntodeventa.sql).</summary>
        Friend Const pvcm_ale_par As String = "pvcm_ale_par"
        ''' <summary>La llave de la tabla: el WHERE del UPDATE la compara con su parámetro de valor original.</summary>
        Friend Const pvcm_id As String = "pvcm_cod"
        Friend Const Coma As String = ","
        Friend Const Coma_separadora As String = ","
        Friend Const asignacion As String = "="
        Friend Const Select_ As String = "SELECT "
        Friend Const From_ As String = " FROM "
        Friend Const Update_ As String = "UPDATE " & Estructura.TableName & " SET"
        Friend Const Where_ As String = " WHERE "
        Friend Const Actualizando_información As String = "Consultando la base de datos..."
        Friend Const Recuperando_información As String = "Error al consultar la base de datos"
        ''' <summary>Catálogo de los parámetros especiales de los tipos de movimiento (la clave de su menú).</summary>
        Friend Const TablasPuntoDeVentaConfiguracionMovimientosParámetros As String = "PVTACFGMOV"

        Friend NotInheritable Class SentenciasSistema
            Public Const FillRecords As String = "Consultando la base de datos..."
            Public Const UpdateRecords As String = "Guardando registros..."
            Public Const HanOcurridoErrores As String = "Han ocurrido errores"
            Public Const CamposFillRecords As String = Estructura.ListaCampos & Coma & pvcm_ale_par
        End Class
    End Module

End Namespace
