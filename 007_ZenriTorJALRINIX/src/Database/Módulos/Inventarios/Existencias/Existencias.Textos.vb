Namespace Database.Módulos.Inventarios.Existencias

    ''' <summary>Columnas, parámetros, sentencias, títulos y textos de estado de invexi (Estructura).</summary>
    Friend Module TextosExistencias
        ''' <summary>
        ''' Ki constants are invexi column names and Kpi constants the matching parameter names; the
        ''' literal INSERT, DELETE and UPDATE texts below repeat these names, so renaming one means
        ''' editing those statements too.
        ''' </summary>
        Friend Const KiSucursal As String = "iexi_suc"
        Friend Const KpiSucursal As String = "@iexi_suc"
        Friend Const KiArtículo As String = "iexi_art"
        Friend Const KpiArtículo As String = "@iexi_art"
        Friend Const KiInventarioExistenciaMínima As String = "iexi_min"
        Friend Const KpiInventarioExistenciaMínima As String = "@iexi_min"
        Friend Const KiInventarioExistenciaMáxima As String = "iexi_max"
        Friend Const KpiInventarioExistenciaMáxima As String = "@iexi_max"
        Friend Const KiInventarioExistencia As String = "iexi_exi"
        Friend Const KpiInventarioExistencia As String = "@iexi_exi"
        Friend Const KiInventarioExistenciaDíasAGarantizar As String = "iexi_dia_gar"
        Friend Const KpiInventarioExistenciaDíasAGarantizar As String = "@iexi_dia_gar"
        ''' <summary>
        ''' Ksql constants hold the same column names as the Ki constants and must stay equal to
        ''' them.
        ''' </summary>
        Friend Const KsqlInventarioExistenciaMínima As String = "iexi_min"
        Friend Const KsqlInventarioExistenciaMáxima As String = "iexi_max"
        Friend Const KsqlInventarioExistencia As String = "iexi_exi"
        Friend Const KsqlInventarioExistenciaDíasAGarantizar As String = "iexi_dia_gar"
        Friend Const KsqlInventarioExistenciaSucursal As String = "iexi_suc"
        Friend Const KsqlInventarioExistenciaArtículo As String = "iexi_art"
        ' Sucursal y artículo por los que se buscan existencias; la lectura une el artículo (invart).
        Friend NotInheritable Class KsqlSucursales
            Public Const Código As String = "iexi_suc"
        End Class
        ''' <summary>
        ''' KsqlArtículos.Código is the invart key, not an invexi column; through the join in Kcr it
        ''' equals iexi_art on matched rows and is NULL where the article has no invart row.
        ''' </summary>
        Friend NotInheritable Class KsqlArtículos
            Public Const Código As String = "iart_cod"
        End Class
        Friend Const KtituloCódigoSucursal As String = "Sucursal"
        Friend Const KtituloCódigoArtículo As String = "Artículo"
        Friend Const KtituloExistenciaMínima As String = "Existencia mínima"
        Friend Const KtituloExistenciaMáxima As String = "Existencia máxima"
        Friend Const KtituloExistencia As String = "Existencia"
        Friend Const KtituloDíasAGarantizar As String = "Días a garantizar"
        Friend Const KrMascaraNulos As String = ""
        ''' <summary>
        ''' With 1234.5, the unit mask gives "1,234.50" and the mask without decimals gives "1,235",
        ''' with the separators of the current culture.
        ''' </summary>
        Friend Const KrMascaraUnidades As String = "#,##0.00"
        Friend Const KrMascaraUnidadesSinDecimales As String = "#,##0"
        ''' <summary>
        ''' Kcl, then a column list, then Kcr gives a SELECT over invexi with a LEFT JOIN, so stock
        ''' rows whose article is missing from invart are still returned.
        ''' </summary>
        Friend Const Kcl As String = "SELECT "
        Friend Const Kcr As String = " FROM invexi LEFT JOIN invart ON iart_cod=iexi_art"
        ''' <summary>
        ''' The report select reads invexi alone, without the invart join, and its column list is
        ''' fixed when the constant is compiled.
        ''' </summary>
        Friend Const ClausulaSelectForReports As String = "SELECT " & Estructura.ListaCamposForReports & " FROM invexi"
        ''' <summary>
        ''' All six parameters must be bound before this statement runs, including the minimum,
        ''' maximum, stock and days columns.
        ''' </summary>
        Friend Const ClausulaInsert As String = "INSERT INTO invexi (iexi_suc,iexi_art,iexi_min,iexi_max,iexi_exi,iexi_dia_gar) VALUES (@iexi_suc,@iexi_art,@iexi_min,@iexi_max,@iexi_exi,@iexi_dia_gar)"
        ''' <summary>
        ''' A stock row is identified by the pair of branch and article, so this removes only that
        ''' row.
        ''' </summary>
        Friend Const ClausulaDelete As String = "DELETE FROM invexi WHERE iexi_suc=@iexi_suc AND iexi_art=@iexi_art"
        ' Cada asignación termina en la coma que GetSentenciaUpdate quita de la última; el WHERE nombra
        ' los valores originales (sufijo PrefijoWhere).
        Friend Const ClausulaUpdate As String = "UPDATE invexi SET "
        ''' <summary>
        ''' The key columns can be assigned too, so an update can move a row to another branch or
        ''' article; the WHERE still finds it by the suffixed original values.
        ''' </summary>
        Friend Const KsqlSucursalesAsignado As String = "iexi_suc=@iexi_suc,"
        Friend Const KsqlArtículoAsignado As String = "iexi_art=@iexi_art,"
        Friend Const KsqlExistenciaMínimaAsignado As String = "iexi_min=@iexi_min,"
        Friend Const KsqlExistenciaMáximaAsignado As String = "iexi_max=@iexi_max,"
        Friend Const KsqlExistenciaAsignado As String = "iexi_exi=@iexi_exi,"
        Friend Const KsqlDíasAGarantizarAsignado As String = "iexi_dia_gar=@iexi_dia_gar,"
        ''' <summary>
        ''' The command must bind the plain parameter names for the SET part and the same names with
        ''' SufijoParámetrosWhere added for this WHERE.
        ''' </summary>
        Friend Const ClausulaWhereUpdate As String = " WHERE iexi_suc=@iexi_suc" & Core.Database.Constantes.SufijoParámetrosWhere & " AND iexi_art=@iexi_art" & Core.Database.Constantes.SufijoParámetrosWhere
        ' Suma la cantidad del renglón (@iren_can) a la existencia del artículo en la sucursal: su único usuario,
        ' Documentos.CreateDocument/CancelDocument, la ejecuta con los parámetros del renglón (Renglones.AddParámetros).
        Friend Const ClausulaUpdateExistencia As String = "UPDATE invexi SET iexi_exi=IFNULL(iexi_exi,0)+@iren_can WHERE iexi_suc=@iren_suc AND iexi_art=@iren_art"
        Friend Const EstatusValoresNulos As String = ""
        Friend Const EstatusFillRecordsInicio As String = "Leyendo existencias..."
        Friend Const EstatusFillRecordsFin As String = ""
        Friend Const EstatusFillRecordsError As String = "Error al leer las existencias"
        Friend Const EstatusFillRecordInicio As String = "Leyendo existencia..."
        Friend Const EstatusFillRecordFin As String = ""
        Friend Const EstatusFillRecordError As String = "Error al leer la existencia"
        Friend Const EstatusUpdateRecordInicio As String = "Actualizando existencia..."
        Friend Const EstatusUpdateRecordFin As String = ""
        Friend Const EstatusUpdateRecordError As String = "Error al actualizar la existencia"
    End Module

End Namespace
