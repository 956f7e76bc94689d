' Stand-in for Stimulsoft.Report.Dictionary: the report's variables, data sources and relations, as
' ZenriTor.JALRINIX (007) fills them (Variables.Add/Clear/Item, DataSources enumerated by Alias and
' RemoveAt, Relations.Add/Clear, Synchronize). Synchronize makes a data source for each table
' registered with RegData that the dictionary lacks, and refreshes the columns of those it has.

Namespace Stimulsoft.Report.Dictionary

    Public Class StiDictionary
        Private ReadOnly Reporte As StiReport

        Friend Sub New(Reporte As StiReport)
            Me.Reporte = Reporte
        End Sub

        Public ReadOnly Property Variables As New StiVariablesCollection
        Public ReadOnly Property DataSources As New StiDataSourcesCollection
        Public ReadOnly Property Relations As New StiDataRelationsCollection

        ''' <summary>Une el diccionario con los datos registrados.</summary>
        Public Sub Synchronize()
            For Each Dato In Reporte.DataStore
                Dim Fuente As StiDataSource = DataSources.Find(Function(f) String.Equals(f.NameInSource, Dato.Key, StringComparison.OrdinalIgnoreCase))
                If Fuente Is Nothing Then
                    Fuente = New StiDataSource With {.Name = Dato.Key, .Alias = Dato.Key, .NameInSource = Dato.Key}
                    DataSources.Add(Fuente)
                End If
                Fuente.Columns.Clear()
                For Each Columna As DataColumn In Dato.Value.Columns
                    Fuente.Columns.Add(New KeyValuePair(Of String, String)(Columna.ColumnName, Columna.DataType.FullName))
                Next
            Next
        End Sub
    End Class

    ''' <summary>Una variable del reporte.</summary>
    Public Class StiVariable
        Public Property Category As String
        Public Property Name As String
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return Name & " = " & Convert.ToString(Value)
        End Function
    End Class

    Public Class StiVariablesCollection
        Inherits List(Of StiVariable)

        ''' <summary>Agrega la variable (reemplaza el valor y la categoría si ya existe).</summary>
        Public Overloads Sub Add(category As String, name As String, value As Object)
            Dim Variable As StiVariable = Item(name)
            If Variable Is Nothing Then
                MyBase.Add(New StiVariable With {.Category = category, .Name = name, .Value = value})
            Else
                Variable.Category = category
                Variable.Value = value
            End If
        End Sub

        ''' <summary>La variable con ese nombre, o Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As StiVariable
            Get
                Return Find(Function(v) String.Equals(v.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>Una fuente de datos del reporte; NameInSource es el nombre con el que se registra su tabla.</summary>
    Public Class StiDataSource
        Public Property Name As String
        Public Property [Alias] As String
        Public Property NameInSource As String
        ''' <summary>Columnas: nombre → tipo.</summary>
        Friend ReadOnly Columns As New List(Of KeyValuePair(Of String, String))
        Public Overrides Function ToString() As String
            Return [Alias]
        End Function
    End Class

    Public Class StiDataSourcesCollection
        Inherits List(Of StiDataSource)

        Friend Function Buscar(Nombre As String) As StiDataSource
            Return Find(Function(f) f.Name = Nombre)
        End Function
    End Class

    ''' <summary>Relación maestro-detalle entre dos fuentes de datos.</summary>
    Public Class StiDataRelation
        Public Property Active As Boolean
        Public Property [Alias] As String
        Public Property Name As String
        Public Property NameInSource As String
        Public Property ParentSource As StiDataSource
        Public Property ChildSource As StiDataSource
        Public Property ParentColumns As String()
        Public Property ChildColumns As String()
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class StiDataRelationsCollection
        Inherits List(Of StiDataRelation)
    End Class

End Namespace
