Namespace Módulos
    ''' <summary>
    ''' Piezas de las sentencias de las listas de precios (invlisprenam, con sus precios en
    ''' invlispre), sus títulos y sus textos de estado, que Inventarios.ListaDePrecios lee de
    ''' VariablesGlobales.
    ''' </summary>
    Partial Public Module VariablesGlobales
        Public Const KNulo As String = ""
        Public Const KComillaSimple As String = "'"
        Public Const KSufijoRegistroOriginal As String = Database.SufijoOriginal
        Public Const KRegistroLeyendo As String = "Leyendo registro..."
        Public Const KRegistrosLeyendo As String = "Leyendo registros..."
        Public Const KRegistrosActualizando As String = "Actualizando registros..."
        Public Const KRegistrosError As String = "Error en la base de datos"
        ' Su único uso es la lista de columnas que las colecciones de listas pasan a GetSentenciaSelect(ForFindRecord).
        Public Const KProcesoListaDePrecios_ProcesoLeyendo As String = Database.Módulos.Inventarios.ListaDePrecios.Nombres.Estructura.ListaCampos
        Public Const KProcesoListaDePrecios_ProcesoBuscando As String = Database.Módulos.Inventarios.ListaDePrecios.Nombres.Estructura.ListaCamposForFindRecord
        ' Precios de una lista: "ilpr_cod=<lista>", y además " AND ilpr_art='<artículo>'".
        Public Const KWhereListaDePrecios_ListaDePrecios As String = "ilpr_cod="
        Public Const KWhereListaDePrecios_Precios As String = " AND ilpr_art='"
        Public Const KOrderByListaDePrecios_Precios As String = "ilpr_art"
        Public Const KComandoSelect As String = "SELECT "
        Public Const KComandoFromListaDePrecios As String = " FROM invlisprenam"
        Public Const KComandoSelectListaDePreciosForReports As String = "SELECT ilpn_cod AS ListaDePrecios_Código,ilpn_nom AS ListaDePrecios_Nombre,ilpn_mar AS ListaDePrecios_Margen,ilpn_tip AS ListaDePrecios_Tipo FROM invlisprenam"
        Public Const KComandosInsertarRegistroListaDePrecios As String = "INSERT INTO invlisprenam (ilpn_cod,ilpn_nom,ilpn_mar,ilpn_tip) VALUES (@ilpn_cod,@ilpn_nom,@ilpn_mar,@ilpn_tip)"
        Public Const KComandoBorrarRegistroListaDePrecios As String = "DELETE FROM invlisprenam WHERE ilpn_cod=@ilpn_cod"
        ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
        Public Const KComandoActualizaRegistroListaDePrecio As String = "UPDATE invlisprenam SET "
        Public Const KComandoActualizaRegistroListaDePrecios_Código As String = "ilpn_cod=@ilpn_cod,"
        Public Const KComandoActualizaRegistroListaDePrecios_Nombre As String = "ilpn_nom=@ilpn_nom,"
        Public Const KComandoActualizaRegistroListaDePrecios_Margen As String = "ilpn_mar=@ilpn_mar,"
        Public Const KComandoActualizaRegistroListaDePrecios_Tipo As String = "ilpn_tip=@ilpn_tip,"
        Public Const KComandoActualizaRegistroListaDePrecios_Condición As String = " WHERE ilpn_cod=@ilpn_cod" & Database.SufijoOriginal
        ' Columnas de búsqueda de las listas.
        Public Const KTituloColumnaCódigo As String = "Código"
        Public Const KTituloColumnaNombre As String = "Nombre"
        Public Const KTítuloColumnaMargen As String = "Margen"
        Public Const KTítuloColumnaTipo As String = "Tipo"
        Public Const KCampoListasCódigo As String = "ilpn_cod"
        Public Const KCampoListasNombre As String = "ilpn_nom"
        Public Const KCampoListasMargen As String = "ilpn_mar"
        Public Const KCampoListasTipo As String = "ilpn_tip"
        Public Const KFormatoEntero2 As String = "00"
        Public Const KFormatoNumero6_2 As String = "##0.00"

        ''' <summary>Parámetros de las listas de precios (el nombre de la columna con "@").</summary>
        Public NotInheritable Class BasesDeDatos
            Public Const KCampoGeneralCódigo As String = "@ilpn_cod"
            Public Const KCampoGeneralNombre As String = "@ilpn_nom"
            Public Const KCampoGeneralMargen As String = "@ilpn_mar"
            Public Const KCampoGeneralTipo As String = "@ilpn_tip"
        End Class
    End Module
End Namespace
