Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Generales.Usuarios
Public Class Estructura

#Region " Declaraciones "

    Public Const TableName As String = "genusu"

    'Si se agrega un campo a la lista, se debe agregar su equivalente a ListaCamposForFindRecord y a ListaCamposForReports.
    Public Const ListaCampos As String = "gusu_cod,gusu_nom,gusu_pas,gusu_par"

    ''' <summary>
    ''' The find and report lists carry only code and name. gusu_pas and gusu_par appear only in
    ''' ListaCampos and ListaCamposWithAlias.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "gusu_cod AS Código,gusu_nom AS Nombre"
    Public Const ListaCamposForReports As String = "gusu_cod AS Usuario_Código,gusu_nom AS Usuario_Nombre"
    'Cuando se manda un alias de tabla, por ejemplo alcl, entonces preferiblemente que genere el texto de la siguiente manera
    'ListaCampos.Replace("[Alias]", Alias)
    Public Const ListaCamposWithAlias As String = "[Alias].gusu_cod,[Alias].gusu_nom,[Alias].gusu_pas,[Alias].gusu_par"
    ''' <summary>
    ''' Replace [Alias] with the table alias. For example, alcl turns "[Alias].gusu_cod AS
    ''' [Alias]_Código" into "alcl.gusu_cod AS alcl_Código", so columns of joined tables get
    ''' distinct names.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].gusu_cod AS [Alias]_Código,[Alias].gusu_nom AS [Alias]_Nombre"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].gusu_cod AS [Alias]_Usuario_Código,[Alias].gusu_nom AS [Alias]_Usuario_Nombre"

#End Region

#Region " Estructura "

    ''' <summary>
    ''' Código is a String here, unlike the Int16 code in TiposDeCambio.
    ''' </summary>
    Private _Código As String
    Private _Nombre As String
    Private _Contraseña As String
    Private _Parámetros As String

    Public Property Código() As String
        Get
            Return _Código
        End Get
        Set(ByVal value As String)
            _Código = value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return _Nombre
        End Get
        Set(ByVal value As String)
            _Nombre = value
        End Set
    End Property

    Public Property Contraseña() As String
        Get
            Return _Contraseña
        End Get
        Set(ByVal value As String)
            _Contraseña = value
        End Set
    End Property

    Public Property Parámetros() As String
        Get
            Return _Parámetros
        End Get
        Set(ByVal value As String)
            _Parámetros = value
        End Set
    End Property

#End Region

End Class
End Namespace
