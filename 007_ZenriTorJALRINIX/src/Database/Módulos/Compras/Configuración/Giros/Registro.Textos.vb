Namespace Database.Módulos.Compras.Configuración.Giros

    ''' <summary>
    ''' Textos con que las clases de comcfggir (Estructura) arman sus sentencias y anuncian su estado.
    ''' Los parámetros se llaman como las columnas; los del registro original llevan además
    ''' Database.SufijoOriginal.
    ''' </summary>
    Friend Module TextosGiros
        ''' <summary>
        ''' GetSiguienteCódigo pairs this order with a one-row limit, so the row read is the one
        ''' with the highest code.
        ''' </summary>
        Friend Const OrderByCódigoDesc As String = "ccg_cod DESC"
        Friend Const EstatusActualizando As String = "Actualizando registro..."
        ''' <summary>
        ''' Must stay equal to the suffix in UpdateWHEREKey, so the snapshot values bound by
        ''' UpdateRecord fill the key placeholder.
        ''' </summary>
        Friend Const SufijoParámetroOriginal As String = Database.SufijoOriginal
        Friend Const EstatusError As String = "Error con la base de datos"
        Friend Const EstatusBorrando As String = "Eliminando registro..."
        Friend Const EstatusConectando As String = "Conectando..."
        Friend Const TextCódigo As String = "Código"
        Friend Const CampoCódigo As String = "ccg_cod"
        Friend Const TextNombre As String = "Nombre"
        Friend Const CampoNombre As String = "ccg_nom"
        Friend Const SelectCampos As String = "SELECT "
        Friend Const FromTabla As String = " FROM comcfggir"
        ''' <summary>
        ''' Already a complete statement, unlike the other SELECT builders, which join SelectCampos,
        ''' a field list and FromTabla.
        ''' </summary>
        Friend Const SelectForReports As String = "SELECT " & Estructura.ListaCamposForReports & " FROM comcfggir"
        Friend Const InsertINTO As String = "INSERT INTO comcfggir (ccg_cod,ccg_nom) VALUES (@ccg_cod,@ccg_nom)"
        Friend Const DeleteFROM As String = "DELETE FROM comcfggir WHERE ccg_cod=@ccg_cod"
        Friend Const UpdateSET As String = "UPDATE comcfggir SET "
        Friend Const UpdateCódigo As String = "ccg_cod=@ccg_cod,"
        Friend Const UpdateNombre As String = "ccg_nom=@ccg_nom,"
        ''' <summary>
        ''' The key is matched on the snapshot's code, so the stored row is still found when Código
        ''' itself was edited.
        ''' </summary>
        Friend Const UpdateWHEREKey As String = " WHERE ccg_cod=@ccg_cod" & Database.SufijoOriginal
    End Module

End Namespace
