' Defines a table name, several column lists for that table, and a plain class holding one row's
' values. The plain list names every column. The lookup and report lists rename columns to
' readable labels and leave out gsuc_app_cli. The alias variants put the literal token [Alias]
' before each column. The properties are bare getters and setters with no checks.
Namespace Database.Módulos.Generales.Sucursales
Public Class Estructura

    ''' <summary>
    ''' Every field starts as Nothing, including Domicilio, so code reading a new object must handle
    ''' null text and a missing address.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Const TableName As String = "gensuc"

    ''' <summary>
    ''' Nine of these columns, gsuc_cal through gsuc_pai, have no property of their own; the class
    ''' exposes a single Domicilio value for the address instead.
    ''' </summary>
    Public Const ListaCampos As String = "gsuc_cod,gsuc_nom,gsuc_cal,gsuc_num_ext,gsuc_num_int,gsuc_col,gsuc_cp,gsuc_ciu,gsuc_mun,gsuc_est,gsuc_pai,gsuc_tel1,gsuc_tel2,gsuc_app_cli"

    ''' <summary>
    ''' This list has thirteen columns against fourteen in ListaCampos: gsuc_app_cli is omitted, so
    ''' a table loaded with this list has no column for ClienteParaAplicaciones.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "gsuc_cod AS Código,gsuc_nom AS Nombre,gsuc_cal AS Calle,gsuc_num_ext AS NúmeroExterior,gsuc_num_int AS NúmeroInterior,gsuc_col AS Colonia,gsuc_cp AS CódigoPostal,gsuc_ciu AS Ciudad,gsuc_mun AS Municipio,gsuc_est AS Estado,gsuc_pai AS País,gsuc_tel1 AS Teléfono1,gsuc_tel2 AS Teléfono2"

    ''' <summary>
    ''' Same thirteen columns as the lookup list, each label prefixed with Sucursal_, for example
    ''' gsuc_nom becomes Sucursal_Nombre.
    ''' </summary>
    Public Const ListaCamposForReports As String = "gsuc_cod AS Sucursal_Código,gsuc_nom AS Sucursal_Nombre,gsuc_cal AS Sucursal_Calle,gsuc_num_ext AS Sucursal_NúmeroExterior,gsuc_num_int AS Sucursal_NúmeroInterior,gsuc_col AS Sucursal_Colonia,gsuc_cp AS Sucursal_CódigoPostal,gsuc_ciu AS Sucursal_Ciudad,gsuc_mun AS Sucursal_Municipio,gsuc_est AS Sucursal_Estado,gsuc_pai AS Sucursal_País,gsuc_tel1 AS Sucursal_Teléfono1,gsuc_tel2 AS Sucursal_Teléfono2"

    ''' <summary>
    ''' The token [Alias] is literal text in this constant, and nothing in this class replaces it.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].gsuc_cod,[Alias].gsuc_nom,[Alias].gsuc_cal,[Alias].gsuc_num_ext,[Alias].gsuc_num_int,[Alias].gsuc_col,[Alias].gsuc_cp,[Alias].gsuc_ciu,[Alias].gsuc_mun,[Alias].gsuc_est,[Alias].gsuc_pai,[Alias].gsuc_tel1,[Alias].gsuc_tel2,[Alias].gsuc_app_cli"

    ''' <summary>
    ''' Labels also begin with the token, for example [Alias].gsuc_nom AS [Alias]_Nombre.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].gsuc_cod AS [Alias]_Código,[Alias].gsuc_nom AS [Alias]_Nombre,[Alias].gsuc_cal AS [Alias]_Calle,[Alias].gsuc_num_ext AS [Alias]_NúmeroExterior,[Alias].gsuc_num_int AS [Alias]_NúmeroInterior,[Alias].gsuc_col AS [Alias]_Colonia,[Alias].gsuc_cp AS [Alias]_CódigoPostal,[Alias].gsuc_ciu AS [Alias]_Ciudad,[Alias].gsuc_mun AS [Alias]_Municipio,[Alias].gsuc_est AS [Alias]_Estado,[Alias].gsuc_pai AS [Alias]_País,[Alias].gsuc_tel1 AS [Alias]_Teléfono1,[Alias].gsuc_tel2 AS [Alias]_Teléfono2"

    Public Const ListaCamposForReportsWithAlias As String = "[Alias].gsuc_cod AS [Alias]_Sucursal_Código,[Alias].gsuc_nom AS [Alias]_Sucursal_Nombre,[Alias].gsuc_cal AS [Alias]_Sucursal_Calle,[Alias].gsuc_num_ext AS [Alias]_Sucursal_NúmeroExterior,[Alias].gsuc_num_int AS [Alias]_Sucursal_NúmeroInterior,[Alias].gsuc_col AS [Alias]_Sucursal_Colonia,[Alias].gsuc_cp AS [Alias]_Sucursal_CódigoPostal,[Alias].gsuc_ciu AS [Alias]_Sucursal_Ciudad,[Alias].gsuc_mun AS [Alias]_Sucursal_Municipio,[Alias].gsuc_est AS [Alias]_Sucursal_Estado,[Alias].gsuc_pai AS [Alias]_Sucursal_País,[Alias].gsuc_tel1 AS [Alias]_Sucursal_Teléfono1,[Alias].gsuc_tel2 AS [Alias]_Sucursal_Teléfono2"

    ''' <summary>
    ''' The code is kept as text in this class, not as a number.
    ''' </summary>
    Private sCódigo As String
    Private sNombre As String
    Private sDomicilio As ZenriTor.JALRINIX.Bases.Templates.Domicilio
    Private sTeléfono1 As String
    Private sTeléfono2 As String
    Private sClienteParaAplicaciones As String

    Public Property Código As String
        Get
            Return sCódigo
        End Get
        Set(value As String)
            sCódigo = value
        End Set
    End Property

    Public Property Nombre As String
        Get
            Return sNombre
        End Get
        Set(value As String)
            sNombre = value
        End Set
    End Property

    Public Property Domicilio As ZenriTor.JALRINIX.Bases.Templates.Domicilio
        Get
            Return sDomicilio
        End Get
        Set(value As ZenriTor.JALRINIX.Bases.Templates.Domicilio)
            sDomicilio = value
        End Set
    End Property

    Public Property Teléfono1 As String
        Get
            Return sTeléfono1
        End Get
        Set(value As String)
            sTeléfono1 = value
        End Set
    End Property

    Public Property Teléfono2 As String
        Get
            Return sTeléfono2
        End Get
        Set(value As String)
            sTeléfono2 = value
        End Set
    End Property

    Public Property ClienteParaAplicaciones As String
        Get
            Return sClienteParaAplicaciones
        End Get
        Set(value As String)
            sClienteParaAplicaciones = value
        End Set
    End Property

End Class
End Namespace
