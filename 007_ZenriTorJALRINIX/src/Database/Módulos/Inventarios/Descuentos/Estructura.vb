' Describes the discount table: its name, its eleven column names in several select-list forms,
' and one property per column. Every list names the same columns in the same order as the
' properties are declared, so adding or renaming a column means changing all six lists together
' with the matching field and property.
Namespace Database.Módulos.Inventarios.Descuentos

    Public Class Estructura

        Public Const TableName As String = "invdesc"
        ''' <summary>
        ''' Plain column names, comma separated, in the order the properties are declared.
        ''' </summary>
        Public Const ListaCampos As String = "idsc_cod,idsc_suc,idsc_ord,idsc_clf,idsc_art,idsc_tip,idsc_gir,idsc_reg,idsc_por,idsc_fch_ini,idsc_fch_fin"
        ''' <summary>
        ''' Gives each column a readable output name, such as Código for idsc_cod; the report list
        ''' below differs only in prefixing each name with Descuentos_.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "idsc_cod AS Código,idsc_suc AS Sucursal,idsc_ord AS Orden,idsc_clf AS Clasificación,idsc_art AS Artículo,idsc_tip AS Tipo,idsc_gir AS Giro,idsc_reg AS Registrados,idsc_por AS Porcentaje,idsc_fch_ini AS FechaInicio,idsc_fch_fin AS FechaFinal"
        Public Const ListaCamposForReports As String = "idsc_cod AS Descuentos_Código,idsc_suc AS Descuentos_Sucursal,idsc_ord AS Descuentos_Orden,idsc_clf AS Descuentos_Clasificación,idsc_art AS Descuentos_Artículo,idsc_tip AS Descuentos_Tipo,idsc_gir AS Descuentos_Giro,idsc_reg AS Descuentos_Registrados,idsc_por AS Descuentos_Porcentaje,idsc_fch_ini AS Descuentos_FechaInicio,idsc_fch_fin AS Descuentos_FechaFinal"

        ''' <summary>
        ''' These three lists carry the literal token [Alias] where a table alias belongs, both as
        ''' the column qualifier and at the start of each output name, and only become a usable
        ''' select list once the token is replaced. For example, with the token replaced by d,
        ''' "[Alias].idsc_cod AS [Alias]_Código" reads "d.idsc_cod AS d_Código".
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].idsc_cod,[Alias].idsc_suc,[Alias].idsc_ord,[Alias].idsc_clf,[Alias].idsc_art,[Alias].idsc_tip,[Alias].idsc_gir,[Alias].idsc_reg,[Alias].idsc_por,[Alias].idsc_fch_ini,[Alias].idsc_fch_fin"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].idsc_cod AS [Alias]_Código,[Alias].idsc_suc AS [Alias]_Sucursal,[Alias].idsc_ord AS [Alias]_Orden,[Alias].idsc_clf AS [Alias]_Clasificación,[Alias].idsc_art AS [Alias]_Artículo,[Alias].idsc_tip AS [Alias]_Tipo,[Alias].idsc_gir AS [Alias]_Giro,[Alias].idsc_reg AS [Alias]_Registrados,[Alias].idsc_por AS [Alias]_Porcentaje,[Alias].idsc_fch_ini AS [Alias]_FechaInicio,[Alias].idsc_fch_fin AS [Alias]_FechaFinal"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].idsc_cod AS [Alias]_Descuentos_Código,[Alias].idsc_suc AS [Alias]_Descuentos_Sucursal,[Alias].idsc_ord AS [Alias]_Descuentos_Orden,[Alias].idsc_clf AS [Alias]_Descuentos_Clasificación,[Alias].idsc_art AS [Alias]_Descuentos_Artículo,[Alias].idsc_tip AS [Alias]_Descuentos_Tipo,[Alias].idsc_gir AS [Alias]_Descuentos_Giro,[Alias].idsc_reg AS [Alias]_Descuentos_Registrados,[Alias].idsc_por AS [Alias]_Descuentos_Porcentaje,[Alias].idsc_fch_ini AS [Alias]_Descuentos_FechaInicio,[Alias].idsc_fch_fin AS [Alias]_Descuentos_FechaFinal"

#Region "Propiedades"

        ''' <summary>
        ''' Until set, the fields hold the type defaults: 0 for the numbers, Nothing for the
        ''' strings, False for Registrados and Date.MinValue for both dates.
        ''' </summary>
        Private mCódigo As Integer
        Private mSucursal As String
        Private mOrden As Integer
        Private mClasificación As String
        Private mArtículo As String
        Private mTipo As String
        Private mGiro As String
        Private mRegistrados As Boolean
        ''' <summary>
        ''' Decimal keeps the percentage exact in base ten, without binary floating-point rounding.
        ''' </summary>
        Private mPorcentaje As Decimal
        Private mFechaInicio As Date
        Private mFechaFinal As Date

        ''' <summary>
        ''' Each property passes straight through to its field with no validation or change
        ''' notification, so any value, including Nothing strings or a FechaFinal earlier than
        ''' FechaInicio, is stored as given.
        ''' </summary>
        Public Property Código As Integer
            Get
                Return mCódigo
            End Get
            Set(ByVal value As Integer)
                mCódigo = value
            End Set
        End Property

        Public Property Sucursal As String
            Get
                Return mSucursal
            End Get
            Set(ByVal value As String)
                mSucursal = value
            End Set
        End Property

        Public Property Orden As Integer
            Get
                Return mOrden
            End Get
            Set(ByVal value As Integer)
                mOrden = value
            End Set
        End Property

        Public Property Clasificación As String
            Get
                Return mClasificación
            End Get
            Set(ByVal value As String)
                mClasificación = value
            End Set
        End Property

        Public Property Artículo As String
            Get
                Return mArtículo
            End Get
            Set(ByVal value As String)
                mArtículo = value
            End Set
        End Property

        Public Property Tipo As String
            Get
                Return mTipo
            End Get
            Set(ByVal value As String)
                mTipo = value
            End Set
        End Property

        Public Property Giro As String
            Get
                Return mGiro
            End Get
            Set(ByVal value As String)
                mGiro = value
            End Set
        End Property

        Public Property Registrados As Boolean
            Get
                Return mRegistrados
            End Get
            Set(ByVal value As Boolean)
                mRegistrados = value
            End Set
        End Property

        Public Property Porcentaje As Decimal
            Get
                Return mPorcentaje
            End Get
            Set(ByVal value As Decimal)
                mPorcentaje = value
            End Set
        End Property

        Public Property FechaInicio As Date
            Get
                Return mFechaInicio
            End Get
            Set(ByVal value As Date)
                mFechaInicio = value
            End Set
        End Property

        Public Property FechaFinal As Date
            Get
                Return mFechaFinal
            End Get
            Set(ByVal value As Date)
                mFechaFinal = value
            End Set
        End Property

#End Region

    End Class

End Namespace
