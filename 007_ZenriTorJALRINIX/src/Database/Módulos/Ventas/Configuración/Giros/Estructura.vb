' Defines the column lists used to query the vencfggir table and the two string fields of a row,
' Código and Nombre, which Registro inherits. ListaCampos is the default select list.
' ListaCamposForFindRecord renames the columns to Código and Nombre for the lookup table.
Namespace Database.Módulos.Ventas.Configuración.Giros

    Public Class Estructura
        Public Const TableName As String = "vencfggir"
        Public Const ListaCampos As String = "vcg_cod,vcg_nom"
        Public Const ListaCamposForFindRecord As String = "vcg_cod AS Código,vcg_nom AS Nombre"
        Public Const ListaCamposForReports As String = "vcg_cod AS GiroCliente_Código,vcg_nom AS GiroCliente_Nombre"
        ''' <summary>
        ''' The WithAlias variants hold the literal token [Alias] where a table prefix goes, in
        ''' front of each column and each output name.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].vcg_cod,[Alias].vcg_nom"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vcg_cod AS [Alias]_Código,[Alias].vcg_nom AS [Alias]_Nombre"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].vcg_cod AS [Alias]_GiroCliente_Código,[Alias].vcg_nom AS [Alias]_GiroCliente_Nombre"

        Private _Código As String
        Private _Nombre As String

        Public Property Código As String
            Get
                Return _Código
            End Get
            Set(value As String)
                _Código = value
            End Set
        End Property

        Public Property Nombre As String
            Get
                Return _Nombre
            End Get
            Set(value As String)
                _Nombre = value
            End Set
        End Property

    End Class

End Namespace
