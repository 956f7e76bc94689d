' Describes one row of the comdoc table. Constants give the table name and several comma-separated
' column lists, and properties hold the values of a single document. ListaCampos names seventeen
' columns in the same order as the properties from Sucursal to UUID, and the report list's aliases
' show which column feeds which property. The WithAlias variants carry a literal [Alias]
' placeholder for a table alias. Branch, type and supplier are held as related record objects
' rather than codes, and lines, applications and serial numbers are held as collections.
Imports ZenriTor.JALRINIX.Database

Namespace Database.Módulos.Compras.Documentos
    Public Class Estructura
        Public Const TableName As String = "comdoc"
        ''' <summary>
        ''' Seventeen columns, cdoc_suc through cdoc_uuid, listed in the same order as the
        ''' properties Sucursal through UUID.
        ''' </summary>
        Public Const ListaCampos As String = "cdoc_suc,cdoc_tip,cdoc_fol,cdoc_pro,cdoc_fch,cdoc_sta,cdoc_sub,cdoc_imp,cdoc_tot,cdoc_sal,cdoc_ref_mod,cdoc_ref_tip,cdoc_ref_fol,cdoc_ref_esp,cdoc_fch_ven,cdoc_fch_can,cdoc_uuid"
        ''' <summary>
        ''' ccm_abr and cpro_nom_fis have no cdoc_ prefix and are not in ListaCampos, so any
        ''' statement using this list must bring in another table that has them. The remaining
        ''' columns are renamed to readable headers such as Folio and Total.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "cdoc_fol AS Folio,cdoc_fch AS Fecha,ccm_abr AS Tipo,cdoc_sta AS Estatus,cpro_nom_fis AS Proveedor,cdoc_tot AS Total"
        ''' <summary>
        ''' Covers fourteen columns and leaves out cdoc_suc, cdoc_tip and cdoc_pro; every alias
        ''' starts with Documento_, so for example cdoc_sal becomes Documento_Saldo.
        ''' </summary>
        Public Const ListaCamposForReports As String = "cdoc_fol AS Documento_Folio,cdoc_fch AS Documento_Fecha,cdoc_sta AS Documento_Estatus,cdoc_sub AS Documento_SubTotal,cdoc_imp AS Documento_Impuesto,cdoc_tot AS Documento_Total,cdoc_sal AS Documento_Saldo,cdoc_ref_mod AS Documento_ReferenciaMódulo,cdoc_ref_tip AS Documento_ReferenciaTipo,cdoc_ref_fol AS Documento_ReferenciaFolio,cdoc_ref_esp AS Documento_ReferenciaEspecial,cdoc_fch_ven AS Documento_FechaDeVencimiento,cdoc_fch_can AS Documento_FechaDeCancelación,cdoc_uuid AS Documento_UUID"
        ''' <summary>
        ''' [Alias] is literal text here; if it is replaced by d, the first entry reads d.cdoc_suc.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].cdoc_suc,[Alias].cdoc_tip,[Alias].cdoc_fol,[Alias].cdoc_pro,[Alias].cdoc_fch,[Alias].cdoc_sta,[Alias].cdoc_sub,[Alias].cdoc_imp,[Alias].cdoc_tot,[Alias].cdoc_sal,[Alias].cdoc_ref_mod,[Alias].cdoc_ref_tip,[Alias].cdoc_ref_fol,[Alias].cdoc_ref_esp,[Alias].cdoc_fch_ven,[Alias].cdoc_fch_can,[Alias].cdoc_uuid"
        ''' <summary>
        ''' Only the comdoc columns are qualified with [Alias]. ccm_abr and cpro_nom_fis stay
        ''' unqualified, but their output names still get the prefix; with alias d, the entry reads
        ''' ccm_abr AS d_Tipo.
        ''' </summary>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].cdoc_fol AS [Alias]_Folio,[Alias].cdoc_fch AS [Alias]_Fecha,ccm_abr AS [Alias]_Tipo,[Alias].cdoc_sta AS [Alias]_Estatus,cpro_nom_fis AS [Alias]_Proveedor,[Alias].cdoc_tot AS [Alias]_Total"
        ''' <summary>
        ''' Holds the same fourteen columns as ListaCamposForReports, with [Alias] used both as the
        ''' qualifier and as the prefix of each output name, as in [Alias]_Documento_Total.
        ''' </summary>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].cdoc_fol AS [Alias]_Documento_Folio,[Alias].cdoc_fch AS [Alias]_Documento_Fecha,[Alias].cdoc_sta AS [Alias]_Documento_Estatus,[Alias].cdoc_sub AS [Alias]_Documento_SubTotal,[Alias].cdoc_imp AS [Alias]_Documento_Impuesto,[Alias].cdoc_tot AS [Alias]_Documento_Total,[Alias].cdoc_sal AS [Alias]_Documento_Saldo,[Alias].cdoc_ref_mod AS [Alias]_Documento_ReferenciaMódulo,[Alias].cdoc_ref_tip AS [Alias]_Documento_ReferenciaTipo,[Alias].cdoc_ref_fol AS [Alias]_Documento_ReferenciaFolio,[Alias].cdoc_ref_esp AS [Alias]_Documento_ReferenciaEspecial,[Alias].cdoc_fch_ven AS [Alias]_Documento_FechaDeVencimiento,[Alias].cdoc_fch_can AS [Alias]_Documento_FechaDeCancelación,[Alias].cdoc_uuid AS [Alias]_Documento_UUID"
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Holds the whole branch record, not just its code; Colección reads Sucursal.Código when
        ''' it builds the lines filter.
        ''' </summary>
        Private _Sucursal As Generales.Sucursales.Registro
        Public Property Sucursal() As Generales.Sucursales.Registro
            Get
                Return _Sucursal
            End Get
            Set(ByVal value As Generales.Sucursales.Registro)
                _Sucursal = value
            End Set
        End Property
        ''' <summary>
        ''' Holds a movement record; Tipo.Código is one of the values placed in the lines filter.
        ''' </summary>
        Private _Tipo As Configuración.Movimientos.Registro
        Public Property Tipo() As Configuración.Movimientos.Registro
            Get
                Return _Tipo
            End Get
            Set(ByVal value As Configuración.Movimientos.Registro)
                _Tipo = value
            End Set
        End Property
        ''' <summary>
        ''' Kept as text, and it is used in the lines filter together with the branch, type and
        ''' supplier codes.
        ''' </summary>
        Private _Folio As String
        Public Property Folio() As String
            Get
                Return _Folio
            End Get
            Set(ByVal value As String)
                _Folio = value
            End Set
        End Property
        ''' <summary>
        ''' Holds a supplier record; Proveedor.Código is the last key value placed in the lines
        ''' filter.
        ''' </summary>
        Private _Proveedor As Proveedores.Registro
        Public Property Proveedor() As Proveedores.Registro
            Get
                Return _Proveedor
            End Get
            Set(ByVal value As Proveedores.Registro)
                _Proveedor = value
            End Set
        End Property
        ''' <summary>
        ''' A non-nullable DateTime, so it reads DateTime.MinValue until it is set.
        ''' </summary>
        Private _Fecha As System.DateTime
        Public Property Fecha() As System.DateTime
            Get
                Return _Fecha
            End Get
            Set(ByVal value As System.DateTime)
                _Fecha = value
            End Set
        End Property
        Private _Estatus As String
        Public Property Estatus() As String
            Get
                Return _Estatus
            End Get
            Set(ByVal value As String)
                _Estatus = value
            End Set
        End Property
        ''' <summary>
        ''' SubTotal, Impuesto, Total and Saldo map to cdoc_sub, cdoc_imp, cdoc_tot and cdoc_sal, as
        ''' the report aliases show, and each one defaults to 0.
        ''' </summary>
        Private _SubTotal As Decimal
        Public Property SubTotal() As Decimal
            Get
                Return _SubTotal
            End Get
            Set(ByVal value As Decimal)
                _SubTotal = value
            End Set
        End Property
        Private _Impuesto As Decimal
        Public Property Impuesto() As Decimal
            Get
                Return _Impuesto
            End Get
            Set(ByVal value As Decimal)
                _Impuesto = value
            End Set
        End Property
        Private _Total As Decimal
        Public Property Total() As Decimal
            Get
                Return _Total
            End Get
            Set(ByVal value As Decimal)
                _Total = value
            End Set
        End Property
        Private _Saldo As Decimal
        Public Property Saldo() As Decimal
            Get
                Return _Saldo
            End Get
            Set(ByVal value As Decimal)
                _Saldo = value
            End Set
        End Property
        Private _ReferenciaMódulo As String
        Public Property ReferenciaMódulo() As String
            Get
                Return _ReferenciaMódulo
            End Get
            Set(ByVal value As String)
                _ReferenciaMódulo = value
            End Set
        End Property
        ''' <summary>
        ''' A Short, unlike the other reference fields, which are strings; it maps to cdoc_ref_tip.
        ''' </summary>
        Private _ReferenciaTipo As Short
        Public Property ReferenciaTipo() As Short
            Get
                Return _ReferenciaTipo
            End Get
            Set(ByVal value As Short)
                _ReferenciaTipo = value
            End Set
        End Property
        Private _ReferenciaFolio As String
        Public Property ReferenciaFolio() As String
            Get
                Return _ReferenciaFolio
            End Get
            Set(ByVal value As String)
                _ReferenciaFolio = value
            End Set
        End Property
        Private _ReferenciaEspecial As String
        Public Property ReferenciaEspecial() As String
            Get
                Return _ReferenciaEspecial
            End Get
            Set(ByVal value As String)
                _ReferenciaEspecial = value
            End Set
        End Property
        Private _FechaDeVencimiento As System.DateTime
        Public Property FechaDeVencimiento() As System.DateTime
            Get
                Return _FechaDeVencimiento
            End Get
            Set(ByVal value As System.DateTime)
                _FechaDeVencimiento = value
            End Set
        End Property
        ''' <summary>
        ''' Like the other dates, it reads DateTime.MinValue until set, because a DateTime cannot
        ''' hold Nothing.
        ''' </summary>
        Private _FechaDeCancelación As System.DateTime
        Public Property FechaDeCancelación() As System.DateTime
            Get
                Return _FechaDeCancelación
            End Get
            Set(ByVal value As System.DateTime)
                _FechaDeCancelación = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to cdoc_uuid, as the report alias Documento_UUID shows.
        ''' </summary>
        Private _UUID As String
        Public Property UUID() As String
            Get
                Return _UUID
            End Get
            Set(ByVal value As String)
                _UUID = value
            End Set
        End Property
        ''' <summary>
        ''' Has no initializer, so it is Nothing until assigned. Colección.FillRecords with
        ''' FillRenglones calls FillRecords on it, so it must be set before that call.
        ''' </summary>
        Private _Renglones As Renglones.Colección
        Public Property Renglones() As Renglones.Colección
            Get
                Return _Renglones
            End Get
            Set(ByVal value As Renglones.Colección)
                _Renglones = value
            End Set
        End Property
        ''' <summary>
        ''' Unlike Renglones, it is created with the instance, so it is never Nothing unless the
        ''' setter assigns Nothing.
        ''' </summary>
        Private _Aplicaciones As New Aplicaciones.Colección
        Public Property Aplicaciones() As Aplicaciones.Colección
            Get
                Return _Aplicaciones
            End Get
            Set(ByVal value As Aplicaciones.Colección)
                _Aplicaciones = value
            End Set
        End Property
        ''' <summary>
        ''' Also starts as Nothing, and none of the listed columns feed it.
        ''' </summary>
        Private _NúmerosDeSerie As System.Collections.Generic.List(Of String)
        Public Property NúmerosDeSerie() As System.Collections.Generic.List(Of String)
            Get
                Return _NúmerosDeSerie
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of String))
                _NúmerosDeSerie = value
            End Set
        End Property
    End Class
End Namespace
