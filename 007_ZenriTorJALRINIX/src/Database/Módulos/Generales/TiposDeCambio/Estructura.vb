Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Generales.TiposDeCambio
Public Class Estructura

#Region " Declaraciones "

    Public Const TableName As String = "gentc"

    'Si se agrega un campo a la lista, se debe agregar su equivalente a ListaCamposForFindRecord y a ListaCamposForReports.
    Public Const ListaCampos As String = "gtc_cod,gtc_nom,gtc_tc"

    ''' <summary>
    ''' The TiposDeCambio_ prefix keeps these report columns distinct from the report columns of
    ''' other tables.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "gtc_cod AS Código,gtc_nom AS Nombre,gtc_tc AS TipoDeCambio"
    Public Const ListaCamposForReports As String = "gtc_cod AS TiposDeCambio_Código,gtc_nom AS TiposDeCambio_Nombre,gtc_tc AS TiposDeCambio_TipoDeCambio"
    'Cuando se manda un alias de tabla, por ejemplo alcl, entonces preferiblemente que genere el texto de la siguiente manera
    'ListaCampos.Replace("[Alias]", Alias)
    Public Const ListaCamposWithAlias As String = "[Alias].gtc_cod,[Alias].gtc_nom,[Alias].gtc_tc"
    ''' <summary>
    ''' Replace [Alias] with the table alias. With alcl, "[Alias].gtc_tc AS [Alias]_TipoDeCambio"
    ''' becomes "alcl.gtc_tc AS alcl_TipoDeCambio".
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].gtc_cod AS [Alias]_Código,[Alias].gtc_nom AS [Alias]_Nombre,[Alias].gtc_tc AS [Alias]_TipoDeCambio"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].gtc_cod AS [Alias]_TiposDeCambio_Código,[Alias].gtc_nom AS [Alias]_TiposDeCambio_Nombre,[Alias].gtc_tc AS [Alias]_TiposDeCambio_TipoDeCambio"

#End Region

#Region " Estructura "

    ''' <summary>
    ''' Int16 limits codes to -32768..32767. The CType in FillRecordFromDataReader fails on a stored
    ''' value outside that range.
    ''' </summary>
    Private _Código As Int16
    Private _Nombre As String
    ''' <summary>
    ''' Decimal keeps rates exact, so the &lt;&gt; check in GetSentenciaUpdate detects real changes
    ''' without rounding noise.
    ''' </summary>
    Private _TipoDeCambio As Decimal

    Public Property Código() As Int16
        Get
            Return _Código
        End Get
        Set(ByVal value As Int16)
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

    Public Property TipoDeCambio() As Decimal
        Get
            Return _TipoDeCambio
        End Get
        Set(ByVal value As Decimal)
            _TipoDeCambio = value
        End Set
    End Property

#End Region

End Class
End Namespace
