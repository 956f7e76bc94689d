Namespace Database.Módulos.Inventarios.ListaDePrecios

    Partial Public Class Registro
        ' Columnas de invlispre, sus parámetros y el sufijo de los del registro original.
        Private Const cGV As String = "ilpr_cod"
        Private Const cOB As String = "ilpr_art"
        Private Const cGT As String = "ilpr_pre"
        Private Const cNJ As String = "@ilpr_cod"
        Private Const cGS As String = "@ilpr_art"
        Private Const cNK As String = "@ilpr_pre"
        Private Const cOA As String = Database.SufijoOriginal
        Private Const cHN As String = ""
        ' Títulos y formatos de la búsqueda.
        Private Const Lps As String = "Lista de precios"
        Private Const Art As String = "Artículo"
        Private Const Cst As String = "Precio"
        Private Const cNI As String = "0"
        Private Const cBI As String = "#,##0.00"
        ' SELECT; la búsqueda trae la existencia del artículo en la sucursal de trabajo.
        Private Const cJE As String = "SELECT "
        Private Const cNL As String = " FROM invlispre"
        Private Const cNM As String = " FROM invlispre LEFT JOIN invexi ON iexi_art=ilpr_art AND iexi_suc='"
        Private Const cKZ As String = "'"
        ' Reporte de los precios de una lista: artículo, precio y nombre de la lista. cKS y cKU
        ' marcan en cNO y cKR lo que cada parte pone en su lugar.
        Private Const cKS As String = "{C}"
        Private Const cKU As String = "{D}"
        Private Const cNN As String = "SELECT "
        Private Const cNO As String = "{C}"
        Private Const cNP As String = "iart_cod AS Artículo_Código"
        Private Const cHP As String = "iart_nom AS Artículo_Nombre"
        Private Const cIX As String = ","
        Private Const cNQ As String = ","
        Private Const cKR As String = "{C}{D}"
        Private Const cKT As String = "IFNULL(ilpr_pre,0) AS ListaDePrecios_Precio"
        Private Const cKV As String = "ilpn_nom AS ListaDePrecios_Nombre"
        Private Const cNR As String = " FROM invart LEFT JOIN invlispre ON ilpr_art=iart_cod AND ilpr_cod="
        Private Const cLV As String = " LEFT JOIN invlisprenam ON ilpn_cod="
        Private Const cNS As String = ""
        Private Const cNT As String = "INSERT INTO invlispre (ilpr_cod,ilpr_art,ilpr_pre) VALUES (@ilpr_cod,@ilpr_art,@ilpr_pre)"
        Private Const cNU As String = "DELETE FROM invlispre WHERE ilpr_cod=@ilpr_cod AND ilpr_art=@ilpr_art"
        ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
        Private Const cNV As String = "UPDATE invlispre SET "
        Private Const cNW As String = "ilpr_cod=@ilpr_cod,"
        Private Const cNX As String = "ilpr_art=@ilpr_art,"
        Private Const cNY As String = "ilpr_pre=@ilpr_pre,"
        Private Const cNZ As String = " WHERE ilpr_cod=@ilpr_codOriginal AND ilpr_art=@ilpr_artOriginal"
        ' Textos de estado.
        Private Const cCC As String = "Leyendo registro..."
        Private Const cCF As String = "Agregando registro..."
        Private Const cCG As String = "Actualizando registro..."
        Private Const cCH As String = "Eliminando registro..."
        Private Const cLM As String = "Error en la base de datos"
    End Class

End Namespace
