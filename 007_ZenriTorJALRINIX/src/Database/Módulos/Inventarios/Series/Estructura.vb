' Holds one series row of three text fields, along with fixed SQL fragments that name its table
' and columns in several forms: plain, for find dialogs and for reports.
Namespace Database.Módulos.Inventarios.Series
    Public Class Estructura

#Region " Constantes "

        Public Const TableName As String = "invser"
        Public Const ListaCampos As String = "iser_art,iser_ser,iser_suc"
        Public Const ListaCamposForFindRecord As String = "iser_ser AS Serie"
        Public Const ListaCamposForReports As String = "iser_art AS Series_Artículo,iser_ser AS Series_Serie,iser_suc AS Series_EnSucursal"
        ''' <summary>
        ''' These variants contain the literal token [Alias] in both the column prefix and the
        ''' output name. Replacing that one token therefore yields distinct qualified columns for
        ''' each joined table.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].iser_art,[Alias].iser_ser,[Alias].iser_suc"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].iser_ser AS [Alias]_Serie"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].iser_art AS [Alias]_Series_Artículo,[Alias].iser_ser AS [Alias]_Series_Serie,[Alias].iser_suc AS [Alias]_Series_EnSucursal"

#End Region

#Region " Variables Privadas "

        ''' <summary>
        ''' The backing fields start as Nothing because no constructor sets defaults.
        ''' </summary>
        Private _Artículo As String
        Private _Serie As String
        Private _EnSucursal As String

#End Region

#Region " Propiedades "

        Public Property Artículo As String
            Get
                Return Me._Artículo
            End Get
            Set(value As String)
                Me._Artículo = value
            End Set
        End Property

        Public Property Serie As String
            Get
                Return Me._Serie
            End Get
            Set(value As String)
                Me._Serie = value
            End Set
        End Property

        Public Property EnSucursal As String
            Get
                Return Me._EnSucursal
            End Get
            Set(value As String)
                Me._EnSucursal = value
            End Set
        End Property

#End Region

    End Class
End Namespace
