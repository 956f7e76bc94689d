' Describes one point-of-sale document row in the pvtadoc table, pairing SQL column-list constants
' with a property bag that holds one row's values. The constant lists name the same columns in the
' same relative order. They differ in which columns they include and in the output names they
' give, and the WithAlias forms add a literal [Alias] token as table qualifier. The properties
' only store and return what is assigned; none reads the database or validates values, so filling
' them from query results is left to the caller.
Namespace Database.Módulos.PuntoDeVenta.Documentos
    Public Class Estructura
        ''' <summary>
        ''' All columns in the lists below carry the pvdoc_ prefix of this table.
        ''' </summary>
        Public Const TableName As String = "pvtadoc"
#Region "Campos - Use una sola línea larga para cada uno de los campos"
        ''' <summary>
        ''' Full set of 13 columns, beginning with the branch column pvdoc_suc; the other lists
        ''' follow this same order, so a new column belongs in each list at the matching position.
        ''' </summary>
        Public Const ListaCampos As String = "pvdoc_suc,pvdoc_ref_tip,pvdoc_ref_fol,pvdoc_caj,pvdoc_tip,pvdoc_fol,pvdoc_fch,pvdoc_nom,pvdoc_pag_efe,pvdoc_pag_tar,pvdoc_pag_tb,pvdoc_pag_td,pvdoc_pag_cam"
        ''' <summary>
        ''' Leaves out pvdoc_suc, giving 12 columns, and renames each column to its matching
        ''' property name, for example pvdoc_pag_td AS PagoDébito, so result column names equal
        ''' property names.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "pvdoc_ref_tip AS ReferenciaTipo,pvdoc_ref_fol AS ReferenciaFolio,pvdoc_caj AS Caja,pvdoc_tip AS Tipo,pvdoc_fol AS Folio,pvdoc_fch AS Fecha,pvdoc_nom AS Nombre,pvdoc_pag_efe AS PagoEfectivo,pvdoc_pag_tar AS PagoTarjeta,pvdoc_pag_tb AS PagoTransferencia,pvdoc_pag_td AS PagoDébito,pvdoc_pag_cam AS PagoCambio"
        ''' <summary>
        ''' Drops the branch column and both reference columns, leaving 10, and prefixes each output
        ''' name with Ticket_, for example pvdoc_fch AS Ticket_Fecha.
        ''' </summary>
        Public Const ListaCamposForReports As String = "pvdoc_caj AS Ticket_Caja,pvdoc_tip AS Ticket_Tipo,pvdoc_fol AS Ticket_Folio,pvdoc_fch AS Ticket_Fecha,pvdoc_nom AS Ticket_Nombre,pvdoc_pag_efe AS Ticket_PagoEfectivo,pvdoc_pag_tar AS Ticket_PagoTarjeta,pvdoc_pag_tb AS Ticket_PagoTransferencia,pvdoc_pag_td AS Ticket_PagoDébito,pvdoc_pag_cam AS Ticket_PagoCambio"
        ''' <summary>
        ''' Same 13 columns as ListaCampos, each qualified by the literal [Alias] token.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].pvdoc_suc,[Alias].pvdoc_ref_tip,[Alias].pvdoc_ref_fol,[Alias].pvdoc_caj,[Alias].pvdoc_tip,[Alias].pvdoc_fol,[Alias].pvdoc_fch,[Alias].pvdoc_nom,[Alias].pvdoc_pag_efe,[Alias].pvdoc_pag_tar,[Alias].pvdoc_pag_tb,[Alias].pvdoc_pag_td,[Alias].pvdoc_pag_cam"
        ''' <summary>
        ''' [Alias] appears both as the qualifier and at the start of each output name, so replacing
        ''' it with X turns pvdoc_caj into X.pvdoc_caj AS X_Caja, and names from differently aliased
        ''' copies of the table stay distinct.
        ''' </summary>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].pvdoc_ref_tip AS [Alias]_ReferenciaTipo,[Alias].pvdoc_ref_fol AS [Alias]_ReferenciaFolio,[Alias].pvdoc_caj AS [Alias]_Caja,[Alias].pvdoc_tip AS [Alias]_Tipo,[Alias].pvdoc_fol AS [Alias]_Folio,[Alias].pvdoc_fch AS [Alias]_Fecha,[Alias].pvdoc_nom AS [Alias]_Nombre,[Alias].pvdoc_pag_efe AS [Alias]_PagoEfectivo,[Alias].pvdoc_pag_tar AS [Alias]_PagoTarjeta,[Alias].pvdoc_pag_tb AS [Alias]_PagoTransferencia,[Alias].pvdoc_pag_td AS [Alias]_PagoDébito,[Alias].pvdoc_pag_cam AS [Alias]_PagoCambio"
        ''' <summary>
        ''' With X for [Alias], pvdoc_fol becomes X.pvdoc_fol AS X_Ticket_Folio.
        ''' </summary>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].pvdoc_caj AS [Alias]_Ticket_Caja,[Alias].pvdoc_tip AS [Alias]_Ticket_Tipo,[Alias].pvdoc_fol AS [Alias]_Ticket_Folio,[Alias].pvdoc_fch AS [Alias]_Ticket_Fecha,[Alias].pvdoc_nom AS [Alias]_Ticket_Nombre,[Alias].pvdoc_pag_efe AS [Alias]_Ticket_PagoEfectivo,[Alias].pvdoc_pag_tar AS [Alias]_Ticket_PagoTarjeta,[Alias].pvdoc_pag_tb AS [Alias]_Ticket_PagoTransferencia,[Alias].pvdoc_pag_td AS [Alias]_Ticket_PagoDébito,[Alias].pvdoc_pag_cam AS [Alias]_Ticket_PagoCambio"
#End Region
        ''' <summary>
        ''' Holds the whole branch record rather than the pvdoc_suc value stored in the table;
        ''' Nothing until assigned.
        ''' </summary>
        Private _sucursal As Generales.Sucursales.Registro
        ''' <summary>
        ''' ReferenciaTipo and ReferenciaFolio correspond to pvdoc_ref_tip and pvdoc_ref_fol.
        ''' </summary>
        Private _referenciaTipo As Short
        Private _referenciaFolio As String
        Private _caja As String
        ''' <summary>
        ''' Movement-type record standing for pvdoc_tip, held as an object like the branch.
        ''' </summary>
        Private _tipo As Configuración.Movimientos.Registro
        Private _folio As String
        ''' <summary>
        ''' Date.MinValue when never set.
        ''' </summary>
        Private _fecha As Date
        Private _nombre As String
        ''' <summary>
        ''' Payment amounts by method, plus the change in _pagoCambio; all start at 0, and no
        ''' property checks that they add up or are non-negative.
        ''' </summary>
        Private _pagoEfectivo As Decimal
        Private _pagoTarjeta As Decimal
        Private _pagoTransferencia As Decimal
        Private _pagoDébito As Decimal
        Private _pagoCambio As Decimal
        ''' <summary>
        ''' Remisión and Pago have no column in any list above, so the column lists alone never fill
        ''' them.
        ''' </summary>
        Private _remisión As Ventas.Documentos.Registro
        Private _pago As Ventas.Documentos.Registro
        ''' <summary>
        ''' Like every property here, Sucursal stores and returns the reference as given, with no
        ''' null check.
        ''' </summary>
        Public Property Sucursal As Generales.Sucursales.Registro
            Get
                Return _sucursal
            End Get
            Set(ByVal value As Generales.Sucursales.Registro)
                _sucursal = value
            End Set
        End Property
        Public Property ReferenciaTipo As Short
            Get
                Return _referenciaTipo
            End Get
            Set(ByVal value As Short)
                _referenciaTipo = value
            End Set
        End Property
        Public Property ReferenciaFolio As String
            Get
                Return _referenciaFolio
            End Get
            Set(ByVal value As String)
                _referenciaFolio = value
            End Set
        End Property
        Public Property Caja As String
            Get
                Return _caja
            End Get
            Set(value As String)
                _caja = value
            End Set
        End Property
        Public Property Tipo As Configuración.Movimientos.Registro
            Get
                Return _tipo
            End Get
            Set(ByVal value As Configuración.Movimientos.Registro)
                _tipo = value
            End Set
        End Property
        Public Property Folio As String
            Get
                Return _folio
            End Get
            Set(ByVal value As String)
                _folio = value
            End Set
        End Property
        Public Property Fecha As Date
            Get
                Return _fecha
            End Get
            Set(ByVal value As Date)
                _fecha = value
            End Set
        End Property
        Public Property Nombre As String
            Get
                Return _nombre
            End Get
            Set(value As String)
                _nombre = value
            End Set
        End Property
        ''' <summary>
        ''' PagoEfectivo through PagoCambio map to pvdoc_pag_efe, pvdoc_pag_tar, pvdoc_pag_tb,
        ''' pvdoc_pag_td and pvdoc_pag_cam in that order.
        ''' </summary>
        Public Property PagoEfectivo As Decimal
            Get
                Return _pagoEfectivo
            End Get
            Set(value As Decimal)
                _pagoEfectivo = value
            End Set
        End Property
        Public Property PagoTarjeta As Decimal
            Get
                Return _pagoTarjeta
            End Get
            Set(value As Decimal)
                _pagoTarjeta = value
            End Set
        End Property
        Public Property PagoTransferencia As Decimal
            Get
                Return _pagoTransferencia
            End Get
            Set(value As Decimal)
                _pagoTransferencia = value
            End Set
        End Property
        Public Property PagoDébito As Decimal
            Get
                Return _pagoDébito
            End Get
            Set(ByVal value As Decimal)
                _pagoDébito = value
            End Set
        End Property
        Public Property PagoCambio As Decimal
            Get
                Return _pagoCambio
            End Get
            Set(value As Decimal)
                _pagoCambio = value
            End Set
        End Property
        ''' <summary>
        ''' Remisión and Pago are both sales document records of the same type, kept alongside the
        ''' ticket values.
        ''' </summary>
        Public Property Remisión As Ventas.Documentos.Registro
            Get
                Return _remisión
            End Get
            Set(value As Ventas.Documentos.Registro)
                _remisión = value
            End Set
        End Property
        Public Property Pago As Ventas.Documentos.Registro
            Get
                Return _pago
            End Get
            Set(value As Ventas.Documentos.Registro)
                _pago = value
            End Set
        End Property
    End Class
End Namespace
