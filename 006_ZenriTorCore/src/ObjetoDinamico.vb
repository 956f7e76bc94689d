' Keeps dynamic members in a dictionary keyed by the lowercased member name, so reads and writes
' ignore case; reading a member never set returns False.
Imports System.Dynamic

Public Class ObjetoDinamico
    Inherits DynamicObject

    Dim Miembros As New Dictionary(Of String, Object)

    Public Function Count() As Integer
        Return Miembros.Count
    End Function

    Public Overloads Overrides Function TryGetMember(ByVal binder As GetMemberBinder, ByRef result As Object) As Boolean

        Dim _Name As String = binder.Name.ToLower

        Return Miembros.TryGetValue(_Name, result)

    End Function

    Public Overloads Overrides Function TrySetMember(ByVal binder As SetMemberBinder, ByVal value As Object) As Boolean

        ' Indexer assignment replaces an existing value instead of failing on a duplicate key.
        Miembros(binder.Name.ToLower) = value

        Return True

    End Function

End Class
