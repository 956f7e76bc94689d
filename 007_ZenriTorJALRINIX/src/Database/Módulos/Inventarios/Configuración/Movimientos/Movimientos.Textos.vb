Namespace Database.Módulos.Inventarios.Configuración.Movimientos

    ''' <summary>
    ''' Textos, columnas, parámetros y piezas SQL que leen los tipos de movimiento de inventario
    ''' (invcfgmov y su folio en folios), con los nombres de sql/01-esquema.sql.
    ''' </summary>
    Friend NotInheritable Class Cadenas
        Public Const Vacío As String = ""
        Public Const Recuperando As String = "Recuperando información..."
        Public Const RecuperandoRegistro As String = "Recuperando registro..."
        Public Const ErrorAlRecuperar As String = "Error al recuperar la información"
        Public Const Actualizando As String = "Actualizando información..."
        ' Sufijo de los parámetros con los valores originales.
        Public Const Original As String = "Original"
        Public Const SiguienteOriginal As String = ""
        Public Const FolioInicial As String = "1"
        Public Const ParamCódigo As String = "@Código"
        Public Const ParamNombre As String = "@Nombre"
        Public Const ParamAbreviatura As String = "@Abreviatura"
        Public Const ParamTipo As String = "@Tipo"
        Public Const ParamReporte As String = "@Reporte"
        ' SELECT: los tipos con el siguiente folio de la sucursal y el módulo que se concatenan entre las piezas.
        Public Const SelectOf As String = "SELECT "
        Public Const CamposFrom As String = ",IFNULL(fol_sig,'" & FolioInicial & "') AS fol_sig FROM invcfgmov LEFT JOIN folios ON fol_mov=icm_cod AND fol_suc='"
        Public Const TablaMovimiento As String = "' AND fol_mod='"
        Public Const PuntoYComa As String = "';"
        ' UPDATE por columna cambiada; la última coma se quita al armarla.
        Public Const UpdateInvcfgmov As String = "UPDATE invcfgmov SET "
        Public Const igmCod As String = "icm_cod=@Código,"
        Public Const igmNom As String = "icm_nom=@Nombre,"
        Public Const igmAbr As String = "icm_abr=@Abreviatura,"
        Public Const igmTip As String = "icm_tip=@Tipo,"
        Public Const igmRep As String = "icm_rep=@Reporte,"
        Public Const CondicionUpdate As String = " WHERE icm_cod=@CódigoOriginal"
        Public Const icmCod As String = "icm_cod"
        Public Const icmNom As String = "icm_nom"
        Public Const icmAbr As String = "icm_abr"
        Public Const icmTip As String = "icm_tip"
        Public Const icmRep As String = "icm_rep"
        Public Const pmfFol As String = "fol_sig"
    End Class

End Namespace
