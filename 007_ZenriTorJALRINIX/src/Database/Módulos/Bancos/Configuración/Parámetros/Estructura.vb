' Declares the table name and column lists for the bank settings table, which holds a single
' balance-validation column, and keeps that value in ValidarSaldo.
Namespace Database.Módulos.Bancos.Configuración.Parámetros
    Public Class Estructura
        Public Const TableName As String = "bancfgpar"

        Public Const ListaCampos As String = "bcp_val_sal"
        Public Const ListaCamposForFindRecord As String = "bcp_val_sal AS ValidarSaldo"
        Public Const ListaCamposForReports As String = "bcp_val_sal AS Parámetros_ValidarSaldo"
        Public Const ListaCamposWithAlias As String = "[Alias].bcp_val_sal"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].bcp_val_sal AS [Alias]_ValidarSaldo"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].bcp_val_sal AS [Alias]_Parámetros_ValidarSaldo"

#Region "Dec"
        ''' <summary>
        ''' Backing field for ValidarSaldo. The property adds no checks, so any value of the
        ''' enumeration can be stored.
        ''' </summary>
        Private _ValidarSaldo As ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoValidaciónEnum
#End Region

#Region "Campos"
        Public Property ValidarSaldo As ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoValidaciónEnum
            Get
                Return _ValidarSaldo
            End Get
            Set(value As ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoValidaciónEnum)
                _ValidarSaldo = value
            End Set
        End Property
#End Region

        Public Sub New()

        End Sub

    End Class
End Namespace
