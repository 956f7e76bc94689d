Namespace Database.Módulos.Inventarios.Series

    ''' <summary>
    ''' Inventarios: columnas, parámetros y sentencias de invser que lee Registro, con los nombres de
    ''' sql/01-esquema.sql. Los parámetros son los que también usa Documentos (@Artículo, @Serie).
    ''' </summary>
    Partial Public Class Registro

        ''' <summary>GetSentenciaSelect arma Tablas.Series &amp; ListaCampos &amp; FinSentencia.</summary>
        Private NotInheritable Class Tablas
            Public Const Series As String = "SELECT "
        End Class
        Private Const FinSentencia As String = " FROM invser"

        Private NotInheritable Class Campos
            Public Const Artículo As String = "iser_art"
            Public Const Serie As String = "iser_ser"
            Public Const EnSucursal As String = "iser_suc"
            Public Const ParámetroArtículo As String = "@Artículo"
            Public Const ParámetroSerie As String = "@Serie"
            Public Const ParámetroEnSucursal As String = "@EnSucursal"
        End Class

        Private NotInheritable Class SentenciasSistema
            Public Const CamposFillRecord As String = Estructura.ListaCampos
            Public Const SelectInventarioSeries As String = "SELECT " & Estructura.ListaCamposForReports & " FROM invser"
            Public Const InsertInventarioSeries As String = "INSERT INTO invser (iser_art,iser_ser,iser_suc) VALUES (@Artículo,@Serie,@EnSucursal)"
            Public Const DeleteInventarioSeries As String = "DELETE FROM invser WHERE iser_art=@Artículo AND iser_ser=@Serie"
            ' Cada pieza del SET termina en un separador, que se quita al armarla.
            Public Const UpdateInventarioSeries As String = "UPDATE invser SET "
            Public Const SetInventarioSeriesArtículo As String = "iser_art=@Artículo,"
            Public Const SetInventarioSeriesSerie As String = "iser_ser=@Serie,"
            Public Const SetInventarioSeriesEnSucursal As String = "iser_suc=@EnSucursal,"
            Public Const WhereInventarioSeries As String = " WHERE iser_art=@Artículo" & Comunes.Sufijos.Original & " AND iser_ser=@Serie" & Comunes.Sufijos.Original
            ' Textos de estado.
            Public Const FillRecord As String = "Leyendo número de serie..."
            Public Const AddRecord As String = "Agregando número de serie..."
            Public Const UpdateRecord As String = "Actualizando número de serie..."
            Public Const DeleteRecord As String = "Eliminando número de serie..."
            Public Const HanOcurridoErrores As String = "Han ocurrido errores"
        End Class

    End Class

    Partial Public Class Colección
        ' Textos de estado, sentencia vacía y sufijo de los valores originales (el mismo de Registro.UpdateRecord).
        Private Const cGG As String = "Leyendo números de serie..."
        Private Const cGK As String = "Actualizando números de serie..."
        Private Const cHI As String = "Eliminando números de serie..."
        Private Const cLM As String = "Error en la base de datos"
        Private Const cHN As String = ""
        Private Const cOA As String = Comunes.Sufijos.Original
    End Class

End Namespace
