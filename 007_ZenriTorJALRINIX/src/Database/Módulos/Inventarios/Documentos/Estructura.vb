Namespace Database.Módulos.Inventarios.Documentos
  Public Class Estructura

    ''' <summary>
    ''' Name of the table that every column list below reads from.
    ''' </summary>
    Public Const TableName As String = "invdoc"
    ''' <summary>
    ''' These twelve columns line up in order with the twelve properties from Sucursal through
    ''' FechaDeCancelación.
    ''' </summary>
    Public Const ListaCampos As String = "idoc_suc,idoc_tip,idoc_fol,idoc_fch,idoc_sta,idoc_con,idoc_imp,idoc_ref_mod,idoc_ref_tip,idoc_ref_fol,idoc_ref_esp,idoc_fch_can"
    ''' <summary>
    ''' The aliases rename the columns for display. icm_abr is not one of this table's twelve
    ''' columns, so a query using this list must also select from a source that supplies it.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "idoc_fol AS Folio,idoc_fch AS Fecha,icm_abr AS Tipo,idoc_sta AS Estatus,idoc_con AS Concepto,idoc_imp AS Importe"
    ''' <summary>
    ''' Leaves out idoc_suc and idoc_tip, so it has ten columns, each renamed with the Movimiento_
    ''' prefix.
    ''' </summary>
    Public Const ListaCamposForReports As String = "idoc_fol AS Movimiento_Folio,idoc_fch AS Movimiento_Fecha,idoc_sta AS Movimiento_Estatus,idoc_con AS Movimiento_Concepto,idoc_imp AS Movimiento_Importe,idoc_ref_mod AS Movimiento_ReferenciaMódulo,idoc_ref_tip AS Movimiento_ReferenciaTipo,idoc_ref_fol AS Movimiento_ReferenciaFolio,idoc_ref_esp AS Movimiento_ReferenciaEspecial,idoc_fch_can AS Movimiento_FechaDeCancelación"
    ''' <summary>
    ''' Each column is qualified by the literal text [Alias], which the two lists below also use to
    ''' prefix their output names.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].idoc_suc,[Alias].idoc_tip,[Alias].idoc_fol,[Alias].idoc_fch,[Alias].idoc_sta,[Alias].idoc_con,[Alias].idoc_imp,[Alias].idoc_ref_mod,[Alias].idoc_ref_tip,[Alias].idoc_ref_fol,[Alias].idoc_ref_esp,[Alias].idoc_fch_can"
    ''' <summary>
    ''' icm_abr has no [Alias] qualifier, unlike every other column here.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].idoc_fol AS [Alias]_Folio,[Alias].idoc_fch AS [Alias]_Fecha,icm_abr AS [Alias]_Tipo,[Alias].idoc_sta AS [Alias]_Estatus,[Alias].idoc_con AS [Alias]_Concepto,[Alias].idoc_imp AS [Alias]_Importe"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].idoc_fol AS [Alias]_Movimiento_Folio,[Alias].idoc_fch AS [Alias]_Movimiento_Fecha,[Alias].idoc_sta AS [Alias]_Movimiento_Estatus,[Alias].idoc_con AS [Alias]_Movimiento_Concepto,[Alias].idoc_imp AS [Alias]_Movimiento_Importe,[Alias].idoc_ref_mod AS [Alias]_Movimiento_ReferenciaMódulo,[Alias].idoc_ref_tip AS [Alias]_Movimiento_ReferenciaTipo,[Alias].idoc_ref_fol AS [Alias]_Movimiento_ReferenciaFolio,[Alias].idoc_ref_esp AS [Alias]_Movimiento_ReferenciaEspecial,[Alias].idoc_fch_can AS [Alias]_Movimiento_FechaDeCancelación"

    Public Property Sucursal As Generales.Sucursales.Registro
    Public Property Tipo As Configuración.Movimientos.Registro
    Public Property Folio As String
    Public Property Fecha As DateTime
    Public Property Estatus As String
    Public Property Concepto As String
    Public Property Importe As Decimal
    Public Property ReferenciaMódulo As String
    Public Property ReferenciaTipo As Short
    Public Property ReferenciaFolio As String
    Public Property ReferenciaEspecial As String
    ''' <summary>
    ''' DateTime is a value type, so assigning Nothing here stores DateTime.MinValue rather than an
    ''' empty value.
    ''' </summary>
    Public Property FechaDeCancelación As DateTime

    ''' <summary>
    ''' Renglones and NúmerosDeSerie have no column in any of the lists above.
    ''' </summary>
    Public Property Renglones As Renglones.Colección

    Public Property NúmerosDeSerie As List(Of String)
  End Class
End Namespace
