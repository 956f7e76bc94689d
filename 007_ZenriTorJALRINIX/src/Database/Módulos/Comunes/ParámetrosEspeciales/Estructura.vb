' Defines the table name, its column lists in plain, display-named, report and alias-prefixed
' forms, and the three text fields of one special-parameter record.
Namespace Database.Módulos.Comunes.ParámetrosEspeciales
Public Class Estructura
    Public Const TableName As String = "parametrosespeciales"
    Public Const ListaCampos As String = "pes_cat,pes_cod,pes_par"
    Public Const ListaCamposForFindRecord As String = "pes_cat AS Catálogo,pes_cod AS Código,pes_par AS Parámetros"
    ''' <summary>
    ''' Report aliases prefix each column with the entity name so they stay distinct next to other
    ''' tables' report columns.
    ''' </summary>
    Public Const ListaCamposForReports As String = "pes_cat AS ParámetrosEspeciales_Catálogo,pes_cod AS ParámetrosEspeciales_Código,pes_par AS ParámetrosEspeciales_Parámetros"
    ''' <summary>
    ''' The WithAlias lists carry a literal [Alias] token in front of each column, and in the find
    ''' and report forms also inside each output name.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].pes_cat,[Alias].pes_cod,[Alias].pes_par"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].pes_cat AS [Alias]_Catálogo,[Alias].pes_cod AS [Alias]_Código,[Alias].pes_par AS [Alias]_Parámetros"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].pes_cat AS [Alias]_ParámetrosEspeciales_Catálogo,[Alias].pes_cod AS [Alias]_ParámetrosEspeciales_Código,[Alias].pes_par AS [Alias]_ParámetrosEspeciales_Parámetros"

    ''' <summary>
    ''' All three fields are strings, the code included, and are Nothing until set or loaded.
    ''' </summary>
    Private _Catálogo As String
    Private _Código As String
    Private _Parámetros As String

    Public Property Catálogo As String
        Get
            Return _Catálogo
        End Get
        Set(value As String)
            _Catálogo = value
        End Set
    End Property
    Public Property Código As String
        Get
            Return _Código
        End Get
        Set(value As String)
            _Código = value
        End Set
    End Property
    Public Property Parámetros As String
        Get
            Return _Parámetros
        End Get
        Set(value As String)
            _Parámetros = value
        End Set
    End Property
End Class
End Namespace
