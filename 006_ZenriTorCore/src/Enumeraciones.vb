' Lists an enum type's members as name and integer pairs, and looks up a member by integer value
' or by case-insensitive name. Lookups hand the member back as Object, or Nothing when the type is
' Nothing or nothing matches.
Namespace Funciones
    Public Class Enumeraciones

        Structure ItemStruct
            Public Nombre As String
            Public Valor As Integer
        End Structure

        ''' <summary>
        ''' Valor takes each member converted to Integer, and the list keeps the order
        ''' Enum.GetValues returns.
        ''' </summary>
        Public Shared Function GetItems(ByVal TipoEnumeración As Type) As List(Of ItemStruct)
            Dim L As New List(Of ItemStruct)
            For Each OEnum In [Enum].GetValues(TipoEnumeración)
                L.Add(New ItemStruct With {.Nombre = OEnum.ToString,
                                           .Valor = OEnum})
            Next
            Return L
        End Function

        ''' <summary>
        ''' Every value is checked, so if several members share Valor, the last one found wins; the
        ''' match is then parsed back into a member of the enum type.
        ''' </summary>
        Public Shared Function GetItemByValue(ByVal TipoEnumeración As Type, ByVal Valor As Integer) As Object
            Dim OEnum As Object = Nothing
            If TipoEnumeración IsNot Nothing Then
                For Each OEnumItem In [Enum].GetValues(TipoEnumeración)
                    If OEnumItem = Valor Then OEnum = [Enum].Parse(TipoEnumeración, CType(OEnumItem, String))

                Next
            End If
            Return OEnum
        End Function

        ''' <summary>
        ''' Case is ignored by upper-casing both sides, and Nombre must not be Nothing once a type
        ''' is given.
        ''' </summary>
        Public Shared Function GetItemByName(ByVal TipoEnumeración As Type, ByVal Nombre As String) As Object
            Dim OEnum As Object = Nothing
            If TipoEnumeración IsNot Nothing Then
                For Each OEnumItem In [Enum].GetNames(TipoEnumeración)
                    If OEnumItem.ToString.ToUpper = Nombre.ToUpper Then OEnum = [Enum].Parse(TipoEnumeración, OEnumItem)
                Next
            End If
            Return OEnum
        End Function

    End Class
End Namespace
