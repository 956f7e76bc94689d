' Defines the table name, the column lists and the two typed values of one record: a 16-bit code
' and a decimal factor. Colección builds its select from ListaCampos.
Imports System.Data.Common

Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones

Imports MySql.Data.MySqlClient

Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Generales.Impuestos

    Public Class Estructura

#Region "Constantes"

        Public Const TableName As String = "genimp"

        ''' <summary>
        '''gimp_cod,
        '''gimp_fac
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCampos As String = "gimp_cod,gimp_fac"

        ''' <summary>
        '''gimp_cod AS Código,
        '''gimp_fac AS Factor
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCamposForFindRecord As String = "gimp_cod AS Código,gimp_fac AS Factor"

        ''' <summary>
        '''gimp_cod AS Impuesto_Código,
        '''gimp_fac AS Impuesto_Factor
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCamposForReports As String = "gimp_cod AS Impuesto_Código,gimp_fac AS Impuesto_Factor"

#End Region

#Region "Constantes con Alias"

        ''' <summary>
        ''' The literal token [Alias] stands where a table alias goes, both before each column and
        ''' at the start of each result name.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].gimp_cod,[Alias].gimp_fac"

        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].gimp_cod AS [Alias]_Código,[Alias].gimp_fac AS [Alias]_Factor"

        Public Const ListaCamposForReportsWithAlias As String = "[Alias].gimp_cod AS [Alias]_Impuesto_Código,[Alias].gimp_fac AS [Alias]_Impuesto_Factor"

#End Region

#Region "Declaraciones"

        ''' <summary>
        ''' Codigo del Registro.
        ''' Null= No
        ''' Tipo= Int16
        ''' </summary>
        Private _Código As Int16

        ''' <summary>
        ''' Factor del Registro.
        ''' Null= No
        ''' Tipo= Decimal
        ''' </summary>
        Private _Factor As Decimal

#End Region

#Region "Constructores"

        ''' <summary>
        ''' A new record holds 0 for both code and factor until it is set or loaded.
        ''' </summary>
        Public Sub New()
        End Sub

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Int16 limits codes to the range -32768 to 32767.
        ''' </summary>
        Public Property Código() As Int16
            Get
                Return _Código
            End Get
            Set(ByVal value As Int16)
                _Código = value
            End Set
        End Property

        ''' <summary>
        ''' Decimal holds the factor in base ten, so values such as 0.16 are stored exactly.
        ''' </summary>
        Public Property Factor() As Decimal
            Get
                Return _Factor
            End Get
            Set(ByVal value As Decimal)
                _Factor = value
            End Set
        End Property

#End Region

    End Class
End Namespace
