' Describes the supplier table for building SQL: the table name, column lists for full loads, for
' searches and for reports, the same lists with an alias placeholder, and the fields a supplier
' record holds in memory. The plain lists read columns by their stored names. The search and
' report lists rename columns to readable headings and add looked-up names and a balance. Related
' rubro, tipo and giro values are held as their own Registro objects, and the address columns are
' grouped into one Domicilio.
Namespace Database.Módulos.Compras.Proveedores
  Public Class Estructura

    ''' <summary>
    ''' Table name that goes with the column lists below; the lists themselves carry no table name.
    ''' </summary>
    Public Const TableName As String = "compro"
    ''' <summary>
    ''' All 20 stored columns in a fixed order that mirrors the fields below: code, rubro, the two
    ''' names, the nine address columns, phones, RFC, credit days, comments, tipo and giro. Any
    ''' reader that maps rows by position must follow this order.
    ''' </summary>
    Public Const ListaCampos As String = "cpro_cod," & _
                                         "cpro_rub," & _
                                         "cpro_nom_fis," & _
                                         "cpro_nom_com," & _
                                         "cpro_cal," & _
                                         "cpro_num_ext," & _
                                         "cpro_num_int," & _
                                         "cpro_col," & _
                                         "cpro_cp," & _
                                         "cpro_ciu," & _
                                         "cpro_mun," & _
                                         "cpro_est," & _
                                         "cpro_pai," & _
                                         "cpro_tel1," & _
                                         "cpro_tel2," & _
                                         "cpro_rfc," & _
                                         "cpro_dia_cre," & _
                                         "cpro_com," & _
                                         "cpro_tip," & _
                                         "cpro_gir"

    ''' <summary>
    ''' For searches, rubro, tipo and giro appear as the names bcr_nom, cct_nom and ccg_nom rather
    ''' than as codes, so the statement must supply those columns; comments are left out. IFNULL
    ''' turns a missing csal_sal into 0, so a supplier with no balance value shows Saldo 0 instead
    ''' of NULL.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "cpro_cod AS Código," & _
                                                      "bcr_nom AS Rubro," & _
                                                      "cpro_nom_fis AS NombreFiscal," & _
                                                      "cpro_nom_com AS NombreComercial," & _
                                                      "cpro_cal AS Calle," & _
                                                      "cpro_num_ext AS NúmeroExterior," & _
                                                      "cpro_num_int AS NúmeroInterior," & _
                                                      "cpro_col AS Colonia," & _
                                                      "cpro_cp AS CódigoPostal," & _
                                                      "cpro_ciu AS Ciudad," & _
                                                      "cpro_mun AS Municipio," & _
                                                      "cpro_est AS Estado," & _
                                                      "cpro_pai AS País," & _
                                                      "cpro_tel1 AS Teléfono1," & _
                                                      "cpro_tel2 AS Teléfono2," & _
                                                      "cpro_rfc AS RFC," & _
                                                      "cct_nom AS Tipo," & _
                                                      "ccg_nom AS Giro," & _
                                                      "cpro_dia_cre AS DíasDeCrédito," & _
                                                      "IFNULL(csal_sal,0) AS Saldo"

    ''' <summary>
    ''' The Proveedor_ prefix keeps these headings apart from other tables' columns in the same
    ''' report row. Rubro, tipo and giro are omitted here, while comments are kept.
    ''' </summary>
    Public Const ListaCamposForReports As String = "cpro_cod AS Proveedor_Código," & _
                                                   "cpro_nom_fis AS Proveedor_NombreFiscal," & _
                                                   "cpro_nom_com AS Proveedor_NombreComercial," & _
                                                   "cpro_cal AS Proveedor_Calle," & _
                                                   "cpro_num_ext AS Proveedor_NúmeroExterior," & _
                                                   "cpro_num_int AS Proveedor_NúmeroInterior," & _
                                                   "cpro_col AS Proveedor_Colonia," & _
                                                   "cpro_cp AS Proveedor_CódigoPostal," & _
                                                   "cpro_ciu AS Proveedor_Ciudad," & _
                                                   "cpro_mun AS Proveedor_Municipio," & _
                                                   "cpro_est AS Proveedor_Estado," & _
                                                   "cpro_pai AS Proveedor_País," & _
                                                   "cpro_tel1 AS Proveedor_Teléfono1," & _
                                                   "cpro_tel2 AS Proveedor_Teléfono2," & _
                                                   "cpro_rfc AS Proveedor_RFC," & _
                                                   "cpro_dia_cre AS Proveedor_DíasDeCrédito," & _
                                                   "cpro_com AS Proveedor_Comentarios," & _
                                                   "IFNULL(csal_sal,0) As Proveedor_Saldo"

    ''' <summary>
    ''' Same columns as ListaCampos, with a literal [Alias] marker in front of each. The marker must
    ''' be replaced by a real table alias before the text is valid SQL; for example, replacing it
    ''' with p yields p.cpro_cod,p.cpro_rub and so on.
    ''' </summary>
    Public Const ListaCamposWithAlias As String =
      "[Alias].cpro_cod," &
      "[Alias].cpro_rub," &
      "[Alias].cpro_nom_fis," &
      "[Alias].cpro_nom_com," &
      "[Alias].cpro_cal," &
      "[Alias].cpro_num_ext," &
      "[Alias].cpro_num_int," &
      "[Alias].cpro_col," &
      "[Alias].cpro_cp," &
      "[Alias].cpro_ciu," &
      "[Alias].cpro_mun," &
      "[Alias].cpro_est," &
      "[Alias].cpro_pai," &
      "[Alias].cpro_tel1," &
      "[Alias].cpro_tel2," &
      "[Alias].cpro_rfc," &
      "[Alias].cpro_dia_cre," &
      "[Alias].cpro_com," &
      "[Alias].cpro_tip," &
      "[Alias].cpro_gir"

    ''' <summary>
    ''' The marker appears both as the column qualifier and as the heading prefix, so replacing
    ''' [Alias] with p gives p.cpro_cod AS p_Código. The looked-up names and csal_sal are also
    ''' qualified with the alias, so that alias must expose them too.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String =
      "[Alias].cpro_cod AS [Alias]_Código," &
      "[Alias].bcr_nom AS [Alias]_Rubro," &
      "[Alias].cpro_nom_fis AS [Alias]_NombreFiscal," &
      "[Alias].cpro_nom_com AS [Alias]_NombreComercial," &
      "[Alias].cpro_cal AS [Alias]_Calle," &
      "[Alias].cpro_num_ext AS [Alias]_NúmeroExterior," &
      "[Alias].cpro_num_int AS [Alias]_NúmeroInterior," &
      "[Alias].cpro_col AS [Alias]_Colonia," &
      "[Alias].cpro_cp AS [Alias]_CódigoPostal," &
      "[Alias].cpro_ciu AS [Alias]_Ciudad," &
      "[Alias].cpro_mun AS [Alias]_Municipio," &
      "[Alias].cpro_est AS [Alias]_Estado," &
      "[Alias].cpro_pai AS [Alias]_País," &
      "[Alias].cpro_tel1 AS [Alias]_Teléfono1," &
      "[Alias].cpro_tel2 AS [Alias]_Teléfono2," &
      "[Alias].cpro_rfc AS [Alias]_RFC," &
      "[Alias].cct_nom AS [Alias]_Tipo," &
      "[Alias].ccg_nom AS [Alias]_Giro," &
      "[Alias].cpro_dia_cre AS [Alias]_DíasDeCrédito," &
      "IFNULL([Alias].csal_sal,0) AS [Alias]_Saldo"

    ''' <summary>
    ''' Report variant that puts the alias before the Proveedor_ prefix; for example, p gives
    ''' p.cpro_rfc AS p_Proveedor_RFC, so two supplier sets can share one query without heading
    ''' clashes.
    ''' </summary>
    Public Const ListaCamposForReportsWithAlias As String =
      "[Alias].cpro_cod AS [Alias]_Proveedor_Código," &
      "[Alias].cpro_nom_fis AS [Alias]_Proveedor_NombreFiscal," &
      "[Alias].cpro_nom_com AS [Alias]_Proveedor_NombreComercial," &
      "[Alias].cpro_cal AS [Alias]_Proveedor_Calle," &
      "[Alias].cpro_num_ext AS [Alias]_Proveedor_NúmeroExterior," &
      "[Alias].cpro_num_int AS [Alias]_Proveedor_NúmeroInterior," &
      "[Alias].cpro_col AS [Alias]_Proveedor_Colonia," &
      "[Alias].cpro_cp AS [Alias]_Proveedor_CódigoPostal," &
      "[Alias].cpro_ciu AS [Alias]_Proveedor_Ciudad," &
      "[Alias].cpro_mun AS [Alias]_Proveedor_Municipio," &
      "[Alias].cpro_est AS [Alias]_Proveedor_Estado," &
      "[Alias].cpro_pai AS [Alias]_Proveedor_País," &
      "[Alias].cpro_tel1 AS [Alias]_Proveedor_Teléfono1," &
      "[Alias].cpro_tel2 AS [Alias]_Proveedor_Teléfono2," &
      "[Alias].cpro_rfc AS [Alias]_Proveedor_RFC," &
      "[Alias].cpro_dia_cre AS [Alias]_Proveedor_DíasDeCrédito," &
      "[Alias].cpro_com AS [Alias]_Proveedor_Comentarios," &
      "IFNULL([Alias].csal_sal,0) AS [Alias]_Proveedor_Saldo"

    ''' <summary>
    ''' The class has no constructor that fills these fields, so they start as Nothing, and 0 for
    ''' the credit days. Each trailing comment names the column the value corresponds to.
    ''' </summary>
    Private elCódigo As String                                            'cpro_cod
    ''' <summary>
    ''' The rubro is kept as a whole Registro rather than as the cpro_rub code, so callers reach its
    ''' data through this object.
    ''' </summary>
    Private elRubro As Bancos.Configuración.Rubros.Registro               'cpro_rub
    Private elNombreFiscal As String                                      'cpro_nom_fis
    Private elNombreComercial As String                                   'cpro_nom_com
    ''' <summary>
    ''' This field maps to no single column; the address object stands for the nine columns from
    ''' cpro_cal through cpro_pai.
    ''' </summary>
    Private elDomicilio As Bases.Templates.Domicilio
    Private elTeléfono1 As String                                         'cpro_tel1
    Private elTeléfono2 As String                                         'cpro_tel2
    Private elRFC As String                                               'cpro_rfc
    ''' <summary>
    ''' Plain Integer, so an unset value reads as 0 days of credit rather than as missing.
    ''' </summary>
    Private losDíasDeCrédito As Integer                                   'cpro_dia_cre
    Private losComentarios As String                                      'cpro_com
    ''' <summary>
    ''' Tipo and giro follow the same pattern as rubro, holding Registro objects from the purchasing
    ''' configuration instead of the cpro_tip and cpro_gir codes.
    ''' </summary>
    Private elTipo As Compras.Configuración.Tipos.Registro                'cpro_tip
    Private elGiro As Compras.Configuración.Giros.Registro                'cpro_gir

    ''' <summary>
    ''' The properties below only read and write their backing fields and do no validation, so empty
    ''' codes or negative credit days are stored as given.
    ''' </summary>
    Public Property Código As String
      Get
        Return elCódigo
      End Get
      Set(value As String)
        elCódigo = value
      End Set
    End Property

    Public Property Rubro As Bancos.Configuración.Rubros.Registro
      Get
        Return elRubro
      End Get
      Set(value As Bancos.Configuración.Rubros.Registro)
        elRubro = value
      End Set
    End Property

    Public Property NombreFiscal As String
      Get
        Return elNombreFiscal
      End Get
      Set(value As String)
        elNombreFiscal = value
      End Set
    End Property

    Public Property NombreComercial As String
      Get
        Return elNombreComercial
      End Get
      Set(value As String)
        elNombreComercial = value
      End Set
    End Property

    Public Property Domicilio As Bases.Templates.Domicilio
      Get
        Return elDomicilio
      End Get
      Set(value As Bases.Templates.Domicilio)
        elDomicilio = value
      End Set
    End Property

    Public Property Teléfono1 As String
      Get
        Return elTeléfono1
      End Get
      Set(value As String)
        elTeléfono1 = value
      End Set
    End Property

    Public Property Teléfono2 As String
      Get
        Return elTeléfono2
      End Get
      Set(value As String)
        elTeléfono2 = value
      End Set
    End Property

    Public Property RFC As String
      Get
        Return elRFC
      End Get
      Set(value As String)
        elRFC = value
      End Set
    End Property

    Public Property DíasDeCrédito As Integer
      Get
        Return losDíasDeCrédito
      End Get
      Set(value As Integer)
        losDíasDeCrédito = value
      End Set
    End Property

    Public Property Comentarios As String
      Get
        Return losComentarios
      End Get
      Set(value As String)
        losComentarios = value
      End Set
    End Property

    Public Property Tipo As Compras.Configuración.Tipos.Registro
      Get
        Return elTipo
      End Get
      Set(value As Compras.Configuración.Tipos.Registro)
        elTipo = value
      End Set
    End Property

    Public Property Giro As Compras.Configuración.Giros.Registro
      Get
        Return elGiro
      End Get
      Set(value As Compras.Configuración.Giros.Registro)
        elGiro = value
      End Set
    End Property

  End Class
End Namespace
