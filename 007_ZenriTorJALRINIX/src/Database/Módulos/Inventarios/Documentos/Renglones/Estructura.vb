' Describes the invren table of inventory document lines: its name, the column lists used to build
' SELECT statements in several shapes, and a plain data holder with one property per column. The
' column lists follow the same order of iren_ columns. Each property stores its value in a private
' field with no validation or derived calculation.
Namespace Database.Módulos.Inventarios.Documentos.Renglones
	Public Class Estructura

		''' <summary>
		''' Name of the table whose columns the lists below select.
		''' </summary>
		Public Const TableName As String = "invren"

		''' <summary>
		''' Raw column names in table order with no aliases; this order matches the order of the
		''' properties below.
		''' </summary>
		Public Const ListaCampos As String = "iren_suc" &
																					",iren_tip" &
																					",iren_fol" &
																					",iren_ren" &
																					",iren_can" &
																					",iren_uni" &
																					",iren_fac_con" &
																					",iren_art" &
																					",iren_des" &
																					",iren_imp_uni" &
																					",iren_imp_tot"

		''' <summary>
		''' Same columns with readable result aliases, so a DataTable loaded from such a query gets
		''' these names as its column names.
		''' </summary>
		Public Const ListaCamposForFindRecord As String = "iren_suc AS Sucursal" &
																											",iren_tip AS Tipo" &
																											",iren_fol AS Folio" &
																											",iren_ren AS Renglón" &
																											",iren_can AS Cantidad" &
																											",iren_uni AS Unidad" &
																											",iren_fac_con AS FactorDeConversión" &
																											",iren_art AS Artículo" &
																											",iren_des AS Descripción" &
																											",iren_imp_uni AS ImporteUnitario" &
																											",iren_imp_tot AS ImporteTotal"

		''' <summary>
		''' Report variant with seven columns, leaving out iren_suc, iren_tip, iren_fol and
		''' iren_art, each aliased with a Renglón_ prefix so they stay distinguishable in a wider
		''' report query.
		''' </summary>
		Public Const ListaCamposForReports As String = "iren_ren AS Renglón_Renglón" &
																										",iren_can AS Renglón_Cantidad" &
																										",iren_uni AS Renglón_Unidad" &
																										",iren_fac_con AS Renglón_FactorDeConversión" &
																										",iren_des AS Renglón_Descripción" &
																										",iren_imp_uni AS Renglón_ImporteUnitario" &
																										",iren_imp_tot AS Renglón_ImporteTotal"

		''' <summary>
		''' The aliased variants carry the literal token [Alias] as the table qualifier; with
		''' [Alias] replaced by r, the first column reads r.iren_suc.
		''' </summary>
		Public Const ListaCamposWithAlias As String = "[Alias].iren_suc" &
																									",[Alias].iren_tip" &
																									",[Alias].iren_fol" &
																									",[Alias].iren_ren" &
																									",[Alias].iren_can" &
																									",[Alias].iren_uni" &
																									",[Alias].iren_fac_con" &
																									",[Alias].iren_art" &
																									",[Alias].iren_des" &
																									",[Alias].iren_imp_uni" &
																									",[Alias].iren_imp_tot"

		''' <summary>
		''' Here [Alias] appears twice per column, as qualifier and as name prefix, so replacing it
		''' with r gives r.iren_suc AS r_Sucursal.
		''' </summary>
		Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].iren_suc AS [Alias]_Sucursal" &
																													",[Alias].iren_tip AS [Alias]_Tipo" &
																													",[Alias].iren_fol AS [Alias]_Folio" &
																													",[Alias].iren_ren AS [Alias]_Renglón" &
																													",[Alias].iren_can AS [Alias]_Cantidad" &
																													",[Alias].iren_uni AS [Alias]_Unidad" &
																													",[Alias].iren_fac_con AS [Alias]_FactorDeConversión" &
																													",[Alias].iren_art AS [Alias]_Artículo" &
																													",[Alias].iren_des AS [Alias]_Descripción" &
																													",[Alias].iren_imp_uni AS [Alias]_ImporteUnitario" &
																													",[Alias].iren_imp_tot AS [Alias]_ImporteTotal"

		''' <summary>
		''' Combines both prefixes: with alias r, iren_ren becomes r_Renglón_Renglón.
		''' </summary>
		Public Const ListaCamposForReportsWithAlias As String = "[Alias].iren_ren AS [Alias]_Renglón_Renglón" &
																														",[Alias].iren_can AS [Alias]_Renglón_Cantidad" &
																														",[Alias].iren_uni AS [Alias]_Renglón_Unidad" &
																														",[Alias].iren_fac_con AS [Alias]_Renglón_FactorDeConversión" &
																														",[Alias].iren_des AS [Alias]_Renglón_Descripción" &
																														",[Alias].iren_imp_uni AS [Alias]_Renglón_ImporteUnitario" &
																														",[Alias].iren_imp_tot AS [Alias]_Renglón_ImporteTotal"

		''' <summary>
		''' Backing fields, one per column in ListaCampos and in the same order.
		''' </summary>
		Private dSucursal As String
		Private dTipo As Short
		Private dFolio As String
		Private dRenglón As Integer
		''' <summary>
		''' Quantities, the conversion factor and the amounts are Decimal, so values keep exact
		''' decimal places.
		''' </summary>
		Private dCantidad As Decimal
		Private dUnidad As String
		Private dFactorDeConversión As Decimal
		Private dArtículo As String
		Private dDescripción As String
		Private dImporteUnitario As Decimal
		Private dImporteTotal As Decimal

		Public Property Sucursal As String
			Get
				Return dSucursal
			End Get
			Set(ByVal value As String)
				dSucursal = value
			End Set
		End Property
		Public Property Tipo As Short
			Get
				Return dTipo
			End Get
			Set(ByVal value As Short)
				dTipo = value
			End Set
		End Property
		Public Property Folio As String
			Get
				Return dFolio
			End Get
			Set(ByVal value As String)
				dFolio = value
			End Set
		End Property
		Public Property Renglón As Integer
			Get
				Return dRenglón
			End Get
			Set(ByVal value As Integer)
				dRenglón = value
			End Set
		End Property
		Public Property Cantidad As Decimal
			Get
				Return dCantidad
			End Get
			Set(ByVal value As Decimal)
				dCantidad = value
			End Set
		End Property
		Public Property Unidad As String
			Get
				Return dUnidad
			End Get
			Set(ByVal value As String)
				dUnidad = value
			End Set
		End Property
		Public Property FactorDeConversión As Decimal
			Get
				Return dFactorDeConversión
			End Get
			Set(ByVal value As Decimal)
				dFactorDeConversión = value
			End Set
		End Property
		Public Property Artículo As String
			Get
				Return dArtículo
			End Get
			Set(ByVal value As String)
				dArtículo = value
			End Set
		End Property
		Public Property Descripción As String
			Get
				Return dDescripción
			End Get
			Set(ByVal value As String)
				dDescripción = value
			End Set
		End Property
		Public Property ImporteUnitario As Decimal
			Get
				Return dImporteUnitario
			End Get
			Set(ByVal value As Decimal)
				dImporteUnitario = value
			End Set
		End Property
		''' <summary>
		''' ImporteTotal is stored as given; the setters of Cantidad and ImporteUnitario do not
		''' recompute it.
		''' </summary>
		Public Property ImporteTotal As Decimal
			Get
				Return dImporteTotal
			End Get
			Set(ByVal value As Decimal)
				dImporteTotal = value
			End Set
		End Property

	End Class
End Namespace
