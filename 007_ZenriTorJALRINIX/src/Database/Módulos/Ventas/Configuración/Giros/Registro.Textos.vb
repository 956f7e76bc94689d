Namespace Database.Módulos.Ventas.Configuración.Giros

    ''' <summary>
    ''' Textos con que las clases de vencfggir (Estructura) arman sus sentencias y anuncian su estado.
    ''' Los parámetros se llaman como las columnas; los del registro original llevan además
    ''' Database.SufijoOriginal.
    ''' </summary>
    Friend Module TextosGiros
        ''' <summary>
        ''' The row is matched on the parameter bound from the current code, so an edited code
        ''' targets its new value.
        ''' </summary>
        Friend Const SentenciaDELETE As String = "DELETE FROM vencfggir WHERE vcg_cod=@vcg_cod"
        Friend Const SentenciaUPDATE_A As String = "UPDATE vencfggir SET "
        Friend Const SentenciaUPDATE_B1 As String = "vcg_cod=@vcg_cod,"
        Friend Const SentenciaUPDATE_B2 As String = "vcg_nom=@vcg_nom,"
        ''' <summary>
        ''' The WHERE parameter carries Database.SufijoOriginal, so it gets the original code and
        ''' still finds the row when vcg_cod itself changes.
        ''' </summary>
        Friend Const SentenciaUPDATE_C As String = " WHERE vcg_cod=@vcg_cod" & Database.SufijoOriginal
        ''' <summary>
        ''' These names also index the data reader and fill the Campo of the find columns.
        ''' </summary>
        Friend Const FindCódigo_Campo1 As String = "vcg_cod"
        Friend Const FindNombre_Campo1 As String = "vcg_nom"
        ''' <summary>
        ''' Descending order limited to one row yields the highest code, from which the next folio
        ''' is derived.
        ''' </summary>
        Friend Const OrderBy_Código_Desc As String = "vcg_cod DESC"
        Friend Const FindCódigo_Texto As String = "Código"
        Friend Const FindNombre_Texto As String = "Nombre"
        ''' <summary>
        ''' A suffix may be appended to these names to tell original values from current ones on one
        ''' command.
        ''' </summary>
        Friend Const Campo_Código As String = "@vcg_cod"
        Friend Const Campo_Nombre As String = "@vcg_nom"
        Friend Const SentenciaSELECT_A As String = "SELECT "
        Friend Const SentenciaSELECT_B As String = " FROM vencfggir"
        Friend Const SentenciaSelectForReports As String = "SELECT " & Estructura.ListaCamposForReports & " FROM vencfggir"
        Friend Const SentenciaINSERT_A As String = "INSERT INTO vencfggir (vcg_cod,vcg_nom) VALUES (@vcg_cod,@vcg_nom)"
        Friend NotInheritable Class EstadoActual
            Public Const Buscando As String = "Buscando registro..."
            Public Const Conectado As String = "Conectando..."
            Public Const Modificando As String = "Actualizando registro..."
            Public Const Creando As String = "Agregando registro..."
            Public Const Eliminando As String = "Eliminando registro..."
        End Class
    End Module

End Namespace
