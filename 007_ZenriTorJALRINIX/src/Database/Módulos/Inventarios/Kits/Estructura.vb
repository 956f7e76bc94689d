' Holds the columns and in-memory fields of one kit line: the parent article, its line number, a
' quantity and a component article. The string constants are the column lists that the derived
' record class puts into SELECT statements, in plain, lookup-aliased and report forms.
Namespace Database.Módulos.Inventarios.Kits
    Public Class Estructura
        Public Const TableName As String = "invkit" 'DO NOT TRANSLATE
        Public Const ListaCampos As String = "ikit_art,ikit_ren,ikit_can,ikit_com" 'DO NOT TRANSLATE
        Public Const ListaCamposForFindRecord As String = "ikit_art AS Artículo,ikit_ren AS Renglón,ikit_can AS Cantidad,ikit_com AS Componente" 'DO NOT TRANSLATE
        ''' <summary>
        ''' The report list exposes only the quantity column, aliased so it can sit beside component
        ''' columns in a report.
        ''' </summary>
        Public Const ListaCamposForReports As String = "ikit_can AS Componente_Cantidad" 'DO NOT TRANSLATE
        ''' <summary>
        ''' The WithAlias variants carry a literal [Alias] token as the table prefix and as a prefix
        ''' on each output alias, so one list can serve several joined copies of the table.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].ikit_art,[Alias].ikit_ren,[Alias].ikit_can,[Alias].ikit_com" 'DO NOT TRANSLATE
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].ikit_art AS [Alias]_Artículo,[Alias].ikit_ren AS [Alias]_Renglón,[Alias].ikit_can AS [Alias]_Cantidad,[Alias].ikit_com AS [Alias]_Componente" 'DO NOT TRANSLATE
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].ikit_can AS [Alias]_Componente_Cantidad" 'DO NOT TRANSLATE

        'Nombre de Campos
        '----------------------
        'ikit_art		Artículo
        'ikit_ren		Renglón
        'ikit_can		Cantidad
        'ikit_com		Componente
        '----------------------

        Private mavarArtículo As String
        Private masiRenglón As Short
        Private madecCantidad As Decimal
        ''' <summary>
        ''' The component is held as a full article record; the derived record's parameter binding
        ''' writes only its Código to ikit_com.
        ''' </summary>
        Private maobjComponente As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro

        Public Property Artículo() As String
            Get
                Return mavarArtículo
            End Get
            Set(ByVal value As String)
                mavarArtículo = value
            End Set
        End Property

        Public Property Renglón() As Short
            Get
                Return masiRenglón
            End Get
            Set(ByVal value As Short)
                masiRenglón = value
            End Set
        End Property

        Public Property Cantidad() As Decimal
            Get
                Return madecCantidad
            End Get
            Set(ByVal value As Decimal)
                madecCantidad = value
            End Set
        End Property

        Public Property Componente() As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
            Get
                Return maobjComponente
            End Get
            Set(ByVal value As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro)
                maobjComponente = value
            End Set
        End Property

    End Class
End Namespace
