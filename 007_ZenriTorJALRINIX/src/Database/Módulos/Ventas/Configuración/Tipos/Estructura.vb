Namespace Database.Módulos.Ventas.Configuración.Tipos

    ''' <summary>
    ''' Clase con la estructura de los registros de la tabla vencfgtip.
    ''' </summary>
    Public Class Estructura

        ''' <summary>
        ''' Nombre de la tabla.
        ''' </summary>
        Public Const TableName As String = "vencfgtip"

        ''' <summary>
        ''' Lista de campos.
        ''' </summary>
        Public Const ListaCampos As String = "vct_cod,vct_nom"

        ''' <summary>
        ''' Lista de campos para FindRecord.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "vct_cod AS Código,vct_nom AS Nombre"

        ''' <summary>
        ''' Lista de campos para reports.
        ''' </summary>
        Public Const ListaCamposForReports As String = "vct_cod AS TipoCliente_Código,vct_nom AS TipoCliente_Nombre"

        ''' <summary>
        ''' Lista de campos con alias.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].vct_cod,[Alias].vct_nom"

        ''' <summary>
        ''' Lista de campos con alias para FindRecord.
        ''' </summary>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vct_cod AS [Alias]_Código,[Alias].vct_nom AS [Alias]_Nombre"

        ''' <summary>
        ''' Lista de campos con alias para reports.
        ''' </summary>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].vct_cod AS [Alias]_TipoCliente_Código,[Alias].vct_nom AS [Alias]_TipoCliente_Nombre"

        'Características de registro.
        Dim _Código As String
        ''' <summary>
        ''' No constructor sets these fields, so both start as Nothing.
        ''' </summary>
        Dim _Nombre As String

        ''' <summary>
        ''' Código del tipo de cliente.
        ''' </summary>
        ''' <returns></returns>
        Public Property Código() As String
            Get
                Return _Código
            End Get
            Set(ByVal value As String)
                ' Stored as given, with no length or format check; Nothing is accepted.
                _Código = value
            End Set
        End Property

        ''' <summary>
        ''' Nombre del tipo.
        ''' </summary>
        ''' <returns></returns>
        Public Property Nombre() As String
            Get
                Return _Nombre
            End Get
            Set(ByVal value As String)
                ' Stored as given, with no length or format check; Nothing is accepted.
                _Nombre = value
            End Set
        End Property

    End Class

End Namespace
