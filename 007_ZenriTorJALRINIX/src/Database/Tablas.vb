Namespace Database
''' <summary>
''' Table and column names and SQL pieces the data classes and forms build statements from.
''' </summary>
Public Class Tablas
    Public Class Artículos
        Public Class NombresCampos
            Public Const GetArtículo As String = "iren_art"
        End Class
    End Class
    ''' <summary>
    ''' Names for the client table vencli: its columns, and the SQL pieces that the callers
    ''' concatenate into statements.
    ''' </summary>
    Public Class Clientes
        Public Class Columnas
            Public Const Calle As String = "vcli_cal"
            Public Const Ciudad As String = "vcli_ciu"
            Public Const Colonia As String = "vcli_col"
            ''' <summary>
            ''' The SELECT field list, including vct_nom and vcg_nom, which are not in vencli. It
            ''' only works when followed by Sentencias.From or SaldosClientes.Sentencias.Leftjoin,
            ''' whose joins supply those columns, as in Select &amp; Columnas &amp; From.
            ''' </summary>
            Public Const Columnas As String = "vcli_cod,vcli_nom_fis,vcli_nom_com,vcli_cal,vcli_num_ext,vcli_num_int,vcli_col,vcli_cp,vcli_ciu,vcli_mun,vcli_est,vcli_pai,vcli_tel1,vcli_tel2,vcli_rfc,vcli_dia_cre,vcli_com,vcli_tip,vct_nom,vcli_gir,vcg_nom,vcli_lis_pre,vcli_ret_isr,vcli_ret_iva,vcli_reg_fis"
            Public Const Comentarios As String = "vcli_com"
            Public Const Código As String = "vcli_cod"
            Public Const CódigoPostal As String = "vcli_cp"
            ''' <summary>
            ''' The ORDER BY text that puts the highest client code first.
            ''' </summary>
            Public Class DefaultOrder
                Public Const Descending As String = "vcli_cod DESC"
            End Class
            Public Const DíasDeCrédito As String = "vcli_dia_cre"
            Public Const Estado As String = "vcli_est"
            Public Const Giro As String = "vcli_gir"
            Public Const ListaDePrecios As String = "vcli_lis_pre"
            Public Const Municipio As String = "vcli_mun"
            Public Const NombreComercial As String = "vcli_nom_com"
            Public Const NombreFiscal As String = "vcli_nom_fis"
            Public Const NúmeroExterior As String = "vcli_num_ext"
            Public Const NúmeroInterior As String = "vcli_num_int"
            Public Const País As String = "vcli_pai"
            Public Const RFC As String = "vcli_rfc"
            Public Const RetenciónISR As String = "vcli_ret_isr"
            Public Const RetenciónIVA As String = "vcli_ret_iva"
            Public Const RégimenFiscal As String = "vcli_reg_fis"
            Public Const Teléfono1 As String = "vcli_tel1"
            Public Const Teléfono2 As String = "vcli_tel2"
            Public Const Tipo As String = "vcli_tip"
        End Class
        Public Class Sentencias
            Public Const [Delete] As String = "DELETE FROM vencli WHERE vcli_cod=@vcli_cod"
            ' Tipo, Giro y RégimenFiscal se llenan del mismo renglón (FillRecordFromDataReader): sus columnas vienen aquí.
            Public Const [From] As String = ",vct_cod,vct_nom,vcg_cod,vcg_nom,srfi_cod,srfi_nom FROM vencli LEFT JOIN vencfgtip ON vct_cod=vcli_tip LEFT JOIN vencfggir ON vcg_cod=vcli_gir LEFT JOIN satregfis ON srfi_cod=vcli_reg_fis"
            ''' <summary>
            ''' Each of the 23 parameters is the column name with "@" in front. The joined name
            ''' columns vct_nom and vcg_nom are left out, since they belong to other tables.
            ''' </summary>
            Public Const [Insert] As String = "INSERT INTO vencli (vcli_cod,vcli_nom_fis,vcli_nom_com,vcli_cal,vcli_num_ext,vcli_num_int,vcli_col,vcli_cp,vcli_ciu,vcli_mun,vcli_est,vcli_pai,vcli_tel1,vcli_tel2,vcli_rfc,vcli_dia_cre,vcli_com,vcli_tip,vcli_gir,vcli_lis_pre,vcli_ret_isr,vcli_ret_iva,vcli_reg_fis) VALUES (@vcli_cod,@vcli_nom_fis,@vcli_nom_com,@vcli_cal,@vcli_num_ext,@vcli_num_int,@vcli_col,@vcli_cp,@vcli_ciu,@vcli_mun,@vcli_est,@vcli_pai,@vcli_tel1,@vcli_tel2,@vcli_rfc,@vcli_dia_cre,@vcli_com,@vcli_tip,@vcli_gir,@vcli_lis_pre,@vcli_ret_isr,@vcli_ret_iva,@vcli_reg_fis)"
            Public Const [Select] As String = "SELECT "
            Public Const [Update] As String = "UPDATE vencli SET "
            Public Const [Where] As String = " WHERE "
        End Class
    End Class
    ''' <summary>
    ''' The operators carry their own surrounding spaces, so concatenated pieces need no extra
    ''' padding.
    ''' </summary>
    Public Class Constantes
        Public Const [AND] As String = " AND "
        Public Const Coma As String = ","
        Public Const Igual As String = " = "
    End Class
    ''' <summary>
    ''' Columns of vencfggir, which vencli references through vcli_gir.
    ''' </summary>
    Public Class Giros
        Public Class Columnas
            Public Const Código As String = "vcg_cod"
            Public Const Nombre As String = "vcg_nom"
        End Class
        Public Class Sentencias
            ''' <summary>
            ''' These are padded with spaces so they can be placed straight between table and column
            ''' names.
            ''' </summary>
            Public Const [Inner] As String = " INNER JOIN "
            Public Const [On] As String = " ON "
        End Class
    End Class
    Public Class Monedas
        Public Class NombresCampos
            Public Const GetMoneda As String = "Get moneda"
        End Class
    End Class
    ''' <summary>
    ''' Columns of parametrosespeciales that identify the catalog and the object code a parameter
    ''' belongs to.
    ''' </summary>
    Public Class ParámetrosEspeciales
        Public Class Columnas
            Public Const Catálogo As String = "pes_cat"
            Public Const CódigoDelObjeto As String = "pes_cod"
        End Class
        Public Class Sentencias
            Public Const _and As String = ""
        End Class
    End Class
    Public Const SAT_Banco As String = "satban"
    Public Class SaldosClientes
        Public Class Columnas
            Public Const Saldo As String = "vsal_sal"
        End Class
        Public Class Sentencias
            ' Todas las sucursales: el saldo es la suma de los renglones de vensal del cliente.
            Public Const AllVentas_SaldosClientes As String = ",IFNULL((SELECT SUM(s.vsal_sal) FROM vensal s WHERE s.vsal_cli=vcli_cod),0) AS Saldo"
            ''' <summary>
            ''' Ends inside an open parenthesis after "vsal_suc=", so the caller must append a
            ''' branch value and ")". For example, Leftjoin &amp; "3)" gives "...AND vsal_suc=3)".
            ''' Unlike Sentencias.From, it does not join satregfis.
            ''' </summary>
            Public Const Leftjoin As String = ",vct_cod,vct_nom,vcg_cod,vcg_nom FROM vencli LEFT JOIN vencfgtip ON vct_cod=vcli_tip LEFT JOIN vencfggir ON vcg_cod=vcli_gir LEFT JOIN vensal ON (vsal_cli=vcli_cod AND vsal_suc="
            Public Const Vsal_Sal As String = "vsal_sal"
            ''' <summary>
            ''' Same subquery as AllVentas_SaldosClientes but without IFNULL or an alias, so a
            ''' client with no vensal rows yields NULL here instead of 0.
            ''' </summary>
            Public Const _vsal_sal As String = "(SELECT SUM(s.vsal_sal) FROM vensal s WHERE s.vsal_cli=vcli_cod)"
        End Class
    End Class
    Public Const Series As String = "Series"
    Public Class Tipos
        ''' <summary>
        ''' Columns of vencfgtip; vct_cod is what vcli_tip matches in the joins above.
        ''' </summary>
        Public Class Columnas
            Public Const Código As String = "vct_cod"
            Public Const Nombre As String = "vct_nom"
        End Class
        Public Class Sentencias
            Public Const [Inner] As String = " INNER JOIN "
            Public Const [On] As String = " ON "
        End Class
    End Class
    Public Class Unidades
        Public Class NombresCampos
            ''' <summary>
            ''' Columns of the document lines (iren_) holding the unit and its conversion factor.
            ''' </summary>
            Public Const GetFactorDeConversión As String = "iren_fac_con"
            Public Const GetUnidad As String = "iren_uni"
        End Class
    End Class
End Class
End Namespace
