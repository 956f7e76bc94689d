Namespace Database.Módulos.Bancos.Cuentas

    Partial Public Class Registro

        ''' <summary>
        ''' Columnas, títulos, textos de estado y sentencias de bancta. Cada nombre de columna sirve
        ''' también de nombre de parámetro (MySql.Data acepta el nombre sin "@"); los del registro
        ''' original llevan además PREFIJO_PARÁMETRO_ANTERIOR, que el WHERE del UPDATE nombra.
        ''' </summary>
        Private NotInheritable Class NúcleoMySQL
            ''' <summary>
            ''' Registro reaches every constant below through the path NúcleoMySQL.GeneralID, so
            ''' renaming a nested class means changing each reference in Registro.
            ''' </summary>
            Public NotInheritable Class GeneralID
                Public NotInheritable Class Database
                    ''' <summary>
                    ''' GetSiguienteCódigo reads one row in this order, so the row with the greatest
                    ''' bcta_cod is the one handed to Folios.GetSiguienteFolio.
                    ''' </summary>
                    Public Const ORDER_BY_CÓDIGO As String = "bcta_cod DESC"
                    ''' <summary>
                    ''' Each column name here is also a parameter name in AddParámetros, so the SQL
                    ''' text and the parameter list must keep the same spelling.
                    ''' </summary>
                    Public Const TELÉFONO_1 As String = "bcta_tel1"
                    Public Const TELÉFONO_2 As String = "bcta_tel2"
                    Public Const FOLIO As String = "bcta_fol"
                    ''' <summary>
                    ''' This and Cuentas.Bancos.REPORTE hold the same text. FillRecordFromDataReader
                    ''' reads this one, while AddParámetros binds the other, so changing only one of
                    ''' them breaks either the read or the bind.
                    ''' </summary>
                    Public Const REPORTE As String = "bcta_rep"
                    ''' <summary>
                    ''' UpdateRecord appends this to every parameter name of RegistroOriginal. For
                    ''' example, bcta_cod &amp; Original gives bcta_codOriginal, which is the name
                    ''' UPDATE_WHERE expects.
                    ''' </summary>
                    Public Const PREFIJO_PARÁMETRO_ANTERIOR As String = "Original"
                    ''' <summary>
                    ''' The TÍTULO_ texts become the column headers that GetColumnasForFindRecord
                    ''' sets up for the search grid.
                    ''' </summary>
                    Public Const TÍTULO_CÓDIGO As String = "Código"
                    Public Const TÍTULO_CALLE As String = "Calle"
                    Public Const TÍTULO_NÚMERO_EXTERIOR As String = "Número exterior"
                    Public Const TÍTULO_NÚMERO_INTERIOR As String = "Número interior"
                    Public Const TÍTULO_COLONIA As String = "Colonia"
                    Public Const TÍTULO_CÓDIGO_POSTAL As String = "Código postal"
                    Public Const TÍTULO_CIUDAD As String = "Ciudad"
                    Public Const TÍTULO_MUNICIPIO As String = "Municipio"
                    Public Const TÍTULO_ESTADO As String = "Estado"
                    Public Const TÍTULO_PAÍS As String = "País"
                    Public Const TÍTULO_TELÉFONO_1 As String = "Teléfono 1"
                    Public Const TÍTULO_TELÉFONO_2 As String = "Teléfono 2"
                    ''' <summary>
                    ''' These texts go out through EstatusChanged, and an empty text then marks the
                    ''' end of an operation.
                    ''' </summary>
                    Public Const LIMPIANDO_CAMPOS As String = "Limpiando campos..."
                    ''' <summary>
                    ''' FillRecord, AddRecord, UpdateRecord and DeleteRecord all raise this text
                    ''' before they rethrow an error.
                    ''' </summary>
                    Public Const ERROR_AL_LIMPIAR_CAMPOS As String = "Error en la base de datos"
                    Public Const INSERTANDO_REGISTRO As String = "Agregando registro..."
                    Public Const ACTUALIZANDO_REGISTRO As String = "Actualizando registro..."
                    Public Const ELIMINANDO_REGISTRO As String = "Eliminando registro..."
                End Class
                Public NotInheritable Class JALRINIX
                    Public NotInheritable Class Bancos
                        ''' <summary>
                        ''' This column belongs to satban and is available only through the LEFT
                        ''' JOIN on sban_cod=bcta_ban.
                        ''' </summary>
                        Public Const NOMBRE As String = "sban_nom"
                    End Class
                    Public NotInheritable Class Generales
                        Public NotInheritable Class Sucursales
                            ''' <summary>
                            ''' The account's branch column: AddParámetros binds Sucursal.Código
                            ''' under this name, and UPDATE_SUCURSAL sets it.
                            ''' </summary>
                            Public Const CÓDIGO As String = "bcta_suc"
                        End Class
                    End Class
                    Public NotInheritable Class Cuentas
                        Public NotInheritable Class Bancos
                            ''' <summary>
                            ''' This key appears in DELETE, in UPDATE_WHERE (with the suffix) and in
                            ''' ORDER_BY_CÓDIGO.
                            ''' </summary>
                            Public Const CÓDIGO As String = "bcta_cod"
                            Public Const BANCO As String = "bcta_ban"
                            Public Const NOMBRE As String = "bcta_nom"
                            Public Const CALLE As String = "bcta_cal"
                            Public Const NÚMERO_EXTERIOR As String = "bcta_num_ext"
                            Public Const NÚMERO_INTERIOR As String = "bcta_num_int"
                            Public Const COLONIA As String = "bcta_col"
                            Public Const CÓDIGO_POSTAL As String = "bcta_cp"
                            Public Const CIUDAD As String = "bcta_ciu"
                            Public Const MUNICIPIO As String = "bcta_mun"
                            Public Const ESTADO As String = "bcta_est"
                            Public Const PAÍS As String = "bcta_pai"
                            Public Const SALDO As String = "bcta_sal"
                            Public Const REPORTE As String = "bcta_rep"
                            Public Const TÍTULO_BANCO As String = "Banco"
                            Public Const TÍTULO_NOMBRE As String = "Nombre"
                            Public Const TÍTULO_SALDO As String = "Saldo"
                            ' Sentencias: SELECT lista FROM bancta (con el banco del SAT para buscar), INSERT, DELETE y UPDATE por partes
                            ' (cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última).
                            Public Const DESDE As String = "SELECT "
                            ' FillRecordFromDataReader also reads the branch's and the bank's columns (their readers): joined here.
                            Public Const DESDE_REGISTRO As String = ",gensuc.*,satban.* FROM bancta LEFT JOIN gensuc ON gsuc_cod=bcta_suc LEFT JOIN satban ON sban_cod=bcta_ban"
                            ''' <summary>
                            ''' The search list only needs sban_nom, so only satban is joined here.
                            ''' </summary>
                            Public Const DESDE_BUSCAR_REGISTRO As String = " FROM bancta LEFT JOIN satban ON sban_cod=bcta_ban"
                            ''' <summary>
                            ''' This statement is already complete, so GetSentenciaSelectForReports
                            ''' puts no DESDE in front of it. The concatenation compiles only
                            ''' because Estructura.ListaCamposForReports is itself a constant.
                            ''' </summary>
                            Public Const DESDE_REPORTE As String = "SELECT " & Estructura.ListaCamposForReports & " FROM bancta"
                            Public Const INSERT As String = "INSERT INTO bancta (bcta_cod,bcta_suc,bcta_ban,bcta_nom,bcta_cal,bcta_num_ext,bcta_num_int,bcta_col,bcta_cp,bcta_ciu,bcta_mun,bcta_est,bcta_pai,bcta_tel1,bcta_tel2,bcta_fol,bcta_sal,bcta_rep) VALUES (@bcta_cod,@bcta_suc,@bcta_ban,@bcta_nom,@bcta_cal,@bcta_num_ext,@bcta_num_int,@bcta_col,@bcta_cp,@bcta_ciu,@bcta_mun,@bcta_est,@bcta_pai,@bcta_tel1,@bcta_tel2,@bcta_fol,@bcta_sal,@bcta_rep)"
                            ''' <summary>
                            ''' DeleteRecord binds the current values, so the row is matched on the
                            ''' Código the object holds now, not on RegistroOriginal's.
                            ''' </summary>
                            Public Const DELETE As String = "DELETE FROM bancta WHERE bcta_cod=@bcta_cod"
                            ''' <summary>
                            ''' GetSentenciaUpdate starts from this text and then appends only the
                            ''' UPDATE_ pieces whose fields changed.
                            ''' </summary>
                            Public Const UPDATE As String = "UPDATE bancta SET "
                            ''' <summary>
                            ''' The trailing comma is the single separator character that
                            ''' GetSentenciaUpdate removes from the last appended piece.
                            ''' </summary>
                            Public Const UPDATE_CÓDIGO As String = "bcta_cod=@bcta_cod,"
                            Public Const UPDATE_BANCO As String = "bcta_ban=@bcta_ban,"
                            Public Const UPDATE_NOMBRE As String = "bcta_nom=@bcta_nom,"
                            Public Const UPDATE_CALLE As String = "bcta_cal=@bcta_cal,"
                            Public Const UPDATE_NÚMERO_EXTERIOR As String = "bcta_num_ext=@bcta_num_ext,"
                            Public Const UPDATE_NÚMERO_INTERIOR As String = "bcta_num_int=@bcta_num_int,"
                            Public Const UPDATE_COLONIA As String = "bcta_col=@bcta_col,"
                            Public Const UPDATE_CÓDIGO_POSTAL As String = "bcta_cp=@bcta_cp,"
                            Public Const UPDATE_CIUDAD As String = "bcta_ciu=@bcta_ciu,"
                            Public Const UPDATE_MUNICIPIO As String = "bcta_mun=@bcta_mun,"
                            Public Const UPDATE_ESTADO As String = "bcta_est=@bcta_est,"
                            Public Const UPDATE_PAÍS As String = "bcta_pai=@bcta_pai,"
                            Public Const UPDATE_SALDO As String = "bcta_sal=@bcta_sal,"
                            Public Const UPDATE_REPORTE As String = "bcta_rep=@bcta_rep,"
                            Public Const UPDATE_SUCURSAL As String = "bcta_suc=@bcta_suc,"
                            Public Const UPDATE_TELÉFONO_1 As String = "bcta_tel1=@bcta_tel1,"
                            Public Const UPDATE_TELÉFONO_2 As String = "bcta_tel2=@bcta_tel2,"
                            Public Const UPDATE_FOLIO As String = "bcta_fol=@bcta_fol,"
                            Public Const UPDATE_WHERE As String = " WHERE bcta_cod=@bcta_codOriginal"
                            ' Las usa Bancos.Documentos al grabar un movimiento: @ImporteModificación suma al saldo y
                            ' @bdoc_fol es el folio que sigue; la cuenta es la del documento.
                            Public Const UPDATE_SALDO_CONTABLE As String = "UPDATE bancta SET bcta_sal=bcta_sal+@ImporteModificación WHERE bcta_cod=@bdoc_cta"
                            ''' <summary>
                            ''' Unlike the balance update, this sets the folio to the given value
                            ''' rather than adding to it.
                            ''' </summary>
                            Public Const UPDATE_FOLIO_REGISTRO As String = "UPDATE bancta SET bcta_fol=@bdoc_fol WHERE bcta_cod=@bdoc_cta"
                        End Class
                    End Class
                End Class
            End Class
        End Class

    End Class

End Namespace
