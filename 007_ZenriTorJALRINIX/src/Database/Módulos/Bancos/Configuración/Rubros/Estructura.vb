' Declares the rubros table name, the column lists used by the different SELECT variants, and the
' two values of one row, which Registro inherits.
Namespace Database.Módulos.Bancos.Configuración.Rubros

  Public Class Estructura

    ' Constantes públicas
    Public Const TableName As String = "bancfgrub"
    Public Const ListaCampos As String = "bcr_cod,bcr_nom"
    ''' <summary>
    ''' The find-record list renames the columns to Código and Nombre, which become the column names
    ''' of a DataTable loaded from this query.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "bcr_cod AS Código,bcr_nom AS Nombre"
    Public Const ListaCamposForReports As String = "bcr_cod AS Rubro_Código,bcr_nom AS Rubro_Nombre"
    ''' <summary>
    ''' The WithAlias lists carry the literal token [Alias] both before each column and inside the
    ''' output names; no substitution happens in this class.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].bcr_cod,[Alias].bcr_nom"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].bcr_cod AS [Alias]_Código,[Alias].bcr_nom AS [Alias]_Nombre"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].bcr_cod AS [Alias]_Rubro_Código,[Alias].bcr_nom AS [Alias]_Rubro_Nombre"

    ' Variables privadas
    Private IdentificadorCódigo As String
    Private IdentificadorNombre As String

    ' Propiedades públicas
    Public Property Código() As String
      Get
        Return IdentificadorCódigo
      End Get
      Set(ByVal value As String)
        IdentificadorCódigo = value
      End Set
    End Property
    Public Property Nombre() As String
      Get
        Return IdentificadorNombre
      End Get
      Set(ByVal value As String)
        IdentificadorNombre = value
      End Set
    End Property

  End Class

End Namespace
