' Holds one sales document from the vendoc table in memory and supplies the SQL column lists used
' to read it. The constants give the full column set in storage order, a six-column lookup set
' that also pulls the movement abbreviation and client name from other tables, and a report set
' whose output names carry a Documento_ prefix. Each list also has a variant that carries an
' [Alias] placeholder. The rest of the class is private fields behind plain get/set properties
' with no validation or derived values, so totals, balances and payment splits stay whatever the
' caller last assigned.
Imports ZenriTor.JALRINIX.Database.Módulos.Sat

Namespace Database.Módulos.Ventas.Documentos
    Public Class Estructura
        ''' <summary>
        ''' Name of the table that every column list reads from; all its columns share the vdoc_
        ''' prefix.
        ''' </summary>
        Public Const TableName As String = "vendoc"

        ''' <summary>
        ''' Thirty-three columns, in exactly the order of the fields from _sucursal through _costo
        ''' below, so a column added here needs a field in the matching position and the same entry
        ''' in ListaCamposWithAlias.
        ''' </summary>
        Public Const ListaCampos As String = "vdoc_suc,vdoc_tip,vdoc_fol,vdoc_cli,vdoc_fch,vdoc_sta,vdoc_sub,vdoc_dsc,vdoc_imp,vdoc_tot,vdoc_sal,vdoc_ref_mod,vdoc_ref_tip,vdoc_ref_fol,vdoc_ref_esp,vdoc_fch_ven,vdoc_fch_can,vdoc_met_pag,vdoc_for_pag,vdoc_uso_cfd,vdoc_fch_pag,vdoc_ven,vdoc_pag_efe,vdoc_pag_tar,vdoc_pag_tb,vdoc_pag_td,vdoc_pag_cam,vdoc_isr_ret,vdoc_iva_ret,vdoc_uuid_sus,vdoc_uuid_can,vdoc_caj,vdoc_cos"
        ''' <summary>
        ''' Only vdoc_fol, vdoc_fch, vdoc_sta and vdoc_tot belong to vendoc; vcm_abr and
        ''' vcli_nom_fis are not vendoc columns, so a query using this list must join the tables
        ''' that hold them.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "vdoc_fol AS Folio,vdoc_fch AS Fecha,vcm_abr AS Tipo,vdoc_sta AS Estatus,vcli_nom_fis AS Cliente,vdoc_tot AS Total"
        ''' <summary>
        ''' Twenty-one of the 33 columns: it leaves out the branch, movement type, client, payment
        ''' method, payment form, CFDI use, seller and the five payment-split columns.
        ''' </summary>
        Public Const ListaCamposForReports As String = "vdoc_fol AS Documento_Folio,vdoc_fch AS Documento_Fecha,vdoc_sta AS Documento_Estatus,vdoc_sub AS Documento_SubTotal,vdoc_dsc AS Documento_Descuento,vdoc_imp AS Documento_Impuesto,vdoc_tot AS Documento_Total,vdoc_sal AS Documento_Saldo,vdoc_ref_mod AS Documento_ReferenciaMódulo,vdoc_ref_tip AS Documento_ReferenciaTipo,vdoc_ref_fol AS Documento_ReferenciaFolio,vdoc_ref_esp AS Documento_ReferenciaEspecial,vdoc_fch_ven AS Documento_FechaDeVencimiento,vdoc_fch_can AS Documento_FechaDeCancelación,vdoc_fch_pag AS Documento_FechaDePago,vdoc_isr_ret AS Documento_ISRRetenido,vdoc_iva_ret AS Documento_IVARetenido,vdoc_uuid_sus AS Documento_UUIDSustitución,vdoc_uuid_can AS Documento_UUIDCancelación,vdoc_caj AS Documento_Caja,vdoc_cos AS Documento_Costo"

        ''' <summary>
        ''' Same columns and order as ListaCampos, each qualified by the [Alias] token; replacing
        ''' that token with a table alias, say D, turns the first entry into D.vdoc_suc.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].vdoc_suc,[Alias].vdoc_tip,[Alias].vdoc_fol,[Alias].vdoc_cli,[Alias].vdoc_fch,[Alias].vdoc_sta,[Alias].vdoc_sub,[Alias].vdoc_dsc,[Alias].vdoc_imp,[Alias].vdoc_tot,[Alias].vdoc_sal,[Alias].vdoc_ref_mod,[Alias].vdoc_ref_tip,[Alias].vdoc_ref_fol,[Alias].vdoc_ref_esp,[Alias].vdoc_fch_ven,[Alias].vdoc_fch_can,[Alias].vdoc_met_pag,[Alias].vdoc_for_pag,[Alias].vdoc_uso_cfd,[Alias].vdoc_fch_pag,[Alias].vdoc_ven,[Alias].vdoc_pag_efe,[Alias].vdoc_pag_tar,[Alias].vdoc_pag_tb,[Alias].vdoc_pag_td,[Alias].vdoc_pag_cam,[Alias].vdoc_isr_ret,[Alias].vdoc_iva_ret,[Alias].vdoc_uuid_sus,[Alias].vdoc_uuid_can,[Alias].vdoc_caj,[Alias].vdoc_cos"
        ''' <summary>
        ''' The token also prefixes each output name, so with D the folio comes back as D_Folio,
        ''' which lets two aliased copies of vendoc share one result set without name clashes;
        ''' vcm_abr and vcli_nom_fis stay unqualified and still need their joined tables.
        ''' </summary>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vdoc_fol AS [Alias]_Folio,[Alias].vdoc_fch AS [Alias]_Fecha,vcm_abr AS [Alias]_Tipo,[Alias].vdoc_sta AS [Alias]_Estatus,vcli_nom_fis AS [Alias]_Cliente,[Alias].vdoc_tot AS [Alias]_Total"
        ''' <summary>
        ''' Same 21 columns as ListaCamposForReports; with alias D the folio comes back as
        ''' D_Documento_Folio.
        ''' </summary>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].vdoc_fol AS [Alias]_Documento_Folio,[Alias].vdoc_fch AS [Alias]_Documento_Fecha,[Alias].vdoc_sta AS [Alias]_Documento_Estatus,[Alias].vdoc_sub AS [Alias]_Documento_SubTotal,[Alias].vdoc_dsc AS [Alias]_Documento_Descuento,[Alias].vdoc_imp AS [Alias]_Documento_Impuesto,[Alias].vdoc_tot AS [Alias]_Documento_Total,[Alias].vdoc_sal AS [Alias]_Documento_Saldo,[Alias].vdoc_ref_mod AS [Alias]_Documento_ReferenciaMódulo,[Alias].vdoc_ref_tip AS [Alias]_Documento_ReferenciaTipo,[Alias].vdoc_ref_fol AS [Alias]_Documento_ReferenciaFolio,[Alias].vdoc_ref_esp AS [Alias]_Documento_ReferenciaEspecial,[Alias].vdoc_fch_ven AS [Alias]_Documento_FechaDeVencimiento,[Alias].vdoc_fch_can AS [Alias]_Documento_FechaDeCancelación,[Alias].vdoc_fch_pag AS [Alias]_Documento_FechaDePago,[Alias].vdoc_isr_ret AS [Alias]_Documento_ISRRetenido,[Alias].vdoc_iva_ret AS [Alias]_Documento_IVARetenido,[Alias].vdoc_uuid_sus AS [Alias]_Documento_UUIDSustitución,[Alias].vdoc_uuid_can AS [Alias]_Documento_UUIDCancelación,[Alias].vdoc_caj AS [Alias]_Documento_Caja,[Alias].vdoc_cos AS [Alias]_Documento_Costo"

        ''' <summary>
        ''' Related rows such as the branch and the movement type are held as whole Registro objects
        ''' rather than as the raw column values stored in vendoc.
        ''' </summary>
        Private _sucursal As Generales.Sucursales.Registro
        Private _tipo As Ventas.Configuración.Movimientos.Registro

        ''' <summary>
        ''' Folio is a String, so its format and any padding are whatever the caller supplies.
        ''' </summary>
        Private _folio As String
        Private _cliente As Clientes.Registro
        Private _fecha As Date

        ''' <summary>
        ''' Free text; nothing in this class restricts which status values are allowed.
        ''' </summary>
        Private _estatus As String

        ''' <summary>
        ''' The amounts are independent: nothing here recomputes Total from SubTotal, Descuento and
        ''' Impuesto, or Saldo from Total, so a caller changing one must bring the others in line
        ''' itself.
        ''' </summary>
        Private _subTotal As Decimal
        Private _descuento As Decimal
        Private _impuesto As Decimal
        Private _total As Decimal
        Private _saldo As Decimal

        ''' <summary>
        ''' With ReferenciaEspecial these four fields hold the vdoc_ref_* columns; ReferenciaTipo is
        ''' a Short, so it only holds values from -32768 to 32767.
        ''' </summary>
        Private _referenciaMódulo As String
        Private _referenciaTipo As Short
        Private _referenciaFolio As String
        Private _referenciaEspecial As String

        ''' <summary>
        ''' None of the Date fields except _facturaGlobalMes is initialized, so an unset due,
        ''' cancellation, sale or payment date reads as Date.MinValue, the Date default, rather than
        ''' Nothing.
        ''' </summary>
        Private _fechaDeVencimiento As Date
        Private _fechaDeCancelación As Date
        ''' <summary>
        ''' Payment method, payment form and CFDI use are Registro types reached through the Sat
        ''' namespace imported at the top.
        ''' </summary>
        Private _métodoDePago As MétodoDePago.Registro
        Private _formaDePago As FormaDePago.Registro
        Private _usoDelCFDI As Uso.Registro
        Private _fechaDePago As Date

        Private _vendedor As Ventas.Vendedores.Registro
        ''' <summary>
        ''' The payment split across cash, card, transfer and debit plus the change handed back; no
        ''' code here checks that these add up to Total.
        ''' </summary>
        Private _pagoEfectivo As Decimal
        Private _pagoTarjeta As Decimal
        Private _pagoTransferencia As Decimal
        Private _pagoDébito As Decimal
        Private _pagoCambio As Decimal

        ''' <summary>
        ''' Retained ISR and IVA are kept as separate amounts and are not subtracted from Total by
        ''' anything in this class.
        ''' </summary>
        Private _isrRetenido As Decimal
        Private _ivaRetenido As Decimal
        ''' <summary>
        ''' Both UUIDs are plain strings, not Guid values, so their format is never checked here.
        ''' </summary>
        Private _uuidSustitución As String
        Private _uuidCancelación As String
        Private _caja As String
        ''' <summary>
        ''' Costo is the last of the 33 fields backed by a ListaCampos column.
        ''' </summary>
        Private _costo As Decimal

        ''' <summary>
        ''' Fields from here down have no column in ListaCampos, so loading only those columns
        ''' leaves them at their initial values; _renglones stays Nothing until assigned.
        ''' </summary>
        Private _renglones As Renglones.Colección
        ''' <summary>
        ''' The only field created along with the object, so Aplicaciones returns an instance rather
        ''' than Nothing until a caller assigns something else.
        ''' </summary>
        Private _aplicaciones As New Aplicaciones.Colección
        ''' <summary>
        ''' SAT details are a separate record, Nothing until assigned.
        ''' </summary>
        Private _informaciónSAT As SAT.Registro
        ''' <summary>
        ''' Nothing until assigned; there is no matching column in the vendoc lists.
        ''' </summary>
        Private _númerosDeSerie As List(Of String)

        ''' <summary>
        ''' Typed with the unqualified Colección name, unlike the Renglones.Colección and
        ''' Aplicaciones.Colección fields above.
        ''' </summary>
        Private _pagos As Colección
        ''' <summary>
        ''' Free text with no default, so it is Nothing until set.
        ''' </summary>
        Private _facturaGlobalPeriodicidad As String
        ''' <summary>
        ''' Set from Now() when the object is built, so it holds the full creation date and time,
        ''' not just a month, until a caller assigns a value.
        ''' </summary>
        Private _facturaGlobalMes As Date = Now()

        ''' <summary>
        ''' Every property from here on only reads or writes its backing field, with no validation,
        ''' change notification or side effect.
        ''' </summary>
        Public Property Sucursal() As Generales.Sucursales.Registro
            Get
                Return Me._sucursal
            End Get
            Set(value As Generales.Sucursales.Registro)
                Me._sucursal = value
            End Set
        End Property

        Public Property Tipo() As Ventas.Configuración.Movimientos.Registro
            Get
                Return Me._tipo
            End Get
            Set(value As Ventas.Configuración.Movimientos.Registro)
                Me._tipo = value
            End Set
        End Property

        Public Property Folio() As String
            Get
                Return Me._folio
            End Get
            Set(value As String)
                Me._folio = value
            End Set
        End Property

        Public Property Cliente() As Ventas.Clientes.Registro
            Get
                Return Me._cliente
            End Get
            Set(value As Ventas.Clientes.Registro)
                Me._cliente = value
            End Set
        End Property

        ''' <summary>
        ''' Fecha is a full Date, so any time of day the caller sets is kept alongside the date.
        ''' </summary>
        Public Property Fecha() As Date
            Get
                Return Me._fecha
            End Get
            Set(value As Date)
                Me._fecha = value
            End Set
        End Property

        Public Property Estatus() As String
            Get
                Return Me._estatus
            End Get
            Set(value As String)
                Me._estatus = value
            End Set
        End Property

        Public Property SubTotal() As Decimal
            Get
                Return Me._subTotal
            End Get
            Set(value As Decimal)
                Me._subTotal = value
            End Set
        End Property

        Public Property Descuento() As Decimal
            Get
                Return Me._descuento
            End Get
            Set(value As Decimal)
                Me._descuento = value
            End Set
        End Property

        Public Property Impuesto() As Decimal
            Get
                Return Me._impuesto
            End Get
            Set(value As Decimal)
                Me._impuesto = value
            End Set
        End Property

        Public Property Total() As Decimal
            Get
                Return Me._total
            End Get
            Set(value As Decimal)
                Me._total = value
            End Set
        End Property

        Public Property Saldo() As Decimal
            Get
                Return Me._saldo
            End Get
            Set(value As Decimal)
                Me._saldo = value
            End Set
        End Property

        Public Property ReferenciaMódulo() As String
            Get
                Return Me._referenciaMódulo
            End Get
            Set(value As String)
                Me._referenciaMódulo = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning a value outside the Short range fails instead of being truncated.
        ''' </summary>
        Public Property ReferenciaTipo() As Short
            Get
                Return Me._referenciaTipo
            End Get
            Set(value As Short)
                Me._referenciaTipo = value
            End Set
        End Property

        Public Property ReferenciaFolio() As String
            Get
                Return Me._referenciaFolio
            End Get
            Set(value As String)
                Me._referenciaFolio = value
            End Set
        End Property

        Public Property ReferenciaEspecial() As String
            Get
                Return Me._referenciaEspecial
            End Get
            Set(value As String)
                Me._referenciaEspecial = value
            End Set
        End Property

        ''' <summary>
        ''' Reads as Date.MinValue when never set, which callers can use to tell an unset due date
        ''' apart.
        ''' </summary>
        Public Property FechaDeVencimiento() As Date
            Get
                Return Me._fechaDeVencimiento
            End Get
            Set(value As Date)
                Me._fechaDeVencimiento = value
            End Set
        End Property

        ''' <summary>
        ''' Like the due date, an unset cancellation date reads as Date.MinValue.
        ''' </summary>
        Public Property FechaDeCancelación() As Date
            Get
                Return Me._fechaDeCancelación
            End Get
            Set(value As Date)
                Me._fechaDeCancelación = value
            End Set
        End Property

        Public Property MétodoDePago() As MétodoDePago.Registro
            Get
                Return Me._métodoDePago
            End Get
            Set(value As MétodoDePago.Registro)
                Me._métodoDePago = value
            End Set
        End Property

        Public Property FormaDePago() As FormaDePago.Registro
            Get
                Return Me._formaDePago
            End Get
            Set(value As FormaDePago.Registro)
                Me._formaDePago = value
            End Set
        End Property

        Public Property UsoDelCFDI() As Uso.Registro
            Get
                Return Me._usoDelCFDI
            End Get
            Set(value As Uso.Registro)
                Me._usoDelCFDI = value
            End Set
        End Property

        Public Property FechaDePago() As Date
            Get
                Return Me._fechaDePago
            End Get
            Set(value As Date)
                Me._fechaDePago = value
            End Set
        End Property

        Public Property Vendedor() As Ventas.Vendedores.Registro
            Get
                Return Me._vendedor
            End Get
            Set(value As Ventas.Vendedores.Registro)
                Me._vendedor = value
            End Set
        End Property

        ''' <summary>
        ''' Setting one payment part does not adjust the others, PagoCambio or Saldo.
        ''' </summary>
        Public Property PagoEfectivo() As Decimal
            Get
                Return Me._pagoEfectivo
            End Get
            Set(value As Decimal)
                Me._pagoEfectivo = value
            End Set
        End Property

        Public Property PagoTarjeta() As Decimal
            Get
                Return Me._pagoTarjeta
            End Get
            Set(value As Decimal)
                Me._pagoTarjeta = value
            End Set
        End Property

        Public Property PagoTransferencia() As Decimal
            Get
                Return Me._pagoTransferencia
            End Get
            Set(value As Decimal)
                Me._pagoTransferencia = value
            End Set
        End Property

        Public Property PagoDébito() As Decimal
            Get
                Return Me._pagoDébito
            End Get
            Set(value As Decimal)
                Me._pagoDébito = value
            End Set
        End Property

        Public Property PagoCambio() As Decimal
            Get
                Return Me._pagoCambio
            End Get
            Set(value As Decimal)
                Me._pagoCambio = value
            End Set
        End Property

        Public Property ISRRetenido() As Decimal
            Get
                Return Me._isrRetenido
            End Get
            Set(value As Decimal)
                Me._isrRetenido = value
            End Set
        End Property

        Public Property IVARetenido() As Decimal
            Get
                Return Me._ivaRetenido
            End Get
            Set(value As Decimal)
                Me._ivaRetenido = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; empty and Nothing both pass through unchanged.
        ''' </summary>
        Public Property UUIDSustitución() As String
            Get
                Return Me._uuidSustitución
            End Get
            Set(value As String)
                Me._uuidSustitución = value
            End Set
        End Property

        Public Property UUIDCancelación() As String
            Get
                Return Me._uuidCancelación
            End Get
            Set(value As String)
                Me._uuidCancelación = value
            End Set
        End Property

        Public Property Caja() As String
            Get
                Return Me._caja
            End Get
            Set(value As String)
                Me._caja = value
            End Set
        End Property

        Public Property Costo() As Decimal
            Get
                Return Me._costo
            End Get
            Set(value As Decimal)
                Me._costo = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing until assigned, so callers must set it before reading the document's lines.
        ''' </summary>
        Public Property Renglones() As Renglones.Colección
            Get
                Return Me._renglones
            End Get
            Set(value As Renglones.Colección)
                Me._renglones = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning Nothing here discards the instance created with the field, after which the
        ''' getter returns Nothing.
        ''' </summary>
        Public Property Aplicaciones() As Aplicaciones.Colección
            Get
                Return Me._aplicaciones
            End Get
            Set(value As Aplicaciones.Colección)
                Me._aplicaciones = value
            End Set
        End Property

        Public Property InformaciónSAT() As SAT.Registro
            Get
                Return Me._informaciónSAT
            End Get
            Set(value As SAT.Registro)
                Me._informaciónSAT = value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands out the stored List itself, so adding to the result changes this
        ''' document's serial numbers; it is Nothing until assigned.
        ''' </summary>
        Public Property NúmerosDeSerie() As List(Of String)
            Get
                Return Me._númerosDeSerie
            End Get
            Set(value As List(Of String))
                Me._númerosDeSerie = value
            End Set
        End Property

        ''' <summary>
        ''' Not filled from any column list in this class; it holds whatever collection a caller
        ''' assigns.
        ''' </summary>
        Public Property Pagos() As Colección
            Get
                Return Me._pagos
            End Get
            Set(value As Colección)
                Me._pagos = value
            End Set
        End Property

        Public Property FacturaGlobalPeriodicidad() As String
            Get
                Return Me._facturaGlobalPeriodicidad
            End Get
            Set(value As String)
                Me._facturaGlobalPeriodicidad = value
            End Set
        End Property

        ''' <summary>
        ''' Until assigned, returns the date and time at which this object was constructed.
        ''' </summary>
        Public Property FacturaGlobalMes() As Date
            Get
                Return Me._facturaGlobalMes
            End Get
            Set(value As Date)
                Me._facturaGlobalMes = value
            End Set
        End Property
    End Class
End Namespace
