' Defines the comcfgtip table name, the column lists used to build its SELECT statements, and the
' Código and Nombre values that Registro inherits. The lists differ only in how columns are
' aliased for records, find grids and reports.
Namespace Database.Módulos.Compras.Configuración.Tipos
Public Class Estructura

#Region " Constantes para la clase. "

    Public Const TableName As String = "comcfgtip"

    ''' <summary>
    ''' Kept unaliased because FillRecordFromDataReader reads the columns by these exact names.
    ''' </summary>
    Public Const ListaCampos As String = "cct_cod,cct_nom"

    Public Const ListaCamposForFindRecord As String = "cct_cod AS Código,cct_nom AS Nombre"
    Public Const ListaCamposForReports As String = "cct_cod AS TipoProveedor_Código,cct_nom AS TipoProveedor_Nombre"

    Public Const ListaCamposWithAlias As String = "[Alias].cct_cod,[Alias].cct_nom"

    ''' <summary>
    ''' [Alias] is literal text here, used both as the table qualifier and as the prefix of each
    ''' output column name.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].cct_cod AS [Alias]_Código,[Alias].cct_nom AS [Alias]_Nombre"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].cct_cod AS [Alias]_TipoProveedor_Código,[Alias].cct_nom AS [Alias]_TipoProveedor_Nombre"

#End Region ' Constantes para la clase.

#Region " Members. "

    Private mCódigo As String
    Private mNombre As String

#End Region ' Members.

#Region " Constructores. "
#End Region ' Constructores.

#Region " Properties. "

    Public Property Código As String
        Get
            Return mCódigo
        End Get
        Set(ByVal Value As String)
            mCódigo = Value
        End Set
    End Property

    Public Property Nombre As String
        Get
            Return mNombre
        End Get
        Set(ByVal Value As String)
            mNombre = Value
        End Set
    End Property

#End Region ' Properties.

End Class
End Namespace
