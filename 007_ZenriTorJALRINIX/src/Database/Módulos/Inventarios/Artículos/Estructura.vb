' Describes one article row of the invart table. Constants hold the table name and the
' comma-separated column lists used to build queries, and properties hold the values of one
' article. The column order in ListaCampos follows the property order from Código to
' BloquearMovimientos. Foreign references are kept as Clasificaciones, Sat.Producto and Sat.Unidad
' registro objects rather than raw codes. The properties after the auxiliary marker have no invart
' column and must be filled by other code. Every property is a plain field accessor with no
' validation, so ranges and nulls are left to whatever reads and writes rows.
Namespace Database.Módulos.Inventarios.Artículos

    Public Class Estructura

        ' Propiedades de la tabla.
        Public Const TableName As String = "invart"
        ''' <summary>
        ''' Lists the 21 invart columns, one for each table field property below and in the same
        ''' order. Adding a column means adding it here, in ListaCamposWithAlias and in a matching
        ''' property.
        ''' </summary>
        Public Const ListaCampos As String = "iart_cod,iart_clf,iart_nom,iart_uni_com,iart_uni_ven,iart_fac_con,iart_cos,iart_imp_com,iart_imp_ven,iart_es_mod,iart_con_exi,iart_es_kit,iart_sat_pro,iart_sat_uni,iart_des,iart_mar,iart_con_ser,iart_eti,iart_lng_ser,iart_exi_blo,iart_blo_mov"
        ''' <summary>
        ''' Besides invart columns, this list names iclf_nom and ilpr_pre, which are not invart
        ''' columns, so a query using it must bring those in from other tables. IFNULL turns a
        ''' missing price into 0, so an article with no price value shows Precio as 0.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "iart_cod AS Código,iclf_nom AS Clasificación,iart_nom AS Nombre,iart_uni_com AS UnidadDeCompra,iart_uni_ven AS UnidadDeVenta,iart_fac_con AS FactorDeConversión,iart_cos AS Costo,IFNULL(ilpr_pre,0) AS Precio"
        ''' <summary>
        ''' Renames each column with an Artículo_ prefix, so iart_cod becomes Artículo_Código. It
        ''' leaves out the classification, tax and SAT columns.
        ''' </summary>
        Public Const ListaCamposForReports As String = "iart_cod AS Artículo_Código,iart_nom AS Artículo_Nombre,iart_uni_com AS Artículo_UnidadDeCompra,iart_uni_ven AS Artículo_UnidadDeVenta,iart_fac_con AS Artículo_FactorDeConversión,iart_cos AS Artículo_Costo,iart_es_mod AS Artículo_EsModificable,iart_con_exi AS Artículo_ControlDeExistencias,iart_es_kit AS Artículo_EsKit,iart_des AS Artículo_Descripción,iart_mar AS Artículo_Marca,iart_con_ser AS Artículo_ControlDeSeries,iart_eti AS Artículo_Etiquetable,iart_lng_ser AS Artículo_LongitudDeSeries,iart_exi_blo AS Artículo_ExistenciaBloqueada,iart_blo_mov AS Artículo_BloquearMovimientos"
        ''' <summary>
        ''' [Alias] is literal placeholder text, not valid SQL, and has to be replaced with a real
        ''' table alias before the text is run. The first fourteen columns keep their raw names and
        ''' the last seven get new names such as Descripción, so result columns must be read under
        ''' both naming schemes.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].iart_cod,[Alias].iart_clf,[Alias].iart_nom,[Alias].iart_uni_com,[Alias].iart_uni_ven,[Alias].iart_fac_con,[Alias].iart_cos,[Alias].iart_imp_com,[Alias].iart_imp_ven,[Alias].iart_es_mod,[Alias].iart_con_exi,[Alias].iart_es_kit,[Alias].iart_sat_pro,[Alias].iart_sat_uni,[Alias].iart_des AS Descripción,[Alias].iart_mar AS Marca,[Alias].iart_con_ser AS ControlDeSeries,[Alias].iart_eti AS Etiquetable,[Alias].iart_lng_ser AS LongitudDeSeries,[Alias].iart_exi_blo AS ExistenciaBloqueada,[Alias].iart_blo_mov AS BloquearMovimientos"
        ''' <summary>
        ''' Only invart columns get the [Alias] qualifier; iclf_nom and ilpr_pre stay unqualified
        ''' and resolve against whatever tables the query joins. Output names are prefixed as well,
        ''' so alias A gives A_Código and A_Precio.
        ''' </summary>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].iart_cod AS [Alias]_Código,iclf_nom AS [Alias]_Clasificación,[Alias].iart_nom AS [Alias]_Nombre,[Alias].iart_uni_com AS [Alias]_UnidadDeCompra,[Alias].iart_uni_ven AS [Alias]_UnidadDeVenta,[Alias].iart_fac_con AS [Alias]_FactorDeConversión,[Alias].iart_cos AS [Alias]_Costo,IFNULL(ilpr_pre,0) AS [Alias]_Precio"
        ''' <summary>
        ''' Holds the same columns as ListaCamposForReports, with the alias in both the qualifier
        ''' and the output name. For example, alias A yields A_Artículo_Código, so two article rows
        ''' can sit side by side in one result.
        ''' </summary>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].iart_cod AS [Alias]_Artículo_Código,[Alias].iart_nom AS [Alias]_Artículo_Nombre,[Alias].iart_uni_com AS [Alias]_Artículo_UnidadDeCompra,[Alias].iart_uni_ven AS [Alias]_Artículo_UnidadDeVenta,[Alias].iart_fac_con AS [Alias]_Artículo_FactorDeConversión,[Alias].iart_cos AS [Alias]_Artículo_Costo,[Alias].iart_es_mod AS [Alias]_Artículo_EsModificable,[Alias].iart_con_exi AS [Alias]_Artículo_ControlDeExistencias,[Alias].iart_es_kit AS [Alias]_Artículo_EsKit,[Alias].iart_des AS [Alias]_Artículo_Descripción,[Alias].iart_mar AS [Alias]_Artículo_Marca,[Alias].iart_con_ser AS [Alias]_Artículo_ControlDeSeries,[Alias].iart_eti AS [Alias]_Artículo_Etiquetable,[Alias].iart_lng_ser AS [Alias]_Artículo_LongitudDeSeries,[Alias].iart_exi_blo AS [Alias]_Artículo_ExistenciaBloqueada,[Alias].iart_blo_mov AS [Alias]_Artículo_BloquearMovimientos"

        ' Campos de la tabla.
        Private mCódigo As String
        ''' <summary>
        ''' Key column iart_cod; the setter stores any string, including Nothing or empty, without
        ''' checks.
        ''' </summary>
        Public Property Código() As String
            Get
                Return mCódigo
            End Get
            Set(ByVal value As String)
                mCódigo = value
            End Set
        End Property
        Private mClasificación As Clasificaciones.Registro
        ''' <summary>
        ''' Holds the whole classification registro behind iart_clf and stays Nothing until
        ''' assigned.
        ''' </summary>
        Public Property Clasificación() As Clasificaciones.Registro
            Get
                Return mClasificación
            End Get
            Set(ByVal value As Clasificaciones.Registro)
                mClasificación = value
            End Set
        End Property
        Private mNombre As String
        Public Property Nombre() As String
            Get
                Return mNombre
            End Get
            Set(ByVal value As String)
                mNombre = value
            End Set
        End Property
        Private mUnidadDeCompra As String
        Public Property UnidadDeCompra() As String
            Get
                Return mUnidadDeCompra
            End Get
            Set(ByVal value As String)
                mUnidadDeCompra = value
            End Set
        End Property
        Private mUnidadDeVenta As String
        Public Property UnidadDeVenta() As String
            Get
                Return mUnidadDeVenta
            End Get
            Set(ByVal value As String)
                mUnidadDeVenta = value
            End Set
        End Property
        ''' <summary>
        ''' Stored as Decimal so fractional factors keep exact precision; zero and negative values
        ''' are not rejected.
        ''' </summary>
        Private mFactorDeConversión As Decimal
        Public Property FactorDeConversión() As Decimal
            Get
                Return mFactorDeConversión
            End Get
            Set(ByVal value As Decimal)
                mFactorDeConversión = value
            End Set
        End Property
        Private mCosto As Decimal
        Public Property Costo() As Decimal
            Get
                Return mCosto
            End Get
            Set(ByVal value As Decimal)
                mCosto = value
            End Set
        End Property
        ''' <summary>
        ''' Purchase and sale taxes for iart_imp_com and iart_imp_ven are plain Decimals with no
        ''' range enforced.
        ''' </summary>
        Private mImpuestoDeCompra As Decimal
        Public Property ImpuestoDeCompra() As Decimal
            Get
                Return mImpuestoDeCompra
            End Get
            Set(ByVal value As Decimal)
                mImpuestoDeCompra = value
            End Set
        End Property
        Private mImpuestoDeVenta As Decimal
        Public Property ImpuestoDeVenta() As Decimal
            Get
                Return mImpuestoDeVenta
            End Get
            Set(ByVal value As Decimal)
                mImpuestoDeVenta = value
            End Set
        End Property
        Private mEsModificable As Boolean
        Public Property EsModificable() As Boolean
            Get
                Return mEsModificable
            End Get
            Set(ByVal value As Boolean)
                mEsModificable = value
            End Set
        End Property
        Private mControlDeExistencias As Boolean
        Public Property ControlDeExistencias() As Boolean
            Get
                Return mControlDeExistencias
            End Get
            Set(ByVal value As Boolean)
                mControlDeExistencias = value
            End Set
        End Property
        Private mEsKit As Boolean
        Public Property EsKit() As Boolean
            Get
                Return mEsKit
            End Get
            Set(ByVal value As Boolean)
                mEsKit = value
            End Set
        End Property
        ''' <summary>
        ''' SAT product and unit references for iart_sat_pro and iart_sat_uni are held as registro
        ''' objects and default to Nothing.
        ''' </summary>
        Private mSatProducto As Sat.Producto.Registro
        Public Property SatProducto() As Sat.Producto.Registro
            Get
                Return mSatProducto
            End Get
            Set(ByVal value As Sat.Producto.Registro)
                mSatProducto = value
            End Set
        End Property
        Private mSatUnidad As Sat.Unidad.Registro
        Public Property SatUnidad() As Sat.Unidad.Registro
            Get
                Return mSatUnidad
            End Get
            Set(ByVal value As Sat.Unidad.Registro)
                mSatUnidad = value
            End Set
        End Property
        Private mDescripción As String
        Public Property Descripción() As String
            Get
                Return mDescripción
            End Get
            Set(ByVal value As String)
                mDescripción = value
            End Set
        End Property
        Private mMarca As String
        Public Property Marca() As String
            Get
                Return mMarca
            End Get
            Set(ByVal value As String)
                mMarca = value
            End Set
        End Property
        Private mControlDeSeries As Boolean
        Public Property ControlDeSeries() As Boolean
            Get
                Return mControlDeSeries
            End Get
            Set(ByVal value As Boolean)
                mControlDeSeries = value
            End Set
        End Property
        Private mEtiquetable As Boolean
        Public Property Etiquetable() As Boolean
            Get
                Return mEtiquetable
            End Get
            Set(ByVal value As Boolean)
                mEtiquetable = value
            End Set
        End Property
        ''' <summary>
        ''' Short limits iart_lng_ser to the range -32768 to 32767; negative lengths are not
        ''' rejected.
        ''' </summary>
        Private mLongitudDeSeries As Short
        Public Property LongitudDeSeries() As Short
            Get
                Return mLongitudDeSeries
            End Get
            Set(ByVal value As Short)
                mLongitudDeSeries = value
            End Set
        End Property
        ''' <summary>
        ''' Decimal quantity for iart_exi_blo, with no check against the stock held in Existencias.
        ''' </summary>
        Private mExistenciaBloqueada As Decimal
        Public Property ExistenciaBloqueada() As Decimal
            Get
                Return mExistenciaBloqueada
            End Get
            Set(ByVal value As Decimal)
                mExistenciaBloqueada = value
            End Set
        End Property
        ''' <summary>
        ''' Enum-typed, so a value read from iart_blo_mov has to be converted to
        ''' TipoArtículosBloqueoMovimientosEnum. The setter accepts numbers that are not defined
        ''' members of that enum.
        ''' </summary>
        Private mBloquearMovimientos As Global.ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoArtículosBloqueoMovimientosEnum
        Public Property BloquearMovimientos() As Global.ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoArtículosBloqueoMovimientosEnum
            Get
                Return mBloquearMovimientos
            End Get
            Set(ByVal value As Global.ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoArtículosBloqueoMovimientosEnum)
                mBloquearMovimientos = value
            End Set
        End Property

        ' Propiedades auxiliares.
        Private mExistencias As Inventarios.Existencias.Registro
        ''' <summary>
        ''' From here down, properties have no column in ListaCampos, so they are not filled from
        ''' invart through that list.
        ''' </summary>
        Public Property Existencias() As Inventarios.Existencias.Registro
            Get
                Return mExistencias
            End Get
            Set(ByVal value As Inventarios.Existencias.Registro)
                mExistencias = value
            End Set
        End Property
        Private mPrecio As Decimal
        ''' <summary>
        ''' Shares its name with the Precio alias of ListaCamposForFindRecord, which comes from
        ''' ilpr_pre and not from invart.
        ''' </summary>
        Public Property Precio() As Decimal
            Get
                Return mPrecio
            End Get
            Set(ByVal value As Decimal)
                mPrecio = value
            End Set
        End Property
        Private mPrecioNeto As Decimal
        ''' <summary>
        ''' Kept apart from Precio; nothing here derives it from Precio and the tax fields.
        ''' </summary>
        Public Property PrecioNeto() As Decimal
            Get
                Return mPrecioNeto
            End Get
            Set(ByVal value As Decimal)
                mPrecioNeto = value
            End Set
        End Property
        Private mParámetrosEspeciales As Comunes.ParámetrosEspeciales.Registro
        ''' <summary>
        ''' Reference-type auxiliary value that stays Nothing until set.
        ''' </summary>
        Public Property ParámetrosEspeciales() As Comunes.ParámetrosEspeciales.Registro
            Get
                Return mParámetrosEspeciales
            End Get
            Set(ByVal value As Comunes.ParámetrosEspeciales.Registro)
                mParámetrosEspeciales = value
            End Set
        End Property

    End Class
End Namespace
