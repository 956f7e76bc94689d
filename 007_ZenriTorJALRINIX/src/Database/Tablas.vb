Namespace Database
''' <summary>
''' Table and column names and SQL pieces the data classes and forms build statements from.
''' </summary>
Public Class Tablas
    Public Class Artículos
        Public Class NombresCampos
            Public Const GetArtículo As String = "Get artículo"
        End Class
    End Class
    Public Class Clientes
        Public Class Columnas
            Public Const Calle As String = "vcli_cal"
            Public Const Ciudad As String = "vcli_ciu"
            Public Const Colonia As String = "vcli_col"
            Public Const Columnas As String = "Columnas"
            Public Const Comentarios As String = "Comentarios"
            Public Const Código As String = "vcli_cod"
            Public Const CódigoPostal As String = "vcli_cp"
            Public Class DefaultOrder
                Public Const Ascending As String = "Ascending"
            End Class
            Public Const DíasDeCrédito As String = "vcli_dia_cre"
            Public Const Estado As String = "vcli_est"
            Public Const Giro As String = "Giro"
            Public Const ListaDePrecios As String = "Lista de precios"
            Public Const Municipio As String = "vcli_mun"
            Public Const NombreComercial As String = "vcli_nom_com"
            Public Const NombreFiscal As String = "vcli_nom_fis"
            Public Const NúmeroExterior As String = "vcli_num_ext"
            Public Const NúmeroInterior As String = "vcli_num_int"
            Public Const País As String = "vcli_pai"
            Public Const RFC As String = "vcli_rfc"
            Public Const RetenciónISR As String = "Retención isr"
            Public Const RetenciónIVA As String = "Retención iva"
            Public Const RégimenFiscal As String = "Régimen fiscal"
            Public Const Teléfono1 As String = "vcli_tel1"
            Public Const Teléfono2 As String = "vcli_tel2"
            Public Const Tipo As String = "Tipo"
        End Class
        Public Class Sentencias
            Public Const [Delete] As String = "DELETE FROM "
            Public Const [From] As String = " FROM "
            Public Const [Insert] As String = "INSERT INTO "
            Public Const [Select] As String = "SELECT "
            Public Const [Update] As String = "UPDATE "
            Public Const [Where] As String = " WHERE "
        End Class
    End Class
    Public Class Constantes
        Public Const [AND] As String = " AND "
        Public Const Coma As String = ","
        Public Const Igual As String = " = "
    End Class
    Public Class Giros
        Public Class Columnas
            Public Const Código As String = "vcg_cod"
            Public Const Nombre As String = "vcg_nom"
        End Class
        Public Class Sentencias
            Public Const [Inner] As String = " INNER JOIN "
            Public Const [On] As String = " ON "
        End Class
    End Class
    Public Class Monedas
        Public Class NombresCampos
            Public Const GetMoneda As String = "Get moneda"
        End Class
    End Class
    Public Class ParámetrosEspeciales
        Public Class Columnas
            Public Const Catálogo As String = "Catálogo"
            Public Const CódigoDelObjeto As String = "Código del objeto"
        End Class
        Public Class Sentencias
            Public Const _and As String = " AND "
        End Class
    End Class
    Public Const SAT_Banco As String = "satban"
    Public Class SaldosClientes
        Public Class Columnas
            Public Const Saldo As String = "vsal_sal"
        End Class
        Public Class Sentencias
            Public Const AllVentas_SaldosClientes As String = "All ventas saldos clientes"
            Public Const Leftjoin As String = " LEFT JOIN "
            Public Const Vsal_Sal As String = "Vsal sal"
            Public Const _vsal_sal As String = "Vsal sal"
        End Class
    End Class
    Public Const Series As String = "Series"
    Public Class Tipos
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
            Public Const GetFactorDeConversión As String = "Get factor de conversión"
            Public Const GetUnidad As String = "Get unidad"
        End Class
    End Class
End Class
End Namespace
