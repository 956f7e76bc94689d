' Holds one vensal row with Sucursal, Cliente and a decimal Saldo. It also holds the column lists
' used to select them in plain, search and report form, each with and without a table alias.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Services.Conversión
Imports ZenriTor.Sistema.Constantes

Namespace Database.Módulos.Ventas.Saldos

    Public Class Estructura

#Region " Constantes "

        Public Const TableName As String = "vensal"

        ''' <summary>
        ''' The three lists keep the same column order. The report form prefixes result names with
        ''' Saldos_, giving names such as Saldos_Saldo.
        ''' </summary>
        Public Const ListaCampos As String = "vsal_suc,vsal_cli,vsal_sal"
        Public Const ListaCamposForFindRecord As String = "vsal_suc AS Sucursal,vsal_cli AS Cliente,vsal_sal AS Saldo"
        Public Const ListaCamposForReports As String = "vsal_suc AS Saldos_Sucursal,vsal_cli AS Saldos_Cliente,vsal_sal AS Saldos_Saldo"

        ''' <summary>
        ''' These carry the literal token [Alias] before every column and in every result name, for
        ''' example [Alias].vsal_sal AS [Alias]_Saldo; nothing here replaces the token.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].vsal_suc,[Alias].vsal_cli,[Alias].vsal_sal"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vsal_suc AS [Alias]_Sucursal,[Alias].vsal_cli AS [Alias]_Cliente,[Alias].vsal_sal AS [Alias]_Saldo"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].vsal_suc AS [Alias]_Saldos_Sucursal,[Alias].vsal_cli AS [Alias]_Saldos_Cliente,[Alias].vsal_sal AS [Alias]_Saldos_Saldo"

#End Region

#Region " Variables "

        ''' <summary>
        ''' No constructor sets these, so Sucursal and Cliente start as Nothing and Saldo as zero.
        ''' </summary>
        Private vsal_suc As String
        Private vsal_cli As String
        Private vsal_sal As Decimal

#End Region

#Region " Propiedades "

        Public Property Sucursal As String
            Get
                Return vsal_suc
            End Get
            Set(ByVal Valor As String)
                vsal_suc = Valor
            End Set
        End Property

        Public Property Cliente As String
            Get
                Return vsal_cli
            End Get
            Set(ByVal Valor As String)
                vsal_cli = Valor
            End Set
        End Property

        Public Property Saldo As Decimal
            Get
                Return vsal_sal
            End Get
            Set(ByVal Valor As Decimal)
                vsal_sal = Valor
            End Set
        End Property

#End Region

    End Class

End Namespace
