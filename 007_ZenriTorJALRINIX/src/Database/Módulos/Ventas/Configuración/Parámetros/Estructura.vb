' Describes the sales configuration parameters. It holds the column-list constants for the
' vencfgpar table and one in-memory property per setting, each a plain get/set over a private
' field with no validation and no database access. ParámetrosEspeciales has no column in any of
' the lists.
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Ventas.Configuración.Parámetros
    Public Class Estructura
        Public Const TableName As String = "vencfgpar"
        ''' <summary>
        ''' Every list below has the same five columns in the same order. The ForFindRecord and
        ''' ForReports forms rename the columns, and the WithAlias forms put the literal [Alias]
        ''' token where a table alias goes.
        ''' </summary>
        Public Const ListaCampos As String = "vcp_sin_pre,vcp_mod_pre,vcp_sol_ven,vcp_tel_obl,vcp_un_doc"
        Public Const ListaCamposForFindRecord As String = "vcp_sin_pre AS PrecioCero,vcp_mod_pre AS ModificarPrecio,vcp_sol_ven AS SolicitarVendedor,vcp_tel_obl AS TeléfonoObligado,vcp_un_doc AS UnDocumentoPorPago"
        Public Const ListaCamposForReports As String = "vcp_sin_pre AS Parámetros_PrecioCero,vcp_mod_pre AS Parámetros_ModificarPrecio,vcp_sol_ven AS Parámetros_SolicitarVendedor,vcp_tel_obl AS Parámetros_TeléfonoObligado,vcp_un_doc AS Parámetros_UnDocumentoPorPago"
        Public Const ListaCamposWithAlias As String = "[Alias].vcp_sin_pre,[Alias].vcp_mod_pre,[Alias].vcp_sol_ven,[Alias].vcp_tel_obl,[Alias].vcp_un_doc"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vcp_sin_pre AS [Alias]_PrecioCero,[Alias].vcp_mod_pre AS [Alias]_ModificarPrecio,[Alias].vcp_sol_ven AS [Alias]_SolicitarVendedor,[Alias].vcp_tel_obl AS [Alias]_TeléfonoObligado,[Alias].vcp_un_doc AS [Alias]_UnDocumentoPorPago"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].vcp_sin_pre AS [Alias]_Parámetros_PrecioCero,[Alias].vcp_mod_pre AS [Alias]_Parámetros_ModificarPrecio,[Alias].vcp_sol_ven AS [Alias]_Parámetros_SolicitarVendedor,[Alias].vcp_tel_obl AS [Alias]_Parámetros_TeléfonoObligado,[Alias].vcp_un_doc AS [Alias]_Parámetros_UnDocumentoPorPago"

#Region " Propiedades "

        ''' <summary>
        ''' The Boolean settings start as False until they are assigned.
        ''' </summary>
        Private _VenderACero As Boolean
        ''' <summary>
        ''' This is the only setting that is not Boolean; its values come from
        ''' Enumeraciones.ModificarPrecioEnum.
        ''' </summary>
        Private _ModificarPrecio As Enumeraciones.ModificarPrecioEnum
        Private _SolicitarVendedor As Boolean
        Private _TeléfonoObligado As Boolean
        Private _UnDocumentoPorPago As Boolean
        ''' <summary>
        ''' Free-form text that is Nothing until it is assigned.
        ''' </summary>
        Private _ParámetrosEspeciales As String

        Public Property VenderACero As Boolean
            Get
                Return _VenderACero
            End Get
            Set(value As Boolean)
                _VenderACero = value
            End Set
        End Property

        Public Property ModificarPrecio As Enumeraciones.ModificarPrecioEnum
            Get
                Return _ModificarPrecio
            End Get
            Set(value As Enumeraciones.ModificarPrecioEnum)
                _ModificarPrecio = value
            End Set
        End Property

        Public Property SolicitarVendedor As Boolean
            Get
                Return _SolicitarVendedor
            End Get
            Set(value As Boolean)
                _SolicitarVendedor = value
            End Set
        End Property

        Public Property TeléfonoObligado As Boolean
            Get
                Return _TeléfonoObligado
            End Get
            Set(value As Boolean)
                _TeléfonoObligado = value
            End Set
        End Property

        Public Property UnDocumentoPorPago As Boolean
            Get
                Return _UnDocumentoPorPago
            End Get
            Set(value As Boolean)
                _UnDocumentoPorPago = value
            End Set
        End Property

        Public Property ParámetrosEspeciales As String
            Get
                Return _ParámetrosEspeciales
            End Get
            Set(value As String)
                _ParámetrosEspeciales = value
            End Set
        End Property

#End Region

    End Class
End Namespace
