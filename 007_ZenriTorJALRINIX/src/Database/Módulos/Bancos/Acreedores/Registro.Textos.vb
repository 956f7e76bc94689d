Namespace Database.Módulos.Bancos.Acreedores

    Partial Public Class Registro

        ' Columnas de banacr (Estructura.ListaCampos). Cada una sirve también de nombre de parámetro
        ' (MySql.Data acepta el nombre sin "@"); los del registro original llevan Constantes.Original.
        Private NotInheritable Class Campos
            ''' <summary>
            ''' The fourteen constants follow the column order of Estructura.ListaCampos and
            ''' SentenciaInsert. Joined with Constantes.Original, Código gives "bacr_codOriginal",
            ''' the name that SentenciaFinalUpdate uses after its "@".
            ''' </summary>
            Public Const Código As String = "bacr_cod"
            Public Const Rubro As String = "bacr_rub"
            Public Const Nombre As String = "bacr_nom"
            Public Const Calle As String = "bacr_cal"
            Public Const Número_Exterior As String = "bacr_num_ext"
            Public Const Número_Interior As String = "bacr_num_int"
            Public Const Colonia As String = "bacr_col"
            Public Const Código_Postal As String = "bacr_cp"
            Public Const Ciudad As String = "bacr_ciu"
            Public Const Municipio As String = "bacr_mun"
            Public Const Estado As String = "bacr_est"
            Public Const País As String = "bacr_pai"
            Public Const Teléfono_1 As String = "bacr_tel1"
            Public Const Teléfono_2 As String = "bacr_tel2"
        End Class

        ''' <summary>
        ''' These are the exact placeholders written into SentenciaInsert, SentenciaDelete and the
        ''' Update pieces, so renaming a column means changing the name here, in Campos and in each
        ''' SQL text together.
        ''' </summary>
        Private NotInheritable Class Parametros
            Public Const Código As String = "@bacr_cod"
            Public Const Rubro As String = "@bacr_rub"
            Public Const Nombre As String = "@bacr_nom"
            Public Const Calle As String = "@bacr_cal"
            Public Const Número_Exterior As String = "@bacr_num_ext"
            Public Const Número_Interior As String = "@bacr_num_int"
            Public Const Colonia As String = "@bacr_col"
            Public Const Código_Postal As String = "@bacr_cp"
            Public Const Ciudad As String = "@bacr_ciu"
            Public Const Municipio As String = "@bacr_mun"
            Public Const Estado As String = "@bacr_est"
            Public Const País As String = "@bacr_pai"
            Public Const Teléfono_1 As String = "@bacr_tel1"
            Public Const Teléfono_2 As String = "@bacr_tel2"
        End Class

        ''' <summary>Títulos de las columnas de búsqueda y textos de estado.</summary>
        Private NotInheritable Class Constantes
            Public Const Código As String = "Código"
            Public Const Rubro As String = "Rubro"
            Public Const Nombre As String = "Nombre"
            Public Const Calle As String = "Calle"
            Public Const Número_Exterior As String = "Número exterior"
            Public Const Número_Interior As String = "Número interior"
            Public Const Colonia As String = "Colonia"
            Public Const Código_Postal As String = "Código postal"
            Public Const Ciudad As String = "Ciudad"
            Public Const Municipio As String = "Municipio"
            Public Const Estado As String = "Estado"
            Public Const País As String = "País"
            Public Const Teléfono_1 As String = "Teléfono 1"
            Public Const Teléfono_2 As String = "Teléfono 2"
            Public Const Vacío As String = ""
            ''' <summary>
            ''' The trailing space lets a field list be appended directly: Objeto &amp;
            ''' Estructura.ListaCampos gives "SELECT bacr_cod,bacr_rub,...".
            ''' </summary>
            Public Const Objeto As String = "SELECT "
            Public Const Original As String = "Original"
            ''' <summary>
            ''' Ordering by code descending puts the row with the highest bacr_cod first.
            ''' </summary>
            Public Const OrdenCódigoDescendente As String = "bacr_cod DESC"
            ''' <summary>
            ''' These status texts match those the collection raises through EstatusChanged while a
            ''' query runs.
            ''' </summary>
            Public Const ObteniendoDatos As String = "Obteniendo datos..."
            Public Const Insertando As String = "Agregando registro..."
            Public Const Actualizando As String = "Actualizando registro..."
            Public Const Eliminando As String = "Eliminando registro..."
        End Class

        ' Sentencias: el rubro se lee junto con el acreedor (Rubro.FillRecordFromDataReader).
        Private Const ListaCamposComplemento As String = ",bcr_cod,bcr_nom FROM banacr LEFT JOIN bancfgrub ON bcr_cod=bacr_rub"
        ''' <summary>
        ''' This form has no leading comma and adds no columns. It suits field lists that already
        ''' name bcr_nom, such as ListaCamposForFindRecord, which cannot run without this join.
        ''' </summary>
        Private Const ListaCamposComplementoQueries As String = " FROM banacr LEFT JOIN bancfgrub ON bcr_cod=bacr_rub"
        ''' <summary>
        ''' There is no join here because ListaCamposForReports names only banacr columns.
        ''' </summary>
        Private Const SentenciaSelectForReports As String = "SELECT " & Estructura.ListaCamposForReports & " FROM banacr"
        ''' <summary>
        ''' The column list and the VALUES list must keep the same order and count (fourteen each),
        ''' or values land in the wrong columns.
        ''' </summary>
        Private Const SentenciaInsert As String = "INSERT INTO banacr (bacr_cod,bacr_rub,bacr_nom,bacr_cal,bacr_num_ext,bacr_num_int,bacr_col,bacr_cp,bacr_ciu,bacr_mun,bacr_est,bacr_pai,bacr_tel1,bacr_tel2) VALUES (@bacr_cod,@bacr_rub,@bacr_nom,@bacr_cal,@bacr_num_ext,@bacr_num_int,@bacr_col,@bacr_cp,@bacr_ciu,@bacr_mun,@bacr_est,@bacr_pai,@bacr_tel1,@bacr_tel2)"
        ''' <summary>
        ''' The match is on the code alone, so at most the row or rows with that bacr_cod are
        ''' removed.
        ''' </summary>
        Private Const SentenciaDelete As String = "DELETE FROM banacr WHERE bacr_cod=@bacr_cod"
        ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
        Private Const SentenciaInicialUpdate As String = "UPDATE banacr SET "
        Private Const SentenciaUpdateCódigo As String = "bacr_cod=@bacr_cod,"
        Private Const SentenciaUpdateRubro As String = "bacr_rub=@bacr_rub,"
        Private Const SentenciaUpdateNombre As String = "bacr_nom=@bacr_nom,"
        Private Const SentenciaUpdateCalle As String = "bacr_cal=@bacr_cal,"
        Private Const SentenciaUpdateNúmeroExterior As String = "bacr_num_ext=@bacr_num_ext,"
        Private Const SentenciaUpdateNúmeroInterior As String = "bacr_num_int=@bacr_num_int,"
        Private Const SentenciaUpdateColonia As String = "bacr_col=@bacr_col,"
        Private Const SentenciaUpdateCódigoPostal As String = "bacr_cp=@bacr_cp,"
        Private Const SentenciaUpdateCiudad As String = "bacr_ciu=@bacr_ciu,"
        Private Const SentenciaUpdateMunicipio As String = "bacr_mun=@bacr_mun,"
        Private Const SentenciaUpdateEstado As String = "bacr_est=@bacr_est,"
        Private Const SentenciaUpdatePaís As String = "bacr_pai=@bacr_pai,"
        Private Const SentenciaUpdateTeléfono1 As String = "bacr_tel1=@bacr_tel1,"
        Private Const SentenciaUpdateTeléfono2 As String = "bacr_tel2=@bacr_tel2,"
        Private Const SentenciaFinalUpdate As String = " WHERE bacr_cod=@bacr_codOriginal"

    End Class

End Namespace
